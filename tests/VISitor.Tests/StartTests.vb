''' <summary>
''' Tests for start-up: the login form's user list and password check, a module opened for an
''' activity, and person creation, each on a fresh database from OpenFreshApp. ShowLogin shows the
''' login form modelessly, so a test can set its controls and click its buttons in code. The module
''' test relies on CloseWhenShown to close the modal form it opens.
''' </summary>
Public Class StartTests
    Private Shared Function ShowLogin() As frmLogging
        Dim frm As New frmLogging
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub FirstUserLogsInWithHisPassword()
        OpenFreshApp()
        Dim frm As frmLogging = ShowLogin()
        ' Index 0 must be the user with id 1, as the last assertion checks.
        frm.cboxUsers.SelectedIndex = 0
        Assert.False(CType(frm.cboxUsers.SelectedItem, clsAppUser).IsValidPassword("wrong"))
        frm.txtPassword.Text = "admin"
        frm.btnLogginIn.PerformClick()
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal(1, frm.LoggedUser.UserId)
    End Sub

    <Fact>
    Public Sub UserWhoseValidityEndedIsNotOffered()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Petr", "Starý", , clsSex.eSexTypes.estMale)
        ' This validity has an end already past, so the new user must be left out of the list
        ' while user 1 stays.
        Dim gone As clsAppUser = VISitorApp.MyGenerator.CreateNewUser(person, New clsUserRole(1), New clsValidity(True, #1/1/2020#, #1/1/2021#))
        Dim frm As frmLogging = ShowLogin()
        Dim offered = frm.cboxUsers.Items.Cast(Of clsAppUser)().Select(Function(u) u.UserId).ToList()
        frm.Close()
        Assert.Contains(1, offered)
        Assert.DoesNotContain(gone.UserId, offered)
    End Sub

    <Fact>
    Public Sub RunModuleOpensTheFormOfTheActivity()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        ' CloseWhenShown returns Nothing if no frmUsers opened, which the NotNull check catches.
        Dim shown As frmUsers = CloseWhenShown(Of frmUsers)(Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.EditUser)))
        Assert.NotNull(shown)
    End Sub

    <Fact>
    Public Sub EachNewPersonGetsItsOwnId()
        OpenFreshApp()
        Dim first As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        Dim second As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        Assert.NotEqual(first.PersonId, second.PersonId)
        ' Reloading by id shows the second person's own name, surname first, so the two creations
        ' did not share a record.
        Assert.Equal("Nová Eva", New clsPerson(second.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub
End Class
