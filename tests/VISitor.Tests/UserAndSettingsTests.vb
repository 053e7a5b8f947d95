''' <summary>
''' Drives the real user, password, settings, database-source, employee and role forms as a user
''' would: each test starts from OpenFreshApp, fills controls, triggers buttons with PerformClick
''' and then reads the outcome back. Outcomes are mostly checked through newly constructed objects
''' such as New clsAppUser(1), New clsPerson(id) or New clsApp, so what is asserted is what was
''' stored, not what an open form still holds. NewPerson gives tests a person with a known birth
''' date, which frmCreateNewUser requires. For failure paths, RunSql adds a trigger that aborts the
''' write, and the test checks that the object kept its old state.
''' </summary>
Public Class UserAndSettingsTests
    Private Shared Function NewPerson(ByVal first As String, ByVal last As String) As clsPerson
        ' Every person made here has the same fixed birth date; the second test shows that a
        ' person without one is refused as a user.
        Return VISitorApp.MyGenerator.CreateNewPerson(first, last, #5/1/1975#, clsSex.eSexTypes.estMale)
    End Function

    <Fact>
    Public Sub NewUserMadeOnTheScreenLogsInWithHisPassword()
        OpenFreshApp()
        Dim person As clsPerson = NewPerson("Petr", "Dvořák")
        Dim frm As New frmCreateNewUser
        frm.Show()
        frm.UcSelectPerson1.SelectedPerson = person
        frm.rbtnPassMustBe.Checked = True
        frm.mtxtHeslo.Text = "petr123"
        frm.mtxtHeslo2.Text = "petr123"
        frm.rbtnCurrentWUN.Checked = True
        ' The save shows one message, answered OK, and the form must end with DialogResult.OK
        ' before the new user is looked for on the login form.
        Answering({"OK"}, AddressOf frm.btnSaveNewUser.PerformClick)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Dim login As New frmLogging
        login.Show()
        ' The entry the login form preselects is taken as the new user, and its person is compared
        ' with the one chosen on the create form.
        Dim user As clsAppUser = CType(login.cboxUsers.SelectedItem, clsAppUser)
        Assert.Equal(person.PersonId, user.PersonOfuser.PersonId)
        ' admin opens user 1, as the last password test shows, so rejecting it here proves the new
        ' account has the password typed on the form.
        Assert.False(user.IsValidPassword("admin"))
        login.txtPassword.Text = "petr123"
        login.btnLogginIn.PerformClick()
        Assert.Equal(user.UserId, login.LoggedUser.UserId)
    End Sub

    <Fact>
    Public Sub NewUserNeedsAKnownBirthDateAndAMatchingPassword()
        OpenFreshApp()
        Dim frm As New frmCreateNewUser
        frm.Show()
        ' Person 1 serves as one without a birth date; the save stops at that check, with no
        ' password given.
        frm.UcSelectPerson1.SelectedPerson = New clsPerson(1)
        frm.btnSaveNewUser.PerformClick()
        Assert.Equal("Osoba nemá definováné datum narození", frm.UcErrIcon1.LastErrorMessage)
        frm.UcSelectPerson1.SelectedPerson = NewPerson("Jan", "Malý")
        frm.rbtnPassMustBe.Checked = True
        frm.mtxtHeslo.Text = "heslo1"
        frm.mtxtHeslo2.Text = "heslo2"
        frm.btnSaveNewUser.PerformClick()
        Assert.Equal("Chybná kontrola zadaného hesla.", frm.UcErrIcon1.LastErrorMessage)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PersonMadeForANewUserLeavesTheUserFormUsable()
        OpenFreshApp()
        Dim frm As New frmCreateNewUser
        frm.Show()
        ' The handler fills and saves the person dialog that the select-person button opens;
        ' afterwards the user form must be enabled again.
        WhenShown(Of frmAddNewPerson)(Sub(dlg)
                                          dlg.txtFirstName.Text = "Jana"
                                          dlg.txtSurname.Text = "Nováková"
                                          dlg.btnSave.PerformClick()
                                      End Sub, AddressOf frm.UcSelectPerson1.btnNewPerson.PerformClick)
        Assert.Equal("Jana", frm.UcSelectPerson1.SelectedPerson.Jmeno.FirstName)
        Assert.True(frm.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub OwnPasswordShorterThanTheSettingIsRefused()
        OpenFreshApp()
        ' heslo12 has 7 characters, one under the minimum of 8 set here; the first click uses a
        ' wrong old password and gets the old-password message.
        VISitorApp.MinimalUserPassWordLenght = 8
        Dim frm As New frmUserPassword
        frm.SetAppUser(New clsAppUser(1))
        frm.Show()
        frm.checEnabledPasswordEdit.Checked = True
        frm.txtOldPassWord.Text = "nimda"
        frm.btnClose.PerformClick()
        Assert.Equal("Staré heslo je neplatné.", frm.UcErrIcon1.LastErrorMessage)
        frm.txtOldPassWord.Text = "admin"
        frm.txtNewPassWord1.Text = "heslo12"
        frm.txtNewPassWord2.Text = "heslo12"
        frm.btnClose.PerformClick()
        Assert.Equal("Uživatelské heslo musí mít délku alespoň 8 znaků.", frm.UcErrIcon1.LastErrorMessage)
        frm.Close()
        ' The refused change must leave user 1's stored password as admin.
        Assert.True(New clsAppUser(1).IsValidPassword("admin"))
    End Sub

    <Fact>
    Public Sub OwnDataOfAUserWhoIsNoEmployeeAreEdited()
        OpenFreshApp()
        Dim failure As Exception = Nothing
        ' Exceptions raised in form event handlers go to Application.ThreadException rather than
        ' to the test, so they are captured here and asserted to be absent after the form closes.
        Dim onFailure As Threading.ThreadExceptionEventHandler = Sub(s, e) failure = e.Exception
        AddHandler Application.ThreadException, onFailure
        Dim frm As New frmUserData
        frm.SetAppUser(New clsAppUser(1))
        frm.Show()
        ' Index 1 of the title-before box is expected to be Bc., which the last assertion reads
        ' back from the stored person 1.
        frm.UcPersonTitul1.cboxTitulPred.SelectedIndex = 1
        frm.Close()
        RemoveHandler Application.ThreadException, onFailure
        Assert.Null(failure)
        Assert.Equal("Bc.", New clsPerson(1).Titul(0).Titul.TitulName)
    End Sub

    <Fact>
    Public Sub SettingsAreReadBackAtTheNextStart()
        OpenFreshApp()
        With VISitorApp
            ' Auto-saving is paused while both settings change and then resumed; a new clsApp must
            ' read both values back.
            .PauseAutoSaving = True
            .AppName = "Návštěvy"
            .VisitInterval = 45
            .PauseAutoSaving = False
        End With
        Dim restarted As New clsApp
        Assert.Equal("Návštěvy", restarted.AppName)
        Assert.Equal(45, restarted.VisitInterval)
    End Sub

    <Fact>
    Public Sub DatabaseTickedAsDefaultIsUsedAtTheNextStart()
        OpenFreshApp()
        ' A copy of the current database file under another extension gives a second usable
        ' source.
        Dim second As String = IO.Path.ChangeExtension(VISitorApp.MyDtb.DatabaseName, ".second.mdb")
        IO.File.Copy(VISitorApp.MyDtb.DatabaseName, second)
        ' SaveDatabaseName returns the list position of the new entry, which is the index ticked
        ' in lboxDtbs below.
        Dim index As Integer = VISitorApp.MyDtb.DtbSrc.WinReg.SaveDatabaseName(second)
        Dim frm As New frmSourceDatabase
        frm.Show()
        frm.lboxDtbs.SetItemChecked(index, True)
        frm.Close()
        ' A new clsApp opens the database marked as default, so ticking the entry and closing the
        ' form must have stored that choice.
        Assert.Equal(second, New clsApp().MyDtb.DatabaseName)
    End Sub

    <Fact>
    Public Sub RemovingAnEntryBeforeTheDefaultDatabaseKeepsTheDefaultOnItsFile()
        OpenFreshApp()
        Dim winReg As clsWinRegOfApp = VISitorApp.MyDtb.DtbSrc.WinReg
        Dim second As String = IO.Path.ChangeExtension(VISitorApp.MyDtb.DatabaseName, ".second.mdb")
        IO.File.Copy(VISitorApp.MyDtb.DatabaseName, second)
        winReg.SaveDatabaseNameAndSetAsDefault(second)
        Dim frm As New frmSourceDatabase
        frm.Show()
        ' Selects the entry just before the default one; removing it shifts the list, yet the
        ' default must still name the second file.
        frm.lboxDtbs.SelectedIndex = winReg.IndexOfDefaultDatabase - 1
        Answering({"Yes"}, AddressOf frm.btnRemoveDtb.PerformClick)
        Assert.Equal(second, winReg.DefaultDatabase)
        Assert.False(frm.btnRemoveDtb.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PasswordBoxOfTheUsersFormDecidesWhetherLoginAsksForThePassword()
        ' With AllUsersMustUsePassword off, auto-login is shown ticked; after it is unticked and
        ' the form closed, login must leave the password box disabled yet still log user 1 in.
        OpenFreshApp().AllUsersMustUsePassword = False
        Dim frm As New frmUsers
        frm.Show()
        Assert.True(frm.checkAutoLogin.Checked)
        frm.checkAutoLogin.Checked = False
        frm.btnClose.PerformClick()
        Dim login As New frmLogging
        login.Show()
        login.cboxUsers.SelectedIndex = 0
        Assert.False(login.txtPassword.Enabled)
        login.btnLogginIn.PerformClick()
        Assert.Equal(1, login.LoggedUser.UserId)
    End Sub

    <Fact>
    Public Sub ClosingTheUsersFormKeepsAnEndDateThePickerCannotShow()
        OpenFreshApp()
        Dim frm As New frmUsers
        frm.Show()
        frm.btnClose.PerformClick()
        ' 12/31/9999 lies beyond what the form's date picker can show, so closing the form must
        ' leave user 1's stored end date unchanged.
        Assert.Equal(#12/31/9999#, New clsAppUser(1).Validity.TillDateValidity)
    End Sub

    <Fact>
    Public Sub NewUserForTheCurrentWindowsNameKeepsItAfterAnotherNameWasTyped()
        OpenFreshApp()
        Dim frm As New frmCreateNewUser
        frm.Show()
        Dim person As clsPerson = NewPerson("Petr", "Dvořák")
        frm.UcSelectPerson1.SelectedPerson = person
        frm.rbtnPassCanNotBe.Checked = True
        ' Typing another name and then going back to the current-name option must not leave jiny
        ' in effect; the login form must then preselect the new user.
        frm.rbtnAnotherUN.Checked = True
        frm.txtWUN.Text = "jiny"
        frm.rbtnCurrentWUN.Checked = True
        Answering({"OK"}, AddressOf frm.btnSaveNewUser.PerformClick)
        Dim login As New frmLogging
        login.Show()
        Dim user As clsAppUser = CType(login.cboxUsers.SelectedItem, clsAppUser)
        login.Close()
        Assert.NotNull(user)
        Assert.Equal(person.PersonId, user.PersonOfuser.PersonId)
    End Sub

    <Fact>
    Public Sub EmployeeWhoseClassIsChangedIsListedOnceUnderTheNewClass()
        OpenFreshApp()
        Dim emp As clsEmployee = VISitorApp.MyGenerator.CreateNewEmployee(NewPerson("Karel", "Svoboda"), New clsEmployClass(3))
        Dim edit As New frmEditEmployee
        WhenShown(Of frmEditEmployee)(Sub(dlg)
                                          ' Selecting index 3 changes the class and asks one
                                          ' question, answered Yes; the assertions below show that
                                          ' index 3 corresponds to class id 4.
                                          Answering({"Yes"}, Sub() dlg.UcEmpCls1.cboxEmployClass.SelectedIndex = 3)
                                          dlg.Close()
                                      End Sub, Sub() edit.ShowDialog(emp, Nothing))
        Dim frm As New frmEmployers
        frm.Show()
        Dim listed = frm.lviewDetail.Items.Cast(Of ListViewItem)().Select(Function(i) CType(i.Tag, clsEmployee)).ToList()
        frm.Close()
        Dim old As New clsEmployee(emp.EmployId)
        Assert.Equal(4, listed.Single().EmpClass.EmployClassId)
        ' The old record is closed, no longer valid now and ending exactly where the new one
        ' starts, so only one entry is listed.
        Assert.False(old.Validity.IsValidNow)
        Assert.Equal(listed.Single().Validity.FromDateValidity, old.Validity.TillDateValidity)
    End Sub

    <Fact>
    Public Sub RemovedEmployeeIsNoLongerListed()
        OpenFreshApp()
        Dim staying As clsEmployee = VISitorApp.MyGenerator.CreateNewEmployee(NewPerson("Karel", "Svoboda"), New clsEmployClass(3))
        Dim leaving As clsEmployee = VISitorApp.MyGenerator.CreateNewEmployee(NewPerson("Josef", "Král"), New clsEmployClass(3))
        ' Deactivating one of two employees must drop only that one from the list.
        leaving.ActiveItem = False
        Dim frm As New frmEmployers
        frm.Show()
        Dim listed = frm.lviewDetail.Items.Cast(Of ListViewItem)().Select(Function(i) CType(i.Tag, clsEmployee).EmployId).ToList()
        frm.Close()
        Assert.Contains(staying.EmployId, listed)
        Assert.DoesNotContain(leaving.EmployId, listed)
    End Sub

    <Fact>
    Public Sub UserWithDefaultRoleTakesActivitiesFromHisEmployeeClass()
        OpenFreshApp()
        Dim person As clsPerson = NewPerson("Karel", "Svoboda")
        VISitorApp.MyGenerator.CreateNewEmployee(person, New clsEmployClass(3))
        ' Role 2 is asserted to be the default role, so rights come from the employee class; with
        ' class 3 the user gets no ExplorePrisonHouse and the module list is empty.
        Dim user As clsAppUser = VISitorApp.MyGenerator.CreateNewUser(person, New clsUserRole(2), New clsValidity(True, True, #12/31/9999#))
        Assert.True(user.RoleOfUser.IsDefaultRole)
        Assert.False(user.CanDoingThis(clsAppUser.uUserActivity.ExplorePrisonHouse))
        VISitorApp.SetAppUser(user)
        Dim frm As New frmSelectModule
        frm.Show()
        Assert.Equal(0, frm.lviewModule.Items.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub UserWithDefaultRoleWhoIsNoEmployeeMayDoNothing()
        OpenFreshApp()
        Dim user As clsAppUser = VISitorApp.MyGenerator.CreateNewUser(NewPerson("Karel", "Svoboda"), New clsUserRole(2), New clsValidity(True, True, #12/31/9999#))
        Assert.False(user.CanDoingThis(clsAppUser.uUserActivity.ExplorePrisonHouse))
    End Sub

    <Fact>
    Public Sub UserWhoseRoleGrantsNothingMayDoNothing()
        OpenFreshApp()
        ' A role row added directly, with no activities granted to it.
        RunSql("INSERT INTO app_iUserRoles (idURole, RoleName, Popis, IsDefault, IsUnSpecific) VALUES (3, 'Host', 'Bez oprávnění', 0, 0);")
        Dim user As clsAppUser = VISitorApp.MyGenerator.CreateNewUser(NewPerson("Karel", "Svoboda"), New clsUserRole(3), New clsValidity(True, True, #12/31/9999#))
        Assert.False(user.CanDoingThis(clsAppUser.uUserActivity.ExplorePrisonHouse))
    End Sub

    <Fact>
    Public Sub PasswordTheDatabaseRefusesIsNotTakenAsChanged()
        OpenFreshApp()
        ' The trigger makes every update of app_tblUsers abort with the message refused.
        RunSql("CREATE TRIGGER refused BEFORE UPDATE ON app_tblUsers BEGIN SELECT RAISE(ABORT, 'refused'); END;")
        Dim user As New clsAppUser(1)
        Assert.Contains("refused", Assert.ThrowsAny(Of Exception)(Sub() user.SaveUserPassword("nove1")).Message)
        ' After the failed save the same in-memory user must still accept the old password.
        Assert.True(user.IsValidPassword("admin"))
    End Sub
End Class
