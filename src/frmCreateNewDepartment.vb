''' <summary>
''' Dialog that collects a department name, description, prisoner type, visit group and default
''' visit room, and inserts one row into pev_tblOddeleni for the current prison house. Load shows
''' the prison name and fills the three combo boxes. Save runs IsValidate, then SaveNewDepartment,
''' and closes with OK only when a nonzero new id comes back. That id is kept in lkNewDepartmentID,
''' so callers read CreatedDepartment after the dialog closes and get Nothing after a cancel.
''' </summary>
Public Class frmCreateNewDepartment

    Private lkFormControler As New clsFormControler(Me)
    Private lkLoading As Boolean = False

    ''' <summary>
    ''' Id of the inserted department; 0 means no department has been created.
    ''' </summary>
    Private lkNewDepartmentID As Integer
    Private Sub frmCreateNewDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lkLoading = True

        Me.CancelButton = Me.btnCancel
        Me.AcceptButton = Me.btnSave

        With VISitorApp
            Me.txtVeznice.Text = .MyPrisonHouse.VezniceNazev
            .ComboBoxFiller.FillComboWithPrisonMainType(Me.cboxMainPrisonType, -1)
            .ComboBoxFiller.FillComboWithVisitGroups(Me.cboxVisitGroup, -1)
            .ComboBoxFiller.FillComboWithVisitRooms(Me.cboxVisitRoom, -1)
        End With

        lkLoading = False
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing the error icon beside
    ''' that control. The duplicate-name lookup therefore only runs for a non-empty name.
    ''' </summary>
    Private Function IsValidate() As Boolean
        IsValidate = False

        If Me.txtDepartmentName.Text.Length = 0 Then
            Me.UcErrIcon1.ShowErrIcon(5, "Není zadan název oddělení", Me.txtDepartmentName)
            Return False
        End If

        If ExistDep(Me.txtDepartmentName.Text) Then
            Me.UcErrIcon1.ShowErrIcon(5, "Zadané jméno je již používáno", Me.txtDepartmentName)
            Return False
        End If

        If Me.cboxMainPrisonType.SelectedItem Is Nothing Then
            Me.UcErrIcon1.ShowErrIcon(5, "Je třeba specifikovat typ vězněných osob.", Me.cboxMainPrisonType)
            Return False
        End If

        If Me.cboxVisitGroup.SelectedItem Is Nothing Then
            Me.UcErrIcon1.ShowErrIcon(5, "Není zadan název skupiny návštěv", Me.cboxVisitGroup)
            Return False
        End If

        If cboxVisitRoom.SelectedItem Is Nothing Then
            Me.UcErrIcon1.ShowErrIcon(5, "Není zadana implicitní návštěvní místnost", Me.cboxVisitRoom)
            Return False
        End If

        Return True
    End Function

    Private Function ExistDep(ByVal DepNAme As String) As Boolean
        ExistDep = False

        With VISitorApp
            Dim lc_rst As ADODB.Recordset
            ' Single quotes are doubled so the name can sit inside the SQL string literal. For
            ' example, O'Neil becomes O''Neil.
            lc_rst = .MyDtb.GetRecForRead("SELECT pev_tblOddeleni.idOddeleni, pev_tblOddeleni.OddelniName FROM pev_tblOddeleni WHERE (((pev_tblOddeleni.OddelniName) = '" & Replace(DepNAme, "'", "''") & "'));")
            ExistDep = lc_rst.RecordCount <> 0
            lc_rst.Close()
        End With

    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not Me.IsValidate Then
            Return
        Else
            Me.lkNewDepartmentID = SaveNewDepartment()

            ' A 0 id means the insert failed and the error was already shown, so the form stays
            ' open for correction.
            If Me.lkNewDepartmentID = 0 Then
                Return
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public ReadOnly Property CreatedDepartment() As clsPrisonDepartment
        Get
            ' Returns Nothing when no save succeeded, including after Cancel.
            If lkNewDepartmentID = 0 Then
                Return Nothing
            End If

            Return New clsPrisonDepartment(lkNewDepartmentID)
        End Get
    End Property

    Private Function SaveNewDepartment() As Integer
        With VISitorApp
            Dim c_rst As ADODB.Recordset

            ' Opens the whole table for writing only so AddNew can append a row.
            c_rst = .MyDtb.GetRecForWrite("SELECT pev_tblOddeleni.* FROM pev_tblOddeleni;")
            With c_rst
                .AddNew()
                .Fields("OddelniName").Value = Me.txtDepartmentName.Text
                ' Appending "" turns a Nothing text into an empty string.
                .Fields("Popis").Value = Me.txtDepartmentDescription.Text & ""
                .Fields("VezniceId").Value = VISitorApp.MyPrisonHouse.id
                .Fields("ActiveItem").Value = True
                .Fields("ValidityId").Value = New clsValidity(True, True, #12/31/9999#).ValidityId
                .Fields("ForMainPrisonType").Value = DirectCast(Me.cboxMainPrisonType.SelectedItem, clsMainPrisonType).MainPrisonTypeId
                .Fields("VisitRoom").Value = DirectCast(Me.cboxVisitRoom.SelectedItem, clsVisitRoom).VisitRoomId
                .Fields("VisitGroup").Value = DirectCast(Me.cboxVisitGroup.SelectedItem, clsVisitGroup).VisitGroupId

                ' From here on, an error in Update does not throw; it is left in Err and checked
                ' below.
                On Error Resume Next
                .Update()

                If Err.Number = 0 Then
                    ' After a successful Update the new row is current, so its generated
                    ' idOddeleni can be read back.
                    SaveNewDepartment = CInt(c_rst.Fields("idOddeleni").Value)
                Else
                    SaveNewDepartment = 0
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                    ' Discards the pending new row so that closing the recordset does not try to
                    ' write it again.
                    .CancelUpdate()
                End If

                .Close()
            End With
        End With
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clears any id so that CreatedDepartment returns Nothing after a cancel.
        Me.lkNewDepartmentID = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit to the name, the description or a combo box selection resets the info label.
    ''' </summary>
    Private Sub txtDepartmentDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepartmentName.TextChanged, txtDepartmentDescription.TextChanged, cboxMainPrisonType.SelectedIndexChanged, cboxVisitRoom.SelectedIndexChanged, cboxVisitGroup.SelectedIndexChanged
        Me.lblInfo.Text = "Zadávání ..."
    End Sub

End Class
