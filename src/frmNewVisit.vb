''' <summary>
''' Dialog that gathers one new visit: the visit day, the start, length and end times, the room and
''' the invited relatives, and then builds a clsVisit from them. Load fills the day, room and time
''' lists with lkLoading set, so the selection handlers stay idle during filling. The person arrives
''' through the selection control's handlers, which pass it to ShowPrisonInfo, and a caller can
''' preset the day through CurrentVisitDay before the form is shown. The start, length and end lists
''' share one index scale of VisitInterval steps, and their handlers keep end index = start index +
''' length index. Save validates the input, calls SaveNewVisit and returns the visit through
''' NewVisit with an OK result.
''' </summary>
Public Class frmNewVisit


    Private Structure StructureForListBox
        Public Person As clsPerson
        Public RelationShip As clsRelationShip
        Public Text As String
    End Structure

    Private lkFormControler As New clsFormControler(Me)
    Private lkNewVisit As clsVisit
    Private lkVisitDay As clsVisitDay = Nothing
    Private lkPrison As clsPrison = Nothing
    ''' <summary>
    ''' While True, the combo SelectedIndexChanged handlers return at once, so filling or moving one
    ''' list does not start another handler's recalculation.
    ''' </summary>
    Private lkLoading As Boolean
    ''' <summary>
    ''' Copied from the application settings when the form is created. Each time list entry i stands
    ''' for lkStartTimeOfVisit plus i * lkTimeInterval minutes.
    ''' </summary>
    Private lkStartTimeOfVisit As Date = VISitorApp.VisitStartTime
    Private lkEndTimeOfVisit As Date = VISitorApp.VisitEndTime
    Private lkTimeInterval As Integer = VISitorApp.VisitInterval

    ''' <summary>
    ''' Longest visit in minutes. It limits how many entries the length list gets.
    ''' </summary>
    Dim cMaxVisitLen As Integer = VISitorApp.VisitMaxLen

    Dim helpArray As ArrayList

    Private Sub frmNewVisit_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.AcceptButton = btnSave
        Me.CancelButton = btnCancel
        LoadData()

    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        'zrušit a zavřít
        lkNewVisit = Nothing
        ' Setting DialogResult to Cancel while NewVisit is Nothing tells the caller that nothing
        ' was created.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        CloseMe()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click, btnSaveAndPrint.Click

        ' AndAlso runs the day, time, room and invitation checks only after the general form check
        ' passes.
        If Me.ValidateFormData AndAlso ValidateVisitDayData() Then
            'uložit a zvřít
            lkNewVisit = SaveNewVisit()

            If Not lkNewVisit Is Nothing Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                MsgBox("Nová návštěva pro " & lkPrison.PrisonName & " byla uložena a je ve stavu " & lkNewVisit.VisitStatus.VisitStatusName & ".", _
                       MsgBoxStyle.Information, "Pozor")
                ' Tisk also prints the visit permit of the saved visit.
                If sender Is btnSaveAndPrint Then lkNewVisit.PrintVisitReport()
                CloseMe()
            Else
                MsgBox("Nová návštěva nebyla uložena!", MsgBoxStyle.Critical, "Pozor")
            End If

        End If

    End Sub
    Private Sub LoadData()
        ' The flag stays set across all fills and selections below, so the combo handlers do not
        ' react until the form is fully loaded.
        lkLoading = True
        Dim cf As clsComboFiller
        cf = mdlApp.VISitorApp.ComboBoxFiller
        cf.FillComboWithVisitDays(cboxVisitDay, -1, True)
        cf.FillComboWithVisitRooms(cboxVisitRoom, -1)
        cf = Nothing
        ' Shows whatever person and day were set before Load, or the empty-state text when they
        ' are Nothing.
        ShowPrisonInfo(lkPrison)
        ShowVisitDayInfo(lkVisitDay)
        LoadTimeComboBoxes()
        lkLoading = False
    End Sub

    Private Sub LoadRelatives()

        If lkPrison Is Nothing Then Exit Sub
        Dim ri As clsRelatives
        Dim i As Integer
        lboxRelatives.Items.Clear()
        ri = lkPrison.PersonOfPrison.Relatives

        ' RelationShip is read with zero-based indices, so the 1-based loop subtracts one. The
        ' list items are clsRelationShip objects, which SaveNewVisit casts back.
        If ri.RelationShipCount > 0 Then
            For i = 1 To ri.RelationShipCount
                lboxRelatives.Items.Add(ri.RelationShip(i - 1))
            Next
        End If

    End Sub

    Private Sub cboxVisitDay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxVisitDay.SelectedIndexChanged
        'jedná se o změnu dne , přepočítám seznamy a zobrazím info
        If Not lkLoading Then
            ' The selected item is taken as the day itself, so validation and saving use this
            ' object.
            lkVisitDay = CType(cboxVisitDay.SelectedItem, clsVisitDay)
            ShowVisitDayInfo(lkVisitDay)
        End If
    End Sub

    Private Sub ShowVisitDayInfo(vd As clsVisitDay)

        If vd IsNot Nothing Then
            With vd
                ' Selects the combo entry only when it has none, which covers a day preset through
                ' CurrentVisitDay before loading.
                If cboxVisitDay.SelectedItem Is Nothing Then
                    cboxVisitDay.SelectedItem = vd
                    cboxVisitDay.SelectedText = .VisitDayName
                End If

                If .IsBlocked Then
                    lblVisitDayInfo.ForeColor = Color.Red
                    lblVisitDayInfo.Text = "Tento den byl zablokovaný!"
                Else
                    lblVisitDayInfo.ForeColor = Color.Blue
                    lblVisitDayInfo.Text = "Návštěvy (" & .VisitDayVisitsInterval.VisitDayIntervaName & ") " & _
                        .VisitDayForGroup.VisitGroupName & ", vedoucí: " & .VisitDayMaster.EmployeeFullName

                End If
            End With

        Else
            lblVisitDayInfo.ForeColor = Color.Orange
            lblVisitDayInfo.Text = "Den návštěv nebyl zvolen."

        End If

    End Sub
    Private Sub ShowPrisonInfo(pr As clsPrison)

        If Not pr Is Nothing Then
            UcFotkaVezne.Prison = pr
            btnAddNewRelationShip.Enabled = True
        Else
            UcFotkaVezne.Clear(False)
            btnAddNewRelationShip.Enabled = False
        End If
        ' lkPrison must be assigned before LoadRelatives, because LoadRelatives reads the field
        ' and not the parameter.
        lkPrison = pr

        LoadRelatives()


        If Not lkPrison Is Nothing Then
            ' The person type's invitation limit overrides the button state set above. A limit of
            ' 0 disables both the relatives list and the add button.
            If lkPrison.PrisonType.MaxCountOfVisitInvitations = 0 Then
                lblInvitationsInfo.Text = "Na návštěvu není nutné definovat pozvané osoby."
                lboxRelatives.Enabled = False
                btnAddNewRelationShip.Enabled = False
            Else
                lblInvitationsInfo.Text = "Na návštěvu je nutno pozvat alespoň jednu osobu, maximálně však " & _
                    lkPrison.PrisonType.MaxCountOfVisitInvitations & " osoby."
                lboxRelatives.Enabled = True
                btnAddNewRelationShip.Enabled = True
            End If
        End If

    End Sub

    Private Sub LoadTimeComboBoxes()
        Dim i As Integer
        Dim s As String

        ' Integer division drops a partial step. For example, 8:00 to 12:00 at 30 minutes gives
        ' 240 \ 30 = 8, so entries 0 to 8 run from 8:00 to 12:00.
        Dim intNumOfTimeIntervals As Integer = DateDiff(DateInterval.Minute, lkStartTimeOfVisit, lkEndTimeOfVisit) \ lkTimeInterval

        For i = 0 To intNumOfTimeIntervals
            s = Format(lkStartTimeOfVisit.AddMinutes(i * lkTimeInterval), "H:mm")
            cboxVistiStart.Items.Add(s)
            cboxVisitEnd.Items.Add(s)

            ' Length index i means i * interval minutes, so length index = end index - start
            ' index. Only lengths up to cMaxVisitLen are listed, e.g. 120 minutes at 30 minutes
            ' is indices 0 to 4.
            If i * lkTimeInterval <= cMaxVisitLen Then cboxVisitLen.Items.Add(i * lkTimeInterval)

        Next
    End Sub

    Private Sub cboxVistiStart_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxVistiStart.SelectedIndexChanged
        'když změním začátek návštěvy pak prvně posunu koncový čas
        If lkLoading Then Exit Sub
        ' Setting the end to the start runs the end handler, which sets the length to index 0. The
        ' length list is then dropped down so the user picks a length.
        cboxVisitEnd.SelectedIndex = cboxVistiStart.SelectedIndex
        cboxVisitLen.DroppedDown = True
    End Sub

    Private Sub cboxVisitLen_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxVisitLen.SelectedIndexChanged
        '$je changed začátek i délka , čili pokud existuje koncový čas pro začátek a délku, pak jej použiji jako konec
        If lkLoading Then Exit Sub
        ' Moves the end only if start + length is a valid end index. For example, start 3 and
        ' length 2 select end 5 when at least 6 entries exist.
        If cboxVistiStart.SelectedIndex + cboxVisitLen.SelectedIndex < cboxVisitEnd.Items.Count Then
            ' The flag is raised so the end handler does not recompute the length it was just
            ' given.
            lkLoading = True
            cboxVisitEnd.SelectedIndex = cboxVistiStart.SelectedIndex + cboxVisitLen.SelectedIndex
            lkLoading = False
        End If
    End Sub

    Private Sub cboxVisitEnd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxVisitEnd.SelectedIndexChanged
        If lkLoading Then
            Exit Sub
        Else
            ' The flag is raised for the whole handler, so the start and length changes below do
            ' not start their own handlers.
            lkLoading = True
        End If
        ' When the end is before the start, the start moves back and the length is kept. For
        ' example, with length 2, end 3 gives start 1, while end 1 gives 1 - 2 < 0, so the start
        ' becomes 1 and the length becomes 0.
        If cboxVisitEnd.SelectedIndex < cboxVistiStart.SelectedIndex Then

            If cboxVisitEnd.SelectedIndex - cboxVisitLen.SelectedIndex < 0 Then
                cboxVistiStart.SelectedIndex = cboxVisitEnd.SelectedIndex
                cboxVisitLen.SelectedIndex = 0
            Else
                cboxVistiStart.SelectedIndex = cboxVisitEnd.SelectedIndex - cboxVisitLen.SelectedIndex
            End If
        Else
            On Error Resume Next
            ' A length index beyond the length list raises an error, which is caught here. For
            ' example, at 30 minutes with a limit of 120 the list holds indices 0 to 4, so start 2
            ' and end 8 would need index 6.
            cboxVisitLen.SelectedIndex = cboxVisitEnd.SelectedIndex - cboxVistiStart.SelectedIndex
            If Err.Number <> 0 Then
                MsgBox("Překročena maximální délka návštěvy (" & VISitorApp.VisitMaxLen & " minut.)", MsgBoxStyle.Critical, "Chyba při definici délky návštěvy")
                ' Clamps to the longest allowed length and places the end that far after the
                ' start. In the example above this gives length index 4 and end index 6.
                cboxVisitLen.SelectedIndex = cboxVisitLen.Items.Count - 1
                cboxVisitEnd.SelectedIndex = cboxVistiStart.SelectedIndex + cboxVisitLen.Items.Count - 1
            End If

        End If

        lkLoading = False
    End Sub

    Private Sub btnNewVisitDay_Click(sender As System.Object, e As System.EventArgs) Handles btnNewVisitDay.Click
        'přidání nového dne
        Dim frmAdding As New frmAddNewVisitDay
        With frmAdding
            .ShowDialog(Me)
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' Loaded again by id, as the listed days are: the new day's object has no head
                ' master object when none was chosen, and the info line reads its name.
                lkVisitDay = New clsVisitDay(.VisitDay.VisitDayId)

                ' The day list is refilled so that it contains the newly created day before that
                ' day is selected.
                mdlApp.VISitorApp.ComboBoxFiller.FillComboWithVisitDays(cboxVisitDay, -1, True)

                cboxVisitDay.SelectedItem = lkVisitDay
                cboxVisitDay.Text = lkVisitDay.VisitDayName
                ShowVisitDayInfo(lkVisitDay)
            End If
        End With
    End Sub

    Private Sub UcSelectedPrison1_AnotherPrisonSelected(ByVal NewSelectedPrison As clsPrison, ByRef LoadinglLocalData As Boolean) Handles UcSelectedPrison1.AnotherPrisonSelected
        'změnil se výběr osob, je nutné opravit pozvané osoby
        LoadinglLocalData = True
        ShowPrisonInfo(NewSelectedPrison)
    End Sub

    Private Sub UcSelectedPrison1_ChangePrison(ByVal NewSelectedPrison As clsPrison) Handles UcSelectedPrison1.ChangePrison
        ShowPrisonInfo(NewSelectedPrison)
    End Sub

    Public Overloads Property Prison As clsPrison

        Get
            Return lkPrison
        End Get

        Set(value As clsPrison)
            ' Only passes the value to the selection control. The getter returns lkPrison, which
            ' changes only when ShowPrisonInfo runs.
            UcSelectedPrison1.SelectedPrison = value
        End Set

    End Property

    Private Sub btnAddNewRelationShip_Click(sender As System.Object, e As System.EventArgs) Handles btnAddNewRelationShip.Click
        '$přidat nového pozvanou osobu
        Dim frmREl As New frmCreateRelationShip
        frmREl.Prison = lkPrison
        frmREl.ShowDialog(Me)

        If frmREl.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The person is reloaded by id so that its Relatives include the new relationship.
            ' LoadRelatives then clears the list, so any earlier selections must be made again.
            lkPrison = New clsPrison(lkPrison.PrisonId)
            LoadRelatives()
        End If
    End Sub

    Private Sub ListViewRelatives_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs)
    End Sub

    Private Function ValidateFormData() As Boolean
        Return True
    End Function

    Private Function ValidateVisitDayData() As Boolean
        Dim bret As Boolean = False

        ' Each check in turn marks the first failing control with an error icon. Exit Function
        ' returns the Boolean default False, and only passing every check reaches True.
        If lkPrison Is Nothing Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Není zvolena osoba vězně.", UcSelectedPrison1.lblPrisonName)
            Return bret
        End If

        If lkVisitDay Is Nothing Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Není vybraný den návštěv.", cboxVisitDay)
            Exit Function
        End If

        If lkVisitDay.IsBlocked Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Vybraný den návštěv je zablokovaný.", cboxVisitDay)
            Exit Function
        End If

        If cboxVistiStart.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Je nutné zvolit čas záčátku návštěvy", cboxVistiStart)
            Exit Function
        End If

        If cboxVisitLen.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Není zadána správná hodnota délky návštěvy", cboxVisitLen)
            Exit Function
        End If

        If cboxVisitRoom.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(Severity.Error, "Je nutné zvolit návštěvní místnost", cboxVisitRoom)
            Exit Function
        End If

        ' A limit above zero requires 1 to limit selected relatives. For example, with a limit of
        ' 3, selecting 0 or 4 relatives fails.
        If lkPrison.PrisonType.MaxCountOfVisitInvitations > 0 Then
            'je zapotřebí osob
            If lboxRelatives.SelectedItems.Count = 0 Then
                UcErrIcon1.ShowErrIcon(Severity.Error, "Je nutné vybrat alespoň jednu osobu jako účastníka návštěvy", lboxRelatives)
                Exit Function
            End If

            If lboxRelatives.SelectedItems.Count > lkPrison.PrisonType.MaxCountOfVisitInvitations Then
                UcErrIcon1.ShowErrIcon(Severity.Error, "Je možné vybrat maximálně " & _
                                       lkPrison.PrisonType.MaxCountOfVisitInvitations & " osoby", lboxRelatives)
                Exit Function
            End If

        End If

        bret = True
        Return bret
    End Function

    Private Function SaveNewVisit() As clsVisit


        Dim mv As clsVisit = Nothing

        ' Times are rebuilt from the list indices with the same step used to fill the lists. For
        ' example, start index 3 at 30 minutes from 8:00 gives 9:30. The length list only drives
        ' the end selection and is not passed here.
        mv = New clsVisit(lkVisitDay, lkPrison, _
                                     VISitorApp.VisitStartTime.AddMinutes(VISitorApp.VisitInterval * cboxVistiStart.SelectedIndex), _
                                     VISitorApp.VisitStartTime.AddMinutes(VISitorApp.VisitInterval * cboxVisitEnd.SelectedIndex), _
                                     DirectCast(cboxVisitRoom.SelectedItem, clsVisitRoom))

        With mv

            ' Each selected relatives-list item becomes one invitation on the visit.
            If lboxRelatives.SelectedItems.Count > 0 Then
                Dim ind As Integer
                For ind = 1 To lboxRelatives.SelectedItems.Count
                    .AddNewInvitation(DirectCast(lboxRelatives.SelectedItems.Item(ind - 1), clsRelationShip))
                Next
            End If

            .VisitBox = checkBox.Checked
            ' Every new visit starts in the evsNaplanovana state, and the save message reports
            ' that state's name.
            .SetVisitStatus(clsVisitStatus.eVisitStatus.evsNaplanovana)

        End With

        Return mv

    End Function



    Private Sub lboxRelatives_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lboxRelatives.SelectedIndexChanged
        'zobrazení informace o počtu pozvaných osob
        Select Case lboxRelatives.SelectedItems.Count
            Case 0
                lblInvitationMsg.Text = "Není vybrána žádná osoba"
            Case 1
                lblInvitationMsg.Text = "Je vybrána jedna osoba"
            Case 2 To 4
                ' Choose is 1-based, so a count of 2 to 4 minus one selects the matching word. For
                ' example, 3 selected gives Choose(2), the second word.
                lblInvitationMsg.Text = "Jsou vybrány " & Choose(lboxRelatives.SelectedItems.Count - 1, "dvě", "tři", "čtři") & " osoby"
            Case Else
                'More than 4
                lblInvitationMsg.Text = "Je vybráno " & lboxRelatives.SelectedItems.Count & " osob"
        End Select

    End Sub

    Public Property CurrentVisitDay As clsVisitDay
        Get
            Return lkVisitDay
        End Get

        Set(value As clsVisitDay)
            ' Meant to be set before the form loads, so that LoadData can preselect the day.
            ' Setting it afterwards does not refresh the combo or the info line.
            lkVisitDay = value
        End Set

    End Property

    Public ReadOnly Property NewVisit As clsVisit
        Get
            ' Nothing until a save has succeeded, and set back to Nothing by Cancel.
            Return lkNewVisit
        End Get
    End Property

End Class
