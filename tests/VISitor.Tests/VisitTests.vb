''' <summary>
''' Persons, addresses, relatives, visit days and visits, made through the forms and classes the
''' program uses for them.
''' </summary>
Public Class VisitTests

    ''' <summary>
    ''' A prisoner of the given type (by default 5, with invitations) in a new room, made as
    ''' frmCreateNewPrison makes one.
    ''' </summary>
    Private Shared Function NewPrisoner(Optional ByVal type As Integer = 5) As clsPrison
        ' User 1 is made the current user before the department, room and prisoner are created.
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim room As clsPrisonRoom = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("A").CreateNewPrisonRoom("A1")
        ' Returns a copy loaded anew by id, so callers see what was stored rather than the object
        ' the generator built.
        Return New clsPrison(NewPrisonerOfType(room, "ABC123", type).PrisonId)
    End Function

    ''' <summary>
    ''' A prisoner of the given prison type and VIS code in room.
    ''' </summary>
    Private Shared Function NewPrisonerOfType(ByVal room As clsPrisonRoom, ByVal visKod As String, ByVal type As Integer) As clsPrison
        ' Each prisoner is a new person, Josef Vězeň, born 4 March 1970; type, room and VIS code
        ' are then set on the stored prison.
        Dim prison As clsPrison = VISitorApp.MyGenerator.CreatePrison(VISitorApp.MyGenerator.CreateNewPerson("Josef", "Vězeň", #3/4/1970#, clsSex.eSexTypes.estMale))
        prison.PrisonType = New clsPrisonType(type)
        prison.MovePrison(room)
        ' The VIS code set here is what the txtVISid searches below match against.
        prison.VISkod = visKod
        Return prison
    End Function

    <Fact>
    Public Sub NewPersonKeepsHerNamePartsInOrder()
        OpenFreshApp()
        Dim person As clsPerson = Nothing
        ' The handler types the main names, adds one further first-name box and one further
        ' surname box, fills them and saves; the added boxes are found by their names
        ' txtFirstName1 and txtSurName1.
        WhenShown(Of frmAddNewPerson)(Sub(frm)
                                          frm.txtFirstName.Text = "Jana"
                                          frm.txtSurname.Text = "Nováková"
                                          frm.btnNextFirstName.PerformClick()
                                          frm.gboxPersonName.Controls("txtFirstName1").Text = "Marie"
                                          frm.btnNextSurname.PerformClick()
                                          frm.gboxPersonName.Controls("txtSurName1").Text = "Dvořáková"
                                          frm.btnSave.PerformClick()
                                      End Sub, Sub() person = VISitorApp.MyGenerator.CreateNewPersonWithDialog())
        ' The surname-first style lists surnames in entry order and then first names, giving
        ' Nováková Dvořáková Jana Marie.
        Assert.Equal("Nováková Dvořáková Jana Marie", New clsPerson(person.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    <Fact>
    Public Sub SurnameWithAnUnreadLetterIsKeptAsTyped()
        OpenFreshApp()
        VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novak", , clsSex.eSexTypes.estMale)
        ' _ is the single-character wildcard of SQL LIKE; with Novak already stored, the surname
        ' Nov_k must still be kept exactly as typed.
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Petr", "Nov_k", , clsSex.eSexTypes.estMale)
        Assert.Equal("Nov_k Petr", New clsPerson(person.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    <Fact>
    Public Sub PersonWithoutFirstNameIsNotCreated()
        OpenFreshApp()
        ' With ShowValidationErrorMessage off the test reads the validation message from lblInfo
        ' and expects CreatedPerson to stay Nothing.
        Dim frm As New frmAddNewPerson With {.ShowValidationErrorMessage = False}
        frm.Show()
        frm.txtSurname.Text = "Nováková"
        frm.btnSave.PerformClick()
        frm.Close()
        Assert.Null(frm.CreatedPerson)
        Assert.Equal("Není zapsáno hlavní jméno osoby", frm.lblInfo.Text)
    End Sub

    <Fact>
    Public Sub PersonSearchShowsItsPanelsAndFindsThePerson()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jana", "Nováková", , clsSex.eSexTypes.estFemale)
        Dim frm As New frmSelectPerson
        frm.Show()
        ' The surname fragment Nov must find only this person, and the result holds person ids.
        frm.PanelHledani.txtPrijmeni.Text = "Nov"
        frm.PanelHledani.btnSearchNow.PerformClick()
        frm.Close()
        ' For a plain person search the sex box is shown and the employee box hidden, and the
        ' panel must be tall enough to hold the sex box.
        Assert.True(frm.PanelHledani.gboxSex.Visible)
        Assert.False(frm.PanelHledani.gboxEmployee.Visible)
        Assert.True(frm.PanelHledani.Height > frm.PanelHledani.gboxSex.Bottom)
        Assert.Equal({person.PersonId}, frm.PanelHledani.SearchingResult.Cast(Of Integer)())
    End Sub

    <Fact>
    Public Sub PersonSearchTellsNoRoleBeforeOneIsSet()
        ' A new search panel reports SearchingFor as 0 before SetForSearching is ever called.
        Assert.Equal(0, CInt(New ucntrSearchPerson().SearchingFor))
    End Sub

    <Fact>
    Public Sub PersonSearchFindsAKnownBirthDate()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jana", "Nováková", #1/2/1980#, clsSex.eSexTypes.estFemale)
        ' A second person without a birth date must not be returned when searching by date.
        VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        Dim frm As New frmSelectPerson
        frm.Show()
        frm.PanelHledani.dtpDatumNarozeni.Value = #1/2/1980#
        frm.PanelHledani.dtpDatumNarozeni.Checked = True
        frm.PanelHledani.btnSearchNow.PerformClick()
        frm.Close()
        Assert.Equal({person.PersonId}, frm.PanelHledani.SearchingResult.Cast(Of Integer)())
    End Sub

    ''' <summary>
    ''' With a prisoner of type 5 (the one wanted) and one of type 6 in room A1 of section A,
    ''' searches for prisoners of type 5 with the further criterion that setCriterion sets, and
    ''' returns the persons found.
    ''' </summary>
    Private Shared Function PrisonersOfType5Found(ByVal setCriterion As Action(Of ucntrSearchPerson), ByRef wanted As Integer) As Integer()
        ' Opens a fresh app and sets user 1 itself, so callers need no setup of their own.
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim room As clsPrisonRoom = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("A").CreateNewPrisonRoom("A1")
        ' wanted receives the person id of the type-5 prisoner, since SearchingResult holds person
        ' ids, not prison ids.
        wanted = NewPrisonerOfType(room, "ABC123", 5).PersonOfPrison.PersonId
        ' This type-6 prisoner also matches the VIS prefix ABC and section A, so only the type
        ' filter can leave it out.
        NewPrisonerOfType(room, "ABC456", 6)
        Dim frm As New frmSelectPerson
        frm.Show()
        frm.PanelHledani.SetForSearching(clsPersonRole.ePersonRoles.eprPrison)
        ' The type combo holds clsPrisonType items; the one with id 5 is chosen from them.
        frm.PanelHledani.cboxSubPrisonType.SelectedItem = frm.PanelHledani.cboxSubPrisonType.Items.Cast(Of clsPrisonType)().First(Function(t) t.PrisonTypeId = 5)
        ' The caller's criterion is set after the type, and the search must keep both in force.
        setCriterion(frm.PanelHledani)
        frm.PanelHledani.btnSearchNow.PerformClick()
        frm.Close()
        Return frm.PanelHledani.SearchingResult.Cast(Of Integer)().ToArray()
    End Function

    <Fact>
    Public Sub PrisonerSearchByVisCodeKeepsThePrisonType()
        Dim wanted As Integer
        ' ABC is a prefix of both codes, so a single result proves the type filter still applies.
        Dim found As Integer() = PrisonersOfType5Found(Sub(p) p.txtVISid.Text = "ABC", wanted)
        Assert.Equal({wanted}, found)
    End Sub

    <Fact>
    Public Sub PrisonerSearchBySectionKeepsThePrisonType()
        Dim wanted As Integer
        ' Both prisoners sit in section A, so a single result again proves the type filter
        ' applies.
        Dim found As Integer() = PrisonersOfType5Found(Sub(p) p.txtPrisonHouseSection.Text = "A", wanted)
        Assert.Equal({wanted}, found)
    End Sub

    <Fact>
    Public Sub PrisonerSearchKeepsItsPanelsInView()
        OpenFreshApp()
        Dim frm As New frmSelectPerson
        frm.Show()
        ' Switching the panel to prisoner search must keep the basic box and the info label within
        ' the panel's height.
        frm.PanelHledani.SetForSearching(clsPersonRole.ePersonRoles.eprPrison)
        frm.Close()
        Assert.True(frm.PanelHledani.Height > frm.PanelHledani.gboxBasic.Bottom)
        Assert.True(frm.PanelHledani.lblInfo.Top > frm.PanelHledani.gboxBasic.Bottom)
    End Sub

    <Fact>
    Public Sub RenamedPersonGetsOneNewNamePartPerClick()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        Dim clicked As Boolean = False
        ' A 200 ms timer drives the forms because ShowFormToEditPerson does not return until the
        ' edit form is closed.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Each tick handles the add-name-part dialog first, so while it
                                   ' is open the edit form is left alone.
                                   Dim dlg As frmDlgForAddNewPartOfPersonName = Application.OpenForms.OfType(Of frmDlgForAddNewPartOfPersonName)().FirstOrDefault()
                                   Dim frm As frmEditPerson = Application.OpenForms.OfType(Of frmEditPerson)().FirstOrDefault()
                                   If dlg IsNot Nothing Then
                                       dlg.txtNewPartOfName.Text = "Karel"
                                       dlg.btnSave.PerformClick()
                                   ElseIf frm IsNot Nothing AndAlso Not clicked Then
                                       ' clicked makes the rename and button press happen once
                                       ' only; a later tick with no dialog open closes the edit
                                       ' form.
                                       clicked = True
                                       frm.UcPersonName1.utxtMainFname.xText = "Honza"
                                       ' ValidateChildren runs the form's validation so the typed
                                       ' Honza is taken before the button is pressed.
                                       frm.ValidateChildren()
                                       ' BeginInvoke posts the click so this tick handler returns
                                       ' first; the dialog the click opens is then handled by
                                       ' later ticks.
                                       frm.BeginInvoke(New Action(AddressOf frm.UcPersonName1.utxtMainFname.btnButton.PerformClick))
                                   ElseIf frm IsNot Nothing Then
                                       frm.Close()
                                   End If
                               End Sub
        timer.Start()
        person.ShowFormToEditPerson(Nothing)
        timer.Stop()
        ' One click must add exactly one part: the renamed main first name Honza followed by
        ' Karel, after the surname Novák.
        Assert.Equal("Novák Honza Karel", New clsPerson(person.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    <Fact>
    Public Sub EditPersonModuleEditsTheChosenPerson()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        Dim edited As frmEditPerson = Nothing
        ' frmPersons, where nothing can be edited, is closed should it be shown instead.
        CloseWhenShown(Of frmPersons)(Sub() edited = CloseWhenShown(Of frmEditPerson)(
            Sub() WhenShown(Of frmSelectPerson)(Sub(f)
                                                    ' In the person picker the surname search for Nov is
                                                    ' run and its single result confirmed with OK.
                                                    f.PanelHledani.txtPrijmeni.Text = "Nov"
                                                    f.PanelHledani.btnSearchNow.PerformClick()
                                                    f.btnOK.PerformClick()
                                                End Sub, Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.EditPerson)))))
        ' edited is the frmEditPerson that CloseWhenShown returned; its PersonData must be the
        ' person made above.
        Assert.Equal(person.PersonId, edited.PersonData.PersonId)
    End Sub

    <Fact>
    Public Sub TitulChosenForTheNextPersonLeavesThePreviousPersonsTitul()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim first As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        ' The first person gets title 4; the control is then moved to the second person before
        ' title 3 is chosen.
        first.AddTitul(New clsTitul(4))
        Dim second As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        Dim frm As New Form
        Dim uc As New ucPersonTitul
        frm.Controls.Add(uc)
        frm.Show()
        uc.Person = New clsPerson(first.PersonId)
        ' Reassigning Person must detach the control from the first person, so the selection below
        ' changes only the second.
        uc.Person = second
        uc.cboxTitulPred.SelectedItem = uc.cboxTitulPred.Items.Cast(Of clsTitul)().First(Function(t) t.TitulId = 3)
        frm.Close()
        ' The first person must still have a title, and the second must have title 3 stored.
        Assert.True(New clsPerson(first.PersonId).PersonHasAnyTitul)
        Assert.Equal(3, New clsPerson(second.PersonId).Titul(0).Titul.TitulId)
    End Sub

    <Fact>
    Public Sub TitulChosenAndTakenBackForANewEmployeeLeavesNone()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", #1/2/1980#, clsSex.eSexTypes.estMale)
        Dim frm As New frmCreateNewEmployee
        frm.Show()
        frm.UcSelectPerson1.SelectedPerson = person
        Dim tituls As List(Of clsTitul) = frm.cboxTitulPred.Items.Cast(Of clsTitul)().ToList()
        frm.cboxTitulPred.SelectedItem = tituls.First(Function(t) t.TitulId = 4)
        ' Choosing title 4 and then the no-title entry must leave the person without any title.
        frm.cboxTitulPred.SelectedItem = tituls.First(Function(t) t.IsNoTitul)
        frm.Close()
        Assert.False(New clsPerson(person.PersonId).PersonHasAnyTitul)
    End Sub

    <Fact>
    Public Sub NewAddressOfTheRelativeIsShownAndKept()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        Dim frm As New frmCreateRelationShip With {.Person = person}
        frm.Show()
        ' The address dialog is filled with the first address type and saved; the relationship
        ' form's address panel must show the street at once.
        WhenShown(Of frmCreateAdress)(Sub(dlg)
                                          dlg.cboxTypAdresy.SelectedIndex = 0
                                          dlg.txtStreet.Text = "Dlouhá"
                                          dlg.txtHouseNbr.Text = "5"
                                          dlg.txtTown.Text = "Brno"
                                          dlg.txtPSC.Text = "60200"
                                          dlg.btnSave.PerformClick()
                                      End Sub, AddressOf frm.UcPersonAdress1.btnAddNewAdress.PerformClick)
        frm.Close()
        Assert.Equal("Dlouhá 5", frm.UcPersonAdress1.lblStreet.Text)
        ' The stored main address reads town first, then street and house number: Brno, Dlouhá 5.
        Assert.Equal("Brno, Dlouhá 5", New clsPerson(person.PersonId).MainAdress)
    End Sub

    <Fact>
    Public Sub RelationLinksBothPersonsUntilItIsCancelled()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        person.AddNewAdress(New clsAdresa("Dlouhá", "Brno", "60200", "5"), New clsAdresaType(1))
        Dim frm As New frmCreateRelationShip With {.Prison = prison, .Person = person}
        frm.Show()
        ' Relation index 2 is chosen; saving asks one question, answered OK, and must end the form
        ' with DialogResult.OK.
        frm.cboxRelationShips.SelectedIndex = 2
        Answering({"OK"}, AddressOf frm.btnSave.PerformClick)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Dim relation As clsRelationShip = prison.PersonOfPrison.Relatives.RelationShip(0)
        ' The relation is seen from both sides: from the prisoner OtherPerson is the relative, and
        ' the relative's first relation leads back to the prisoner.
        Assert.Equal(person.PersonId, relation.OtherPerson(prison.PersonOfPrison).PersonId)
        Assert.Equal(prison.PersonOfPrison.PersonId, person.Relatives.RelationShip(0).OtherPerson(person).PersonId)
        ' Deleting the one relation must clear it from both persons' lists.
        relation.Delete()
        Assert.Equal(0, prison.PersonOfPrison.Relatives.RelationShipCount)
        Assert.Equal(0, person.Relatives.RelationShipCount)
    End Sub

    <Fact>
    Public Sub AddressTypeOfARelativeShowsHisAddressOfThatType()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        person.AddNewAdress(New clsAdresa("Dlouhá", "Brno", "60200", "5"), New clsAdresaType(1))
        ' The relative has addresses of types 1 and 3, so the shown street depends on the type
        ' chosen.
        person.AddNewAdress(New clsAdresa("Krátká", "Praha", "11000", "7"), New clsAdresaType(3))
        Dim relation As New clsRelationShip(prison.PersonOfPrison, person, New clsRelation(3))
        Dim street As String = Nothing
        WhenShown(Of frmPrisonDetail)(Sub(f)
                                          ' Tab index 4 holds the relatives list; with the first
                                          ' relative selected and type 3 chosen, the street must
                                          ' be Krátká 7, not Dlouhá 5.
                                          f.tcOuska.SelectedIndex = 4
                                          f.lboxRelatives.SelectedIndex = 0
                                          f.cboxAdressType.SelectedItem = f.cboxAdressType.Items.Cast(Of clsAdresaType)().First(Function(t) t.AdressTypeId = 3)
                                          street = f.UcPersonAdress1.lblStreet.Text
                                          f.Close()
                                      End Sub, Sub() prison.ShowDetailForm(Nothing))
        Assert.Equal("Krátká 7", street)
    End Sub

    <Fact>
    Public Sub VisitDayInThePastIsRefused()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim frm As New frmAddNewVisitDay
        frm.Show()
        ' Yesterday must be refused: the form returns no visit day and GetVisitDayIdByDate gives 0
        ' for that date.
        frm.dtpDateOfVisitDay.Value = Today.AddDays(-1)
        frm.cboxTypeOfVisits.SelectedIndex = 0
        frm.cboxVisitForDepartment.SelectedIndex = 0
        frm.btnSave.PerformClick()
        frm.Close()
        Assert.Null(frm.VisitDay)
        Assert.Equal(0, VISitorApp.GetVisitDayIdByDate(Today.AddDays(-1)))
    End Sub

    ''' <summary>
    ''' frmNewVisit for a new prisoner with one relative, on a visit day a week ahead.
    ''' </summary>
    Private Shared Function NewVisitForm(ByRef relation As clsRelationShip) As frmNewVisit
        ' NewPrisoner sets user 1 as current, so tests using this helper need only OpenFreshApp
        ' beforehand.
        Dim prison As clsPrison = NewPrisoner()
        relation = New clsRelationShip(prison.PersonOfPrison, VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale), New clsRelation(3))
        ' The day is a week ahead and gets group 1 and interval 1; the form receives a copy loaded
        ' anew by id.
        Dim day As New clsVisitDay(Today.AddDays(7))
        day.VisitDayForGroup = New clsVisitGroup(1)
        day.VisitDayVisitsInterval = New clsVisitDayInterval(1)
        Dim frm As New frmNewVisit With {.Prison = prison, .CurrentVisitDay = New clsVisitDay(day.VisitDayId)}
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub NewVisitDayFromTheVisitFormIsOfferedWithItsTypeGroupAndNote()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        Dim dlg As frmAddNewVisitDay = Nothing
        ' The new-day dialog is filled for the day after and saved through BeginInvoke, so the
        ' handler returns before the save runs; the answers Yes and OK go to the two messages
        ' shown along the way.
        WhenShown(Of frmAddNewVisitDay)(Sub(shown)
                                            dlg = shown
                                            dlg.dtpDateOfVisitDay.Value = Today.AddDays(8)
                                            dlg.cboxTypeOfVisits.SelectedIndex = 1
                                            dlg.cboxVisitForDepartment.SelectedIndex = 2
                                            dlg.txtNote.Text = "Jen dopoledne"
                                            dlg.BeginInvoke(New Action(AddressOf dlg.btnSave.PerformClick))
                                        End Sub, Sub() Answering({"Yes", "OK"}, AddressOf frm.btnNewVisitDay.PerformClick))
        ' Disposed while its owner is open: Mono's finalizer fails on a dialog whose owner is gone.
        dlg.Dispose()
        frm.Close()
        ' The day stored for eight days ahead must become the form's current day and be named in
        ' the day combo.
        Dim day As New clsVisitDay(VISitorApp.GetVisitDayIdByDate(Today.AddDays(8)))
        Assert.Equal(day.VisitDayId, frm.CurrentVisitDay.VisitDayId)
        Assert.Equal(day.VisitDayName, frm.cboxVisitDay.Text)
        Assert.Equal("Návštěvy (krátké návštěvy (60 minut)) výkon trestu, vedoucí: ?", frm.lblVisitDayInfo.Text)
        ' The note typed in the dialog must be stored with the day.
        Assert.Equal("Jen dopoledne", day.VisitDayPopis)
    End Sub

    <Fact>
    Public Sub VisitIsSavedWithItsInvitedRelative()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        ' Start index 2 is 9:00 and length index 3 is 90 minutes, as the 9:00-10:30 check below
        ' shows.
        frm.cboxVistiStart.SelectedIndex = 2
        frm.cboxVisitLen.SelectedIndex = 3
        frm.cboxVisitRoom.SelectedIndex = 0
        frm.lboxRelatives.SelectedIndex = 0
        Answering({"OK"}, AddressOf frm.btnSave.PerformClick)
        Dim visit As New clsVisit(frm.NewVisit.VisitId)
        Assert.Equal("9:00-10:30", visit.VisitStartTime.ToString("H:mm") & "-" & visit.VisitEndTime.ToString("H:mm"))
        ' A visit saved from the form is planned, evsNaplanovana.
        Assert.Equal(clsVisitStatus.eVisitStatus.evsNaplanovana, CType(visit.VisitStatus.VisitStatusId, clsVisitStatus.eVisitStatus))
        Assert.Equal(1, visit.VisitInvitations.CountOfInvitations)
        Assert.Equal(relation.RelationId, visit.VisitInvitations(0).InvitatedPersonInRelationShip.RelationId)
    End Sub

    <Fact>
    Public Sub NewInvitationGivesItsId()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim relation As New clsRelationShip(prison.PersonOfPrison, VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová"), New clsRelation(3))
        ' A visit at 9:00 for 60 minutes in room 1 on a new day; the invitation id returned must
        ' be the one stored.
        Dim visit As clsVisit = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1))
        Dim id As Integer = visit.AddNewInvitation(relation)
        Assert.NotEqual(0, id)
        Assert.Equal(id, New clsVisit(visit.VisitId).VisitInvitations(0).InvitationId)
    End Sub

    <Fact>
    Public Sub VisitWithoutInvitedRelativeIsRefused()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        frm.cboxVistiStart.SelectedIndex = 2
        frm.cboxVisitLen.SelectedIndex = 3
        frm.cboxVisitRoom.SelectedIndex = 0
        ' No relative is selected, so the save must be refused with no visit created.
        frm.btnSave.PerformClick()
        frm.Close()
        Assert.Null(frm.NewVisit)
        Assert.Equal("Je nutné vybrat alespoň jednu osobu jako účastníka návštěvy", frm.UcErrIcon1.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub VisitOnADayBlockedFromTheModulesIsRefused()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        ' The block is made through the module: the date a week ahead and the reason Dezinfekce
        ' are typed into its prompts.
        Typing("Blokování návštěvního dne", {Format(Today.AddDays(7), "d"), "Dezinfekce"}, Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.SetVisitDayBlocked)))
        ' The form's day is reloaded by id so it carries the block just stored, with reason
        ' Dezinfekce and user 1.
        frm.CurrentVisitDay = New clsVisitDay(frm.CurrentVisitDay.VisitDayId)
        Assert.Equal("Dezinfekce", frm.CurrentVisitDay.BlockedInfo.BlockedReason)
        Assert.Equal(1, frm.CurrentVisitDay.BlockedInfo.BlockedBy.UserId)
        frm.cboxVistiStart.SelectedIndex = 2
        frm.cboxVisitLen.SelectedIndex = 3
        frm.cboxVisitRoom.SelectedIndex = 0
        frm.lboxRelatives.SelectedIndex = 0
        frm.btnSave.PerformClick()
        frm.Close()
        Assert.Null(frm.NewVisit)
        Assert.Equal("Vybraný den návštěv je zablokovaný.", frm.UcErrIcon1.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub VisitTimesKeepToTheVisitHoursAndMaximumLength()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        ' Start times run from 8:00 to 16:00, and the last length offered equals VisitMaxLen.
        Assert.Equal("8:00", frm.cboxVistiStart.Items(0))
        Assert.Equal("16:00", frm.cboxVistiStart.Items(frm.cboxVistiStart.Items.Count - 1))
        Assert.Equal(VISitorApp.VisitMaxLen, frm.cboxVisitLen.Items(frm.cboxVisitLen.Items.Count - 1))
        frm.cboxVistiStart.SelectedIndex = 0
        ' From the 8:00 start, end index 6 shows one message, answered OK.
        Answering({"OK"}, Sub() frm.cboxVisitEnd.SelectedIndex = 6)
        frm.Close()
    End Sub

    <Fact>
    Public Sub VisitEndPastTheMaximumLengthIsSavedAtTheMaximumLength()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        frm.cboxVistiStart.SelectedIndex = 2
        ' End index 10 from 9:00 brings a message; the saved visit must still last exactly
        ' VisitMaxLen minutes.
        Answering({"OK"}, Sub() frm.cboxVisitEnd.SelectedIndex = 10)
        frm.cboxVisitRoom.SelectedIndex = 0
        frm.lboxRelatives.SelectedIndex = 0
        Answering({"OK"}, AddressOf frm.btnSave.PerformClick)
        Dim visit As New clsVisit(frm.NewVisit.VisitId)
        Assert.Equal(VISitorApp.VisitMaxLen, CInt((visit.VisitEndTime - visit.VisitStartTime).TotalMinutes))
    End Sub

    ''' <summary>
    ''' Runs an action that shows a print preview, closes the preview once shown and returns it. Where
    ''' no printer is set up, Mono says so in a message box over the preview; that box is closed too.
    ''' </summary>
    Private Shared Function ShownPreview(ByVal action As Action) As PrintPreviewDialog
        Dim shown As PrintPreviewDialog = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim preview As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                                   If preview Is Nothing Then Exit Sub
                                   ' Mono's message box is found by its type name; while one is
                                   ' open it is closed first and the preview left for a later
                                   ' tick.
                                   Dim notice As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                   If notice IsNot Nothing Then
                                       notice.Close()
                                   Else
                                       ' shown is set only once the preview closes with no box
                                       ' over it, so Nothing means no preview appeared.
                                       shown = preview
                                       preview.Close()
                                   End If
                               End Sub
        timer.Start()
        action()
        ' The timer runs only while action waits on the modal preview.
        timer.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub TiskSavesTheVisitAndShowsItsPermit()
        OpenFreshApp()
        Dim relation As clsRelationShip = Nothing
        Dim frm As frmNewVisit = NewVisitForm(relation)
        frm.cboxVistiStart.SelectedIndex = 2
        frm.cboxVisitLen.SelectedIndex = 3
        frm.cboxVisitRoom.SelectedIndex = 0
        frm.lboxRelatives.SelectedIndex = 0
        ' The current user's person is made an employee of class 3 so VisitSavedBy can report an
        ' employee name.
        Dim employee As clsEmployee = VISitorApp.MyGenerator.CreateNewEmployee(VISitorApp.CurrentAppUser.PersonOfuser, New clsEmployClass(3))
        Dim preview As PrintPreviewDialog = Nothing
        ' Save-and-print answers one OK and opens a preview whose title names the prisoner,
        ' surname first.
        Answering({"OK"}, Sub() preview = ShownPreview(AddressOf frm.btnSaveAndPrint.PerformClick))
        Assert.Equal("Povolenka k návštěvě Vězeň Josef", preview.Text)
        Assert.Equal(1, New clsVisit(frm.NewVisit.VisitId).VisitInvitations.CountOfInvitations)
        Assert.Equal(1, frm.NewVisit.VisitSavedBy.UserId)
        Assert.Equal(employee.EmployeeFullName, frm.NewVisit.VisitSavedBy.Employee.EmployeeFullName)
    End Sub

    <Fact>
    Public Sub PermitPrintedFromTheVisitDetailMarksTheVisitPrinted()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim visit As clsVisit = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1))
        Dim frm As New frmVisitDetail With {.Visit = New clsVisit(visit.VisitId)}
        frm.Show()
        ' Closing the preview from the detail form is enough for the visit to be marked printed by
        ' user 1 today.
        ShownPreview(AddressOf frm.btnPrintVisitReport.PerformClick)
        frm.Close()
        Dim printed As New clsVisit(visit.VisitId)
        Assert.True(printed.VisitPrinted)
        Assert.Equal(1, printed.VisitPrintedBy.UserId)
        Assert.Equal(Today, printed.VisitPrintedWhen.Date)
        ' A new detail form for the reloaded visit must show the printed label with today's short
        ' date.
        Assert.Equal("Vytisntuta " & Today.ToString("d"), New frmVisitDetail With {.Visit = printed}.lblPrintReport.Text)
    End Sub

    <Fact>
    Public Sub VisitStatusIsChangedFromTheVisitDetail()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim visit As clsVisit = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1))
        ' The visit starts out planned; the menu item for the realised status is then clicked and
        ' confirmed with Yes.
        visit.SetVisitStatus(clsVisitStatus.eVisitStatus.evsNaplanovana)
        Dim frm As New frmVisitDetail With {.Visit = New clsVisit(visit.VisitId)}
        frm.Show()
        ' Menu items carry their status ids in Tag, and the one for evsRealizovana is picked.
        Dim done As ToolStripItem = frm.cmenuVisitStatus.Items.Cast(Of ToolStripItem)().First(Function(i) CInt(i.Tag) = clsVisitStatus.eVisitStatus.evsRealizovana)
        Answering({"Yes"}, AddressOf done.PerformClick)
        frm.Close()
        Assert.Equal(clsVisitStatus.eVisitStatus.evsRealizovana, CType(New clsVisit(visit.VisitId).VisitStatus.VisitStatusId, clsVisitStatus.eVisitStatus))
        Assert.Equal("realizovaná", frm.lblVisitsStatus.Text)
    End Sub

    <Fact>
    Public Sub VisitStatusTheDatabaseRefusesIsNotTakenAsChanged()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim visit As clsVisit = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1))
        ' Every update of visit_tblVisits now aborts; the visit must keep evsPredNaplanovanim, the
        ' status it had when added.
        RunSql("CREATE TRIGGER refused BEFORE UPDATE ON visit_tblVisits BEGIN SELECT RAISE(ABORT, 'refused'); END;")
        Assert.Contains("refused", Assert.ThrowsAny(Of Exception)(Sub() visit.SetVisitStatus(clsVisitStatus.eVisitStatus.evsRealizovana)).Message)
        Assert.Equal(clsVisitStatus.eVisitStatus.evsPredNaplanovanim, CType(visit.VisitStatus.VisitStatusId, clsVisitStatus.eVisitStatus))
    End Sub

    <Fact>
    Public Sub VisitDayTheDatabaseRefusesIsNotCreated()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        ' Every insert into visit_tblVisitDays now aborts, and CreateVisitDay must pass that error
        ' on.
        RunSql("CREATE TRIGGER refused BEFORE INSERT ON visit_tblVisitDays BEGIN SELECT RAISE(ABORT, 'refused'); END;")
        Assert.Contains("refused", Assert.ThrowsAny(Of Exception)(Sub() VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7))).Message)
    End Sub

    <Fact>
    Public Sub VisitDayCreatedByDateIsNamedByItsStoredGroup()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim day As clsVisitDay = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7))
        ' The returned day's name must equal that of the same day loaded anew by id.
        Assert.Equal(New clsVisitDay(day.VisitDayId).VisitDayName, day.VisitDayName)
    End Sub

    <Fact>
    Public Sub VisitDayListShowsItsPreviewFromTheModules()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim day As clsVisitDay = VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7))
        day.VisitDayForGroup = New clsVisitGroup(1)
        day.VisitDayVisitsInterval = New clsVisitDayInterval(1)
        day.AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1)).SetVisitStatus(clsVisitStatus.eVisitStatus.evsNaplanovana)
        Dim preview As PrintPreviewDialog = Nothing
        ' The module is given the date a week ahead and must show a preview titled with that day's
        ' name.
        Typing("Seznam návštěv", {Format(Today.AddDays(7), "d")}, Sub() preview = ShownPreview(Sub() RunModule(New clsActivityOfUser(clsAppUser.uUserActivity.CanWatchVisitDays))))
        Assert.Equal("Seznam návštěvního dne " & New clsVisitDay(day.VisitDayId).VisitDayName, preview.Text)
    End Sub

    ''' <summary>
    ''' Prints again, on A7 paper, the visit-day list of the preview shown, and returns its pages.
    ''' The list reads the day's visits anew, so visits added after the preview are printed too.
    ''' </summary>
    Private Shared Function PrintedOnA7(ByVal preview As PrintPreviewDialog) As Drawing.Printing.PreviewPageInfo()
        Dim controller As New Drawing.Printing.PreviewPrintController
        With preview.Document
            ' The document's own controller and paper size are saved here and restored after
            ' printing, so the preview prints as before.
            Dim shownWith As Drawing.Printing.PrintController = .PrintController
            Dim paper As Drawing.Printing.PaperSize = .DefaultPageSettings.PaperSize
            .PrintController = controller
            ' PaperSize takes hundredths of an inch: 291 by 413 is 74 by 105 mm, A7, small enough
            ' that a few visits fill a page.
            .DefaultPageSettings.PaperSize = New Drawing.Printing.PaperSize("A7", 291, 413)
            .Print()
            .DefaultPageSettings.PaperSize = paper
            .PrintController = shownWith
        End With
        ' The preview controller holds one page image for each page printed.
        Return controller.GetPreviewPageInfo()
    End Function

    <Fact>
    Public Sub VisitDayListGoesOnOnTheNextPageWithTheVisitsThatDoNotFit()
        OpenFreshApp()
        Dim prison As clsPrison = NewPrisoner()
        Dim day As New clsVisitDay(VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).VisitDayId)
        ' The preview is taken while the day has no visits; the eight visits are added afterwards.
        Dim preview As PrintPreviewDialog = ShownPreview(AddressOf day.PrintVisitDayReport)
        For i As Integer = 1 To 8
            day.AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1)).SetVisitStatus(clsVisitStatus.eVisitStatus.evsNaplanovana)
        Next
        ' Eight visits do not fit one A7 page, giving two pages; printing a second time must give
        ' two again, so each print starts from the first visit.
        Assert.Equal(2, PrintedOnA7(preview).Length)
        Assert.Equal(2, PrintedOnA7(preview).Length)
    End Sub

    ''' <summary>
    ''' The number of dark pixels on a printed page.
    ''' </summary>
    Private Shared Function Ink(ByVal page As Drawing.Bitmap) As Integer
        ' Counts every pixel whose brightness is under 0.5; Ink, as the function's implicit
        ' result, starts at 0.
        For x As Integer = 0 To page.Width - 1
            For y As Integer = 0 To page.Height - 1
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then Ink += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub VisitDayListMarksTheVisitOfAPrisonerInCustodyOfTypeB()
        OpenFreshApp()
        ' Prisoner type 2 is printed first; after the change to type 3, shown below to be custody
        ' of type B, the same page must carry more ink.
        Dim prison As clsPrison = NewPrisoner(2)
        Dim day As New clsVisitDay(VISitorApp.MyGenerator.CreateVisitDay(Today.AddDays(7)).VisitDayId)
        day.AddNewVisit(prison, #9:00:00 AM#, 60, New clsVisitRoom(1)).SetVisitStatus(clsVisitStatus.eVisitStatus.evsNaplanovana)
        Dim preview As PrintPreviewDialog = ShownPreview(AddressOf day.PrintVisitDayReport)
        Dim custodyA As Integer = Ink(PrintedOnA7(preview)(0).Image)
        prison.PrisonType = New clsPrisonType(3)
        Assert.True(New clsPrison(prison.PrisonId).PrisonType.ForTypeVazba.VazbaB)
        Assert.True(Ink(PrintedOnA7(preview)(0).Image) > custodyA)
    End Sub

End Class
