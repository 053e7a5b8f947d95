''' <summary>
''' A modal picker for choosing one prisoner, first by group (the whole prison house or a single
''' department) and then from a list loaded from the database. On load the group list is filled.
''' Selecting a group reloads the prisoner list through LoadAll or LoadItems, and each prisoner item
''' carries its integer prison id in Tag. Selecting a prisoner builds a clsPrison from that id,
''' shows its details and enables the select button; a double-click also confirms the dialog. The
''' choice is kept in lkSelectedPrison and exposed by SelectedPrison, which is left Nothing unless
''' the dialog closes with OK.
''' </summary>
Public Class frmDlgSelectPrison
    Private lkFormControler As New clsFormControler(Me)
    Private lkSelectedPrison As clsPrison

    Private Sub frmDlgSelectPrison_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Both list views use the main form's image list, so image index 1 for groups and 5 for
        ' prisoners refer to images in that list.
        Dim mf As frmMDI = VISitorApp.GetMainForm()
        Me.ListViewGroups.LargeImageList = mf.imglistIkony
        Me.ListViewItems.LargeImageList = mf.imglistIkony
        mf = Nothing

        ' Enter triggers btnSelect and Esc triggers btnCancel.
        Me.AcceptButton = btnSelect
        Me.CancelButton = btnCancel

        LoadGroups()
    End Sub

    ''' <summary>
    ''' The first entry is tagged with the prison house itself and every later entry with one
    ''' department; the group selection handler tells them apart by the Tag's type.
    ''' </summary>
    Private Sub LoadGroups()
        Dim zar As clsPrisonHouse = VISitorApp.MyPrisonHouse
        Dim Item As ListViewItem = Me.ListViewGroups.Items.Add("Vše", 1)
        Item.Tag = zar

        For Each s As clsPrisonDepartment In zar.AllDepartments
            Item = Me.ListViewGroups.Items.Add("Oddělení " & s.PrisonDepartmentName, 1)
            Item.Tag = s
        Next
    End Sub

    Private Sub LoadItems(ByVal gr As clsPrisonDepartment)
        Dim VIS As clsVISitorDtb = VISitorApp.MyDtb
        Dim Rs As ADODB.Recordset

        ' Each move row is kept when its validity is the main one and is either permanent or has
        ' today between ValidityFrom and ValidityTill. The rows are limited to rooms of the given
        ' department and sorted by room name, not by person name. The department id and the date
        ' text are concatenated straight into the SQL.
        Rs = VIS.GetRecForRead("SELECT pev_tblPrisonMoving.PrisonId, tblPerson.tmpName" & _
                          " FROM tblPerson INNER JOIN (prison_tblPrisons INNER JOIN (pev_tblRooms INNER JOIN" & _
                          " (pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity)" & _
                          " ON pev_tblRooms.idRoom = pev_tblPrisonMoving.RoomId) ON prison_tblPrisons.idPrison = pev_tblPrisonMoving.PrisonId)" & _
                          " ON tblPerson.idPerson = prison_tblPrisons.PersonId WHERE (((pev_tblRooms.OddeleniId)=" & gr.PrisonDepartmentId & ")" & _
                          " AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True))" & _
                          " OR (((pev_tblRooms.OddeleniId)=" & gr.PrisonDepartmentId & ")" & _
                          " AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat() & ")" & _
                          " AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat() & "))" & _
                          " ORDER BY pev_tblRooms.RoomName;")

        With Rs
            Dim item As ListViewItem
            Me.ListViewItems.Items.Clear()

            Me.lblInfo.Text = "Načítám výsledky..."

            If .RecordCount > 0 Then
                ' The loop reads exactly RecordCount rows, calling MoveNext after each one, so it
                ' depends on the recordset reporting its count up front.
                For i As Integer = 1 To .RecordCount
                    Me.lblInfo.Text = "Načítám výsledky... (" & i & " z " & Rs.RecordCount & ")"

                    ' Appending an empty string turns a null name into empty text. Tag keeps the
                    ' prison id that the selection handlers later pass to clsPrison.
                    item = Me.ListViewItems.Items.Add(.Fields("tmpName").Value & "", 5)
                    item.Tag = Convert.ToInt32(.Fields("PrisonId").Value)
                    .MoveNext()
                Next

                Me.lblInfo.Text = "Oddělení " & gr.PrisonDepartmentName & " má " & .RecordCount & " položek"
            Else
                Me.lblInfo.Text = "Pro oddělení " & gr.PrisonDepartmentName & " nejsou dostupné žádné výsledky"
            End If

            Rs.Close()

        End With
    End Sub

    Private Sub LoadAll()
        Me.lblInfo.Text = "Načítám výsledky..."

        Dim VIS As clsVISitorDtb = VISitorApp.MyDtb
        Dim Rs As ADODB.Recordset

        ' This uses the same validity rule as LoadItems, but joins pev_tblOddeleni to cover every
        ' department whose VezniceId equals the current prison house id, and sorts by person name.
        Rs = VIS.GetRecForRead("SELECT pev_tblPrisonMoving.PrisonId, tblPerson.tmpName" & _
                          " FROM tblPerson INNER JOIN (pev_tblOddeleni INNER JOIN (prison_tblPrisons INNER JOIN (pev_tblRooms INNER JOIN" & _
                          " (pev_tblPrisonMoving INNER JOIN tblValidity ON pev_tblPrisonMoving.ValidityId = tblValidity.idValidity)" & _
                          " ON pev_tblRooms.idRoom = pev_tblPrisonMoving.RoomId) ON prison_tblPrisons.idPrison = pev_tblPrisonMoving.PrisonId)" & _
                          " ON pev_tblOddeleni.idOddeleni = pev_tblRooms.OddeleniId) ON tblPerson.idPerson = prison_tblPrisons.PersonId" & _
                          " WHERE (((pev_tblOddeleni.VezniceId)=" & VISitorApp.MyPrisonHouse.id & ")" & _
                          " AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True))" & _
                          " OR (((pev_tblOddeleni.VezniceId)=" & VISitorApp.MyPrisonHouse.id & ")" & _
                          " AND ((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & VISitorApp.MyDtb.GetSQlDateFormat() & ")" & _
                          " AND ((tblValidity.ValidityTill)>=" & VISitorApp.MyDtb.GetSQlDateFormat() & "))" & _
                          " ORDER BY tblPerson.tmpName;")

        With Rs
            Dim item As ListViewItem
            Me.ListViewItems.Items.Clear()

            If .RecordCount > 0 Then
                For i As Integer = 1 To .RecordCount
                    item = Me.ListViewItems.Items.Add(.Fields("tmpName").Value & "", 5)
                    item.Tag = Convert.ToInt32(.Fields("PrisonId").Value)
                    .MoveNext()
                Next
            End If

            ' On an empty result this reports a total of 0.
            Me.lblInfo.Text = "Načteno celkem " & Rs.RecordCount & " výsledků"

            Rs.Close()

        End With
    End Sub

    Private Sub ListViewGroups_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewGroups.ItemSelectionChanged
        ' Any change in the group list, including a deselection, first clears the pick. This
        ' blanks the details and disables btnSelect until a prisoner is chosen from the newly
        ' loaded list.
        lkSelectedPrison = Nothing
        ShowDataForPrison(lkSelectedPrison)

        If e.Item IsNot Nothing AndAlso e.IsSelected Then
            If TypeOf (e.Item.Tag) Is clsPrisonHouse Then
                LoadAll()
            ElseIf TypeOf (e.Item.Tag) Is clsPrisonDepartment Then
                LoadItems(e.Item.Tag)
            End If
        End If
    End Sub

    Private Sub ListViewItems_DoubleClick(sender As Object, e As System.EventArgs) Handles ListViewItems.DoubleClick
        ' The prisoner is taken from the first selected item, shown, and then confirmed by reusing
        ' the select button's handler, which closes the dialog with OK.
        lkSelectedPrison = New clsPrison(Convert.ToInt32(Me.ListViewItems.SelectedItems(0).Tag))
        ShowDataForPrison(lkSelectedPrison)
        btnSelect_Click(sender, e)
    End Sub

    Private Sub ListViewItems_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewItems.ItemSelectionChanged
        ' Deselection events are ignored, so the last chosen prisoner stays selected until another
        ' one is picked or the group changes.
        If e.Item IsNot Nothing AndAlso e.IsSelected Then

            lkSelectedPrison = New clsPrison(Convert.ToInt32(e.Item.Tag))
            ShowDataForPrison(lkSelectedPrison)

        End If
    End Sub

    ''' <summary>
    ''' Given a prisoner, this fills the labels and the photo and enables selection. Given Nothing,
    ''' it blanks them and disables selection, so OK can only be pressed while a prisoner is loaded.
    ''' </summary>
    Private Sub ShowDataForPrison(ByVal xPrison As clsPrison)
        If Not xPrison Is Nothing Then
            With xPrison
                Me.lblSelectedPersonName.Text = .PrisonName
                Me.lblSelectedPersonVIScode.Text = .VISkod

                If (.PersonOfPrison.BirthDateIsNotKnow) Then
                    Me.lblSelectedPersonBDate.Text = "[??.??.????]"
                Else
                    ' For example, 5 March 1980 is shown as 5.3.1980, with no leading zeros.
                    Me.lblSelectedPersonBDate.Text = Format(.PersonOfPrison.BirthDate, "d.M.yyyy")
                End If

                ' The residence is shown as "department / room", taken from the prisoner's current
                ' room.
                Me.lblSelectedPersonLiving.Text = _
                    .PrisonData.CurrentRoom.ParentDepartment.PrisonDepartmentName & " / " & _
                    .PrisonData.CurrentRoom.RoomName

                Me.UcFotka1.Prison = xPrison
                Me.btnSelect.Enabled = True
            End With
        Else
            Me.lblSelectedPersonName.Text = ""
            Me.lblSelectedPersonVIScode.Text = ""
            Me.lblSelectedPersonBDate.Text = ""
            Me.lblSelectedPersonLiving.Text = ""
            Me.UcFotka1.Clear(False)
            Me.btnSelect.Enabled = False
        End If
    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' DialogResult is set before closing so that the FormClosed handler keeps the selection.
        MyBase.DialogResult = Windows.Forms.DialogResult.OK
        CloseMe()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        lkSelectedPrison = Nothing
        MyBase.DialogResult = Windows.Forms.DialogResult.Cancel
        CloseMe()
    End Sub

    Private Sub frmDlgSelectPrison_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any close other than OK, such as Cancel or the window's close box, drops the selection,
        ' so callers then read Nothing.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then lkSelectedPrison = Nothing
    End Sub

    ''' <summary>
    ''' This is meant to be read after the dialog returns; it is non-Nothing only after an OK close
    ''' with a prisoner selected.
    ''' </summary>
    Public ReadOnly Property SelectedPrison() As clsPrison
        Get
            Return lkSelectedPrison
        End Get
    End Property
End Class
