''' <summary>
''' Class of Dialog form for creating new room.
''' Used like private form.
''' How to use:
'''Create new instance from calling class.
'''Call ShowDialog method that returns Dialogresult (.OK / .Cancel).
'''For reading created room use CreatedPrisonRoom property.
'''</summary>
''' <remarks></remarks>
Public Class frmCreateNewRoom

#Region "Private declarations"
    ''' <summary>
    ''' Collects a room name, department, room type and capacity, validates them, and appends a row
    ''' to pev_tblRooms through an ADODB recordset. The Load handler fills both combos and
    ''' preselects the department passed to the ShowDialog overload. The Save button runs
    ''' IsValidate, then SaveNewRoom, and closes with OK only when a nonzero id comes back. That id
    ''' stays in lkNewRoomId, which CreatedPrisonRoom turns into a room object.
    ''' </summary>
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' Zero means no room was created; Cancel and a failed save both leave 0 here.
    ''' </summary>
    Private lkNewRoomId As Integer
    ''' <summary>
    ''' Department to preselect, set by the ShowDialog overload before the form loads.
    ''' </summary>
    Private lkDestDep As clsPrisonDepartment
#End Region

#Region "Private functions and subs"

    Private Sub frmCreateNewRoom_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CancelButton = btnCancel
        AcceptButton = btnSave

        With mdlApp.VISitorApp.ComboBoxFiller
            ' The combo holds department objects, which is why SelectedItem can be cast back to
            ' clsPrisonDepartment during validation and saving.
            Call .FillComboWithPrisonDepartments(cboxDepartment, -1)
            If Not lkDestDep Is Nothing Then
                cboxDepartment.SelectedItem = lkDestDep
                cboxDepartment.Text = lkDestDep.PrisonDepartmentName
            End If

            Call .FillComboWithPrisonRoomsTypes(cboxRoomType, -1)
        End With

    End Sub

    Private Function SaveNewRoom() As Integer
        Dim Rs As ADODB.Recordset = _
        mdlApp.VISitorApp.MyDtb.GetRecForWrite( _
        "SELECT pev_tblRooms.idRoom, pev_tblRooms.RoomName, pev_tblRooms.OddeleniId, " & _
        "pev_tblRooms.Capacity, pev_tblRooms.RoomType, pev_tblRooms.ActiveItem " & _
        "FROM pev_tblRooms;")
        With Rs
            ' AddNew appends a row; the select only names the columns to write and read back.
            .AddNew()
            .Fields("RoomName").Value = txtRoomName.Text
            .Fields("OddeleniId").Value = CType(cboxDepartment.SelectedItem, clsPrisonDepartment).PrisonDepartmentId
            .Fields("Capacity").Value = nudCapacity.Value
            .Fields("RoomType").Value = CType(cboxRoomType.SelectedItem, clsPrisonRoomsType).prisonRoomsTypeId
            .Fields("ActiveItem").Value = True

            ' Any error from Update is shown to the user, and 0 is returned so the caller keeps the
            ' dialog open.
            On Error Resume Next
            .Update()
            If Err.Number = 0 Then
                ' The new row's idRoom is read back from the recordset after Update and becomes
                ' the dialog's result.
                SaveNewRoom = Convert.ToInt32(.Fields("idRoom").Value)
            Else
                MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                .CancelUpdate()
                SaveNewRoom = 0
            End If

            .Close()
        End With
    End Function

    ''' <summary>
    ''' Checks stop at the first failure and show one icon beside that control, so an empty name is
    ''' reported even if no department is chosen. The duplicate-name check must follow the
    ''' department check because it needs a selected department.
    ''' </summary>
    Private Function IsValidate() As Boolean
        Dim lcRet As Boolean = False
        If txtRoomName.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon(ucErrIcon.IconTypes.Informace_, "Není zadán název.", txtRoomName)
        ElseIf cboxDepartment.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(ucErrIcon.IconTypes.Informace_, "Není vybráno oddělení", cboxDepartment)
        ElseIf Not (CType(cboxDepartment.SelectedItem, clsPrisonDepartment).GetPrisonRoomByName(txtRoomName.Text) Is Nothing) Then
            UcErrIcon1.ShowErrIcon(ucErrIcon.IconTypes.Informace_, "Na vybraném oddělení již existuje", cboxDepartment)
        ElseIf cboxRoomType.SelectedItem Is Nothing Then
            UcErrIcon1.ShowErrIcon(ucErrIcon.IconTypes.Informace_, "Není zvolen typ místnosti", cboxRoomType)
        ElseIf nudCapacity.Value = 0 Then
            UcErrIcon1.ShowErrIcon(ucErrIcon.IconTypes.Informace_, "Není specifikována kapacita", nudCapacity)
        Else
            lcRet = True
        End If

        Return lcRet
    End Function

    Public Overloads Sub ShowDialog(ByVal initDepartment As clsPrisonDepartment, ByVal owner As System.Windows.Forms.IWin32Window)
        lkDestDep = initDepartment
        MyBase.ShowDialog(owner)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If IsValidate() Then
            lkNewRoomId = SaveNewRoom()
            ' Zero means the error was already shown, so the dialog stays open for correction.
            If lkNewRoomId <> 0 Then
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        lkNewRoomId = 0
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Public functions and subs"

    Public ReadOnly Property CreatedPrisonRoom() As clsPrisonRoom
        Get
            ' Nothing after Cancel or before a successful save; otherwise each call builds a new
            ' room object from the stored id.
            If lkNewRoomId = 0 Then
                Return Nothing
            Else
                Return New clsPrisonRoom(lkNewRoomId)
            End If
        End Get
    End Property

#End Region

End Class
