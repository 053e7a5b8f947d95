''' <summary>
''' Shows and edits one prison record on a tabbed form. Most of each tab's controls are filled from
''' the current clsPrison only when that tab is selected. ShowDialog, the prison selector and the
''' new-prison button all go through LoadData, which sets the shared lkPrison field that every other
''' method reads. The lkLoading flag is raised while code fills controls, so selection handlers that
''' test it ignore those fills. After a child dialog or an edit changes data, RefreshPrison rebuilds
''' lkPrison from its id before the affected page is reloaded.
''' </summary>
Public Class frmPrisonDetail

    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' The prison on display. RefreshPrison replaces it with a new instance rather than changing
    ''' it, so objects handed out earlier, for example to a child dialog, keep the old instance.
    ''' </summary>
    Private lkPrison As clsPrison

    ''' <summary>
    ''' True while code fills controls. Handlers that check it return at once, so filling a combo or
    ''' list does not trigger a room move, a room refill or an address lookup.
    ''' </summary>
    Private lkLoading As Boolean = False

    ''' <summary>
    ''' A Nothing prison leaves every control as it was. Otherwise only the selector, VIS code,
    ''' photo and personal data are set here; the other tabs load when tcOuska_Selected fires for
    ''' them.
    ''' </summary>
    Private Sub LoadData(prs As clsPrison)
        If prs Is Nothing Then
            'Nic se neděje 
        Else
            lkLoading = True
            lkPrison = prs
            UcSelectedPrison1.SelectedPrison = prs
            txtVISkod.Text = prs.VISkod
            LoadFotografie()
            LoadPersonalData()
        End If
        ' Nested loaders have already cleared the flag, so this line matters mainly on the Nothing
        ' branch.
        lkLoading = False
    End Sub

    Private Sub CreateListViewColumns()
        Dim ColTitles() As String = {"Den návštěv", "Začátek", "Konec", "Délka", "Balík", "Stav", "Místnost"}
        ' Widths are relative units multiplied by 15 pixels, so 6 gives 90 and 4 gives 60. The
        ' loop indexes both arrays by the bounds of ColTitles, so the two must have the same
        ' length.
        Dim ColWidht() As Integer = {6, 5, 5, 4, 4, 8, 4}
        With lviewVisits
            .View = View.Details
            .Columns.Clear()
            .FullRowSelect = True
        End With
        For X As Integer = 0 To UBound(ColTitles)
            Me.lviewVisits.Columns.Add(ColTitles(X), CInt(ColWidht(X) * 15.0!))
        Next

    End Sub

    Private Sub LoadVisitData()
        Dim RSD As ADODB.Recordset
        Dim LIt As ListViewItem
        ' Joins each visit of this prison with its status, visit day and room type. The newest
        ' visit day comes first, and visits within a day are sorted by start time.
        RSD = VISitorApp.MyDtb.GetRecForRead("SELECT visit_tblVisits.idVisit, visit_tblVisitDays.DayOfVisitReal, visit_tblVisits.VisitStart, visit_tblVisits.VisitEnd, visit_tblVisits.WithBox, visit_tblVisits.VisitReal, visit_iVisitsStatus.VisitStatus, visit_iVisitRoomTypes.VRType " & _
                                        "FROM ((visit_tblVisits INNER JOIN visit_iVisitsStatus ON visit_tblVisits.VisitCurrentStatus = visit_iVisitsStatus.idVisitsStatus) INNER JOIN visit_tblVisitDays ON visit_tblVisits.VisitDay = visit_tblVisitDays.idVisitReal) INNER JOIN visit_iVisitRoomTypes ON visit_tblVisits.VisitRoom = visit_iVisitRoomTypes.idVisitsRoom " & _
                                        "WHERE (((visit_tblVisits.PrisonId)=" & lkPrison.PrisonId & ")) " & _
                                        "ORDER BY visit_tblVisitDays.DayOfVisitReal DESC , visit_tblVisits.VisitStart;")
        lkLoading = True
        lviewVisits.Items.Clear()
        ' RecordCount sets the number of passes, and MoveNext advances one row per pass. A count
        ' of 0, or -1 when ADO cannot tell the count, leaves the list empty.
        If RSD.RecordCount > 0 Then
            For i As Integer = 1 To RSD.RecordCount
                LIt = lviewVisits.Items.Add(CDate(RSD.Fields("DayOfVisitReal").Value).ToString("d"))
                ' Rows for past visit days are grayed and today's are bold; future days keep the
                ' default look.
                If CDate(RSD.Fields("DayOfVisitReal").Value) < Now.Date Then
                    LIt.BackColor = Color.LightGray
                End If
                If CDate(RSD.Fields("DayOfVisitReal").Value).Date = Now.Date Then
                    LIt.Font = New Drawing.Font(LIt.Font, Drawing.FontStyle.Bold)
                End If

                ' The double-click handler reads this visit id back to open the visit detail.
                LIt.Tag = Convert.ToInt32(RSD.Fields("idVisit").Value)
                LIt.SubItems.Add(CDate(RSD.Fields("VisitStart").Value).ToString("t"))
                LIt.SubItems.Add(CDate(RSD.Fields("VisitEnd").Value).ToString("t"))
                ' Duration in minutes from DateDiff on the start and end values, for example 9:00
                ' to 9:45 gives 45. Math.Abs keeps the value positive whatever the order.
                LIt.SubItems.Add(Math.Abs(DateDiff("n", RSD.Fields("VisitStart").Value, RSD.Fields("VisitEnd").Value)))
                LIt.SubItems.Add(IIf(RSD.Fields("WithBox").Value, "ANO", ""))
                ' Appending "" turns a DBNull field into an empty string for display.
                LIt.SubItems.Add(RSD.Fields("VisitStatus").Value & "")
                LIt.SubItems.Add(RSD.Fields("VRType").Value & "")
                RSD.MoveNext()
            Next
        End If
        lkLoading = False
    End Sub

    ''' <summary>
    ''' Lists each person linked to the prisoner by asking every relationship for its OtherPerson as
    ''' seen from the prisoner. The list holds clsPerson objects, which the selection handler and
    ''' the remove button cast back.
    ''' </summary>
    Private Sub LoadRelativesData()
        lkLoading = True
        Dim PP As clsPerson
        PP = lkPrison.PersonOfPrison

        With lboxRelatives
            .Items.Clear()
            If PP.Relatives.RelationShipCount > 0 Then
                For i As Integer = 0 To PP.Relatives.RelationShipCount - 1
                    .Items.Add(PP.Relatives.RelationShip(i).OtherPerson(PP))
                Next
            End If
        End With

        lkLoading = False
    End Sub

    ''' <summary>
    ''' Writes type, department, room and status names into the combos while the flag is raised, so
    ''' the room handler's move prompt does not fire.
    ''' </summary>
    Private Sub LoadPrisonData()

        lkLoading = True
        cboxPrisonType.Text = lkPrison.PrisonType.PrisonTypeName
        lblPrisonTypeInfo.Text = lkPrison.PrisonType.MainPrisonType.MainPrisonTypeName
        cboxDepartment.Text = lkPrison.CurrentRoom.ParentDepartment.PrisonDepartmentName
        cboxRoom.Text = lkPrison.CurrentRoom.RoomName
        txtVISkod.Text = lkPrison.VISkod
        cboxPrisonStatus.Text = lkPrison.PrisonStatus.PrisonStatusName

        lkLoading = False
    End Sub

    ''' <summary>
    ''' All three person controls receive the same clsPerson object.
    ''' </summary>
    Private Sub LoadPersonalData()
        lkLoading = True
        Dim lkPerson As clsPerson = lkPrison.PersonOfPrison
        UcPersonName1.Person = lkPerson
        UcPersonTitul1.Person = lkPerson
        UcPersonBirthDate1.Person = lkPerson
        lkLoading = False
    End Sub

    ''' <summary>
    ''' Shows the marked main photo, or else the first photo in the collection. When there are no
    ''' photos, the control gets the prison through SetPrison instead.
    ''' </summary>
    Private Sub LoadFotografie()
        lkLoading = True
        UcPrisonFoto1.AllButtonsVisible = True
        UcPrisonFoto1.AllButtonsEnable = True
        If lkPrison.PrisonFotos.PrisonFotosCount > 0 Then
            If lkPrison.PrisonFotos.HasMainFoto Then
                UcPrisonFoto1.PrisonFoto = lkPrison.PrisonFotos.MainPrisonFoto
            Else
                UcPrisonFoto1.PrisonFoto = lkPrison.PrisonFotos(0)
            End If
        Else
            UcPrisonFoto1.SetPrison(lkPrison)
        End If
        lkLoading = False
    End Sub

    Private Sub LoadFotoMarque()
        lkLoading = True

        ' The marquee gets the whole prison, and clicks on its images come back through
        ' UserClickOnImage.
        UcMarqueOfPrisonFotos1.PrisonsFotos = lkPrison

        lkLoading = False
    End Sub

    ''' <summary>
    ''' LoadData runs before MyBase.ShowDialog, so it comes before the form's Load event, which
    ''' fills the combos and list columns once the dialog is displayed.
    ''' </summary>
    Public Overloads Sub ShowDialog(xPrison As clsPrison, owner As System.Windows.Forms.IWin32Window)
        LoadData(xPrison)
        MyBase.ShowDialog(owner)
    End Sub


    Private Sub UcPrisonFoto1_FotoHasBeenDeleted() Handles UcPrisonFoto1.FotoHasBeenDeleted
        ' The prison is read again so its photo collection includes the change, then the photo
        ' view is reloaded.
        RefreshPrison()
        LoadFotografie()
    End Sub

    Private Sub UcPrisonFoto1_NewPrisonFotoWasCreated(nPFoto As clsPrisonFoto) Handles UcPrisonFoto1.NewPrisonFotoWasCreated
        RefreshPrison()
        LoadFotografie()
    End Sub

    Private Sub UcMarqueOfPrisonFotos1_UserClickOnImage(img As clsPrisonFoto) Handles UcMarqueOfPrisonFotos1.UserClickOnImage
        UcPrisonFoto1.PrisonFoto = img
    End Sub

    Private Sub frmPrisonDetail_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Combo contents and list columns are built once. Values for a given prison are put into
        ' them later by the tab loaders.
        LoadDataToComboBoxes()
        CreateListViewColumns()
    End Sub

    Private Sub LoadDataToComboBoxes()
        lkLoading = True

        Dim CBF As clsComboFiller = VISitorApp.ComboBoxFiller

        ' The room list is filled unfiltered here; the department handler refills it for a single
        ' department.
        CBF.FillComboWithPrisonDepartments(cboxDepartment, -1)
        CBF.FillComboWithPrisonRooms(cboxRoom, -1, Nothing)
        CBF.FillComboWithPrisonType(cboxPrisonType, -1, Nothing)
        CBF.FillComboWithPrisonStatus(cboxPrisonStatus, -1)

        CBF.FillComboWithTypeOfAdress(cboxAdressType, -1)
        CBF.FillComboWithKindOfRelationShip(cboxRelationShip, -1)

        CBF = Nothing

        lkLoading = False
    End Sub


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub UcSelectedPrison1_AnotherPrisonSelected(NewSelectedPrison As clsPrison, ByRef LoadinglLocalData As Boolean) Handles UcSelectedPrison1.AnotherPrisonSelected
        ' Sets the control's ByRef flag to False, then reloads the form with the newly selected
        ' prison.
        LoadinglLocalData = False
        LoadData(NewSelectedPrison)
    End Sub

    Private Sub lviewVisits_DoubleClick(sender As Object, e As EventArgs) Handles lviewVisits.DoubleClick
        ' Opens the visit detail for the first selected row, using the id stored in its Tag; an id
        ' of 0 opens nothing. On OK the prison is read again and the visit list reloaded.
        If lviewVisits.SelectedItems(0) IsNot Nothing Then
            Dim VisitId As Integer = lviewVisits.SelectedItems(0).Tag

            If VisitId <> 0 Then
                Dim FRM As New frmVisitDetail
                FRM.ShowDialog(New clsVisit(VisitId), Me)
                If FRM.DialogResult = DialogResult.OK Then
                    RefreshPrison()
                    LoadVisitData()
                End If
            End If
        End If
    End Sub

    Private Sub RefreshPrison()
        ' Builds a new clsPrison from the same id, so any later reads get the stored state.
        ' Callers reload the page they changed.
        lkPrison = New clsPrison(lkPrison.PrisonId)
    End Sub

    Private Sub btnNewVisit_Click(sender As Object, e As EventArgs) Handles btnNewVisit.Click

        Dim FRM As New frmNewVisit
        With FRM
            .Prison = lkPrison
            ' On OK the prison is read again and the visit list rebuilt so the new visit appears.
            .ShowDialog(Me)
            If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                RefreshPrison()
                LoadVisitData()
            End If
        End With
    End Sub

    Private Sub tcOuska_Selected(sender As Object, e As TabControlEventArgs) Handles tcOuska.Selected

        ' Pages load when they are selected, so each selection reads the current data again. Pages
        ' 0, 5 and 6 load nothing here.
        Select Case e.TabPageIndex
            Case 0

            Case 1
                LoadPrisonData()
            Case 2
                LoadFotoMarque()
            Case 3
                LoadVisitData()
            Case 4
                LoadRelativesData()
            Case 5
            Case 6

        End Select

    End Sub


    Private Sub cboxDepartment_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxDepartment.SelectedIndexChanged
        ' Only a change made by the user refills the room list with the chosen department's rooms.
        ' The list is then dropped open so the next step is picking a room.
        If lkLoading Then Exit Sub
        With VISitorApp.ComboBoxFiller

            .FillComboWithPrisonRooms(cboxRoom, -1, CType(cboxDepartment.SelectedItem, clsPrisonDepartment))
            cboxRoom.Select()
            cboxRoom.DroppedDown = True
        End With
    End Sub

    Private Sub cboxRoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxRoom.SelectedIndexChanged
        If lkLoading Then Exit Sub
        Dim SelectedRoom As clsPrisonRoom = CType(cboxRoom.SelectedItem, clsPrisonRoom)
        Dim ActualRoom As clsPrisonRoom = lkPrison.CurrentRoom
        ' Choosing the room the prisoner is already in does nothing. A different room asks for
        ' confirmation, then moves the prisoner, reads the prison again and reloads the form.
        If SelectedRoom.RoomId <> ActualRoom.RoomId Then
            If MsgBox("Chhcete přemístit " & lkPrison.PrisonName & " z " & ActualRoom.RoomsType.PrisonRoomsTypeName & " " & ActualRoom.RoomName & " na " & SelectedRoom.RoomName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení přemístění") = MsgBoxResult.Yes Then
                lkPrison.MovePrison(cboxRoom.SelectedItem)
                RefreshPrison()
                LoadData(lkPrison)
            End If
        End If
    End Sub

    Private Sub cboxPrisonType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxPrisonType.SelectedIndexChanged
        ' Assigns the selected type directly to lkPrison, with no confirmation step.
        lkPrison.PrisonType = CType(cboxPrisonType.SelectedItem, clsPrisonType)
    End Sub

    Private Sub cboxPrisonStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxPrisonStatus.SelectedIndexChanged
        lkPrison.PrisonStatus = CType(cboxPrisonStatus.SelectedItem, clsPrisonStatus)
    End Sub

    Private Sub cboxAdressType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxAdressType.SelectedIndexChanged
        If lkLoading Then Exit Sub
        Dim Adr As clsAdresaType = CType(cboxAdressType.SelectedItem, clsAdresaType)
        Dim Fnd As Boolean = False
        ' With no relative selected there is no address to look up.
        If lboxRelatives.SelectedItem Is Nothing Then Exit Sub
        Dim AdressOfPerson As clsAdressesOfPerson = CType(lboxRelatives.SelectedItem, clsPerson).AllPersonAdress
        ' Picks the first address of the selected relative whose type matches. When none matches,
        ' the address box is cleared and the add button is shown. When the person has no
        ' addresses, nothing changes.
        If AdressOfPerson.AdressOfPersonCount > 0 Then
            For i As Integer = 0 To AdressOfPerson.AdressOfPersonCount - 1
                ' Addresses are matched by type id, so the first address of that type wins.
                If AdressOfPerson.AdressOfPerson(i).AdressType.AdressTypeId = Adr.AdressTypeId Then
                    Fnd = True
                    Me.UcPersonAdress1.AdressofPerson = AdressOfPerson.AdressOfPerson(i)
                    Me.UcPersonAdress1.GroupBoxTitle = Adr.AdressTypeName
                    Exit For

                End If
            Next
            If Not Fnd Then
                Me.UcPersonAdress1.Clear()
                Me.UcPersonAdress1.GroupBoxTitle = "Adresa"
                Me.UcPersonAdress1.btnAddNewAdress.Visible = True
            End If
        End If
    End Sub

    Private Sub lboxRelatives_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lboxRelatives.SelectedIndexChanged
        If lkLoading Then Exit Sub
        ' Shows the selected relative's relationship to the prisoner and the address that equals
        ' the relative's main address.
        Dim Pp As clsPerson = CType(Me.lboxRelatives.SelectedItem, clsPerson)

        Dim RelTyp As clsRelation = FindRelationShipBetween(Pp, lkPrison.PersonOfPrison).Relation
        If RelTyp IsNot Nothing Then
            Me.cboxRelationShip.Text = RelTyp.RelationShipName
            Me.btnRemoveRelativePerson.Enabled = True
        Else
            ' Shown when no relation type is found. The remove button keeps whatever state it had.
            Me.cboxRelationShip.Text = "<nedef>"
        End If

        If Pp.HasAnyAdress Then
            ' The loop looks for the person-address entry whose address id equals the main
            ' address, so its address type can be shown as well.
            Dim acPnt As clsAdresa = Pp.AllPersonAdress.getMainAdress

            For i As Integer = 0 To Pp.AllPersonAdress.AdressOfPersonCount - 1
                Dim tmpAdr As clsAdressOfPerson = Pp.AllPersonAdress.AdressOfPerson(i)
                If tmpAdr.PersonAdress.AdressId = acPnt.AdressId Then
                    Me.UcPersonAdress1.AdressofPerson = tmpAdr
                    Me.UcPersonAdress1.GroupBoxTitle = tmpAdr.AdressType.AdressTypeName
                    ' The flag is raised around setting the type text so cboxAdressType's handler
                    ' does not run a second lookup.
                    lkLoading = True
                    Me.cboxAdressType.Text = tmpAdr.AdressType.AdressTypeName
                    lkLoading = False
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Linear search through PersonONE's relationships for the first one whose other side has
    ''' PersonTWO's id. It returns Nothing when none matches or the list is empty. For example, if
    ''' entries 0 and 1 point to persons 7 and 12 and PersonTWO has id 12, entry 1 is returned.
    ''' </summary>
    Private Function FindRelationShipBetween(PersonONE As clsPerson, PersonTWO As clsPerson) As clsRelationShip
        Dim Rv As clsRelationShip = Nothing
        If PersonONE.Relatives.RelationShipCount > 0 Then

            For i As Integer = 0 To PersonONE.Relatives.RelationShipCount - 1
                If PersonONE.Relatives.RelationShip(i).OtherPerson(PersonONE).PersonId = PersonTWO.PersonId Then
                    Rv = PersonONE.Relatives.RelationShip(i)
                    Exit For
                End If
            Next
        End If
        Return Rv
    End Function

    Private Sub btnRemoveRelativePerson_Click(sender As Object, e As EventArgs) Handles btnRemoveRelativePerson.Click
        Dim RP As clsPerson = CType(lboxRelatives.SelectedItem, clsPerson)

        ' With nothing selected the button is disabled and nothing else happens.
        If RP Is Nothing Then
            Me.btnRemoveRelativePerson.Enabled = False
            Exit Sub
        Else
            Dim RS As clsRelationShip = FindRelationShipBetween(RP, lkPrison.PersonOfPrison)

            If MsgBox("Chcete zrušit vztah " & RS.Relation.RelationShipName & " mezi " & RP.tmpFullName & " a " & lkPrison.PersonOfPrison.tmpFullName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Potvrzení zrušení vztahu") = MsgBoxResult.Yes Then
                ' After the relationship is deleted, the prison is read again so the rebuilt list
                ' no longer contains this relative.
                RS.Delete()
                RefreshPrison()
                LoadRelativesData()
            End If
        End If


    End Sub

    Private Sub btnAddNewRelativePerson_Click(sender As Object, e As EventArgs) Handles btnAddNewRelativePerson.Click
        Dim FRM As New frmCreateRelationShip
        With FRM
            .Prison = lkPrison
            ' On OK the prison is read again so the new relationship shows in the relatives list.
            .ShowDialog(Me)

            If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                Me.RefreshPrison()
                LoadRelativesData()
            End If

        End With

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub btnNewPrison_Click(sender As Object, e As EventArgs) Handles btnNewPrison.Click
        Dim FRM As New frmCreateNewPrison
        With FRM
            .ShowDialog(Me)
            If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                ' The prison created in the dialog replaces the one on display, through the same
                ' LoadData path as the selector.
                LoadData(.CreatedPrison)
            End If

        End With
    End Sub

    Private Sub txtVISkod_Validated(sender As Object, e As EventArgs) Handles txtVISkod.Validated
        ' Validated runs only when Validating did not cancel, so the prison receives upper-cased
        ' text of length 0 or 6.
        lkPrison.VISkod = txtVISkod.Text
    End Sub

    Private Sub txtVISkod_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtVISkod.Validating
        ' The text is upper-cased first, then any length other than 0 or 6 is rejected. For
        ' example, "ab12" has length 4, so Cancel keeps focus in the box and the error icon
        ' appears; an empty box passes.
        txtVISkod.Text = txtVISkod.Text.ToUpper
        If txtVISkod.Text.Length <> 6 And txtVISkod.Text.Length > 0 Then
            e.Cancel = True
            Me.UcErrIcon1.ShowErrIcon(5, "Chybná hodnota evidenčního VIS kódu. Řetězec musí být délky " & 6 & ".", txtVISkod)

        End If


    End Sub

    Private Sub UcSelectedPrison1_Load(sender As Object, e As EventArgs) Handles UcSelectedPrison1.Load

    End Sub
End Class
