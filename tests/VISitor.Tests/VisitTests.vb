''' <summary>
''' Persons, addresses, relatives, visit days and visits, made through the forms and classes the
''' program uses for them.
''' </summary>
Public Class VisitTests

    ''' <summary>
    ''' Clicks, in turn, the buttons named in answers on the message boxes shown while the action runs.
    ''' </summary>
    Private Shared Sub Answering(ByVal answers As String(), ByVal action As Action)
        Dim n As Integer = 0
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = "MessageBoxForm" AndAlso n < answers.Length Then
                                           For Each b As Button In f.Controls.OfType(Of Button)()
                                               If b.Text = answers(n) Then
                                                   n += 1
                                                   b.PerformClick()
                                                   Exit Sub
                                               End If
                                           Next
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Assert.Equal(answers.Length, n)
    End Sub

    ''' <summary>
    ''' A prisoner of type 5 (with invitations) in a new room, made as frmCreateNewPrison makes one.
    ''' </summary>
    Private Shared Function NewPrisoner() As clsPrison
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim room As clsPrisonRoom = VISitorApp.MyPrisonHouse.CreateNewPrisonDepartment("A").CreateNewPrisonRoom("A1")
        Dim prison As clsPrison = VISitorApp.MyGenerator.CreatePrison(VISitorApp.MyGenerator.CreateNewPerson("Josef", "Vězeň", #3/4/1970#, clsSex.eSexTypes.estMale))
        prison.PrisonType = New clsPrisonType(5)
        prison.MovePrison(room)
        prison.VISkod = "ABC123"
        Return New clsPrison(prison.PrisonId)
    End Function

    <Fact>
    Public Sub NewPersonKeepsHerNamePartsInOrder()
        OpenFreshApp()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim frm As frmAddNewPerson = Application.OpenForms.OfType(Of frmAddNewPerson)().FirstOrDefault()
                                   If frm Is Nothing Then Exit Sub
                                   timer.Stop()
                                   frm.txtFirstName.Text = "Jana"
                                   frm.txtSurname.Text = "Nováková"
                                   frm.btnNextFirstName.PerformClick()
                                   frm.gboxPersonName.Controls("txtFirstName1").Text = "Marie"
                                   frm.btnNextSurname.PerformClick()
                                   frm.gboxPersonName.Controls("txtSurName1").Text = "Dvořáková"
                                   frm.btnSave.PerformClick()
                               End Sub
        timer.Start()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPersonWithDialog()
        Assert.Equal("Nováková Dvořáková Jana Marie", New clsPerson(person.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    <Fact>
    Public Sub PersonWithoutFirstNameIsNotCreated()
        OpenFreshApp()
        Dim frm As New frmAddNewPerson With {.ShowValidatationErrorMessage = False}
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
        frm.PanelHledani.txtPrijmeni.Text = "Nov"
        frm.PanelHledani.btnSearchNow.PerformClick()
        frm.Close()
        Assert.True(frm.PanelHledani.gboxSex.Visible)
        Assert.False(frm.PanelHledani.gboxEmployee.Visible)
        Assert.True(frm.PanelHledani.Height > frm.PanelHledani.gboxSex.Bottom)
        Assert.Equal({person.PersonId}, frm.PanelHledani.SearchingResult.Cast(Of Integer)())
    End Sub

    <Fact>
    Public Sub EditedPersonGetsANewNamePart()
        OpenFreshApp()
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Jan", "Novák", , clsSex.eSexTypes.estMale)
        Dim clicked As Boolean = False
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As frmDlgForAddNewPartOfPersonName = Application.OpenForms.OfType(Of frmDlgForAddNewPartOfPersonName)().FirstOrDefault()
                                   Dim frm As frmEditPerson = Application.OpenForms.OfType(Of frmEditPerson)().FirstOrDefault()
                                   If dlg IsNot Nothing Then
                                       dlg.txtNewPartOfName.Text = "Karel"
                                       dlg.btnSave.PerformClick()
                                   ElseIf frm IsNot Nothing AndAlso Not clicked Then
                                       clicked = True
                                       frm.BeginInvoke(New Action(AddressOf frm.UcPersonName1.utxtMainFname.btnButton.PerformClick))
                                   ElseIf frm IsNot Nothing Then
                                       frm.Close()
                                   End If
                               End Sub
        timer.Start()
        person.ShowFormToEditPerson(Nothing)
        timer.Stop()
        Assert.Equal("Novák Jan Karel", New clsPerson(person.PersonId).Jmeno.FullName(clsPersonName.eStylZobrazeniJmena.szjPrijmeniJmeno))
    End Sub

    <Fact>
    Public Sub NewAddressOfTheRelativeIsShownAndKept()
        OpenFreshApp()
        VISitorApp.SetAppUser(New clsAppUser(1))
        Dim person As clsPerson = VISitorApp.MyGenerator.CreateNewPerson("Eva", "Nová", , clsSex.eSexTypes.estFemale)
        Dim frm As New frmCreateRelationShip With {.Person = person}
        frm.Show()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As frmCreateAdress = Application.OpenForms.OfType(Of frmCreateAdress)().FirstOrDefault()
                                   If dlg Is Nothing Then Exit Sub
                                   timer.Stop()
                                   dlg.cboxTypAdresy.SelectedIndex = 0
                                   dlg.txtStreet.Text = "Dlouhá"
                                   dlg.txtHouseNbr.Text = "5"
                                   dlg.txtTown.Text = "Brno"
                                   dlg.txtPSC.Text = "60200"
                                   dlg.btnSave.PerformClick()
                               End Sub
        timer.Start()
        frm.UcPersonAdress1.btnAddNewAdress.PerformClick()
        frm.Close()
        Assert.Equal("Dlouhá 5", frm.UcPersonAdress1.lblStreet.Text)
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
        frm.cboxRelationShips.SelectedIndex = 2
        Answering({"OK"}, AddressOf frm.btnSave.PerformClick)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Dim relation As clsRelationShip = prison.PersonOfPrison.Relatives.RelationShip(0)
        Assert.Equal(person.PersonId, relation.OtherPerson(prison.PersonOfPrison).PersonId)
        Assert.Equal(prison.PersonOfPrison.PersonId, person.Relatives.RelationShip(0).OtherPerson(person).PersonId)
        relation.Delete()
        Assert.Equal(0, prison.PersonOfPrison.Relatives.RelationShipCount)
        Assert.Equal(0, person.Relatives.RelationShipCount)
    End Sub

End Class
