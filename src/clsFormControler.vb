''' <summary>
''' Class, which control the form. Main purpose is to handle keyboard
''' available help, the TurboHelp.
''' </summary>
''' <remarks></remarks>
Public Class clsFormControler
#Region "Class fields"
    ''' <summary>
    ''' WithEvents binds the Load and KeyDown handlers below as soon as a form is assigned.
    ''' </summary>
    Private WithEvents lkForm As System.Windows.Forms.Form
#End Region
#Region "Class events"
#End Region  ' Events of the class
#Region "Class base"
    ''' <summary>
    ''' Must be created before the form's Load event fires, or the bold accept button, KeyPreview,
    ''' control mapping and start position are not applied.
    ''' </summary>
    Public Sub New(ByVal frm As System.Windows.Forms.Form)
        SetMyForm(frm)
    End Sub
#End Region ' Class base
#Region "Private subs and functions"
    ''' <summary>
    ''' Sets the current form for the controler
    ''' </summary>
    ''' <param name="frm">Form to bind the controler to.</param>
    ''' <remarks></remarks>
    Private Sub SetMyForm(ByVal frm As System.Windows.Forms.Form)
        lkForm = frm
    End Sub
    ''' <summary>
    ''' Handles keyboard help for the form.
    ''' </summary>
    ''' <param name="sender">Form or subcontrol of the form.</param>
    ''' <param name="e"></param>
    ''' <remarks>When key F1 is pressed, then we need to know, if
    ''' we are going to start turbohelp. If the turbohelp is set on
    ''' as an active turbohelp mode, then we will find the control, on which
    ''' the cursor is pointing now, and shows the help message for it.
    ''' When the turbohelp is off, then we show the standart MSDN type
    ''' help.</remarks>
    Private Sub lkForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lkForm.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                ' Shift+F1 always opens the full help; plain F1 depends on TurboHelpActive.
                If e.Shift Then
                    ShowHelpForForm(lkForm)
                Else
                    If VISitorApp.TurboHelpActive Then
                        Dim xControl As System.Windows.Forms.Control
                        ' GetChildAtPoint returns only a direct child, so the loop below descends
                        ' through nested containers to the innermost control under the pointer.
                        xControl = lkForm.GetChildAtPoint(lkForm.PointToClient(System.Windows.Forms.Cursor.Position))
                        If Not xControl Is Nothing Then
                            ' We look for the control and his child control,
                            ' so we can found the exact or in minimum the closest control to our
                            ' mouse pointer position on the form.
                            Do While xControl.HasChildren
                                xControl = xControl.GetChildAtPoint(xControl.PointToClient(System.Windows.Forms.Cursor.Position))
                                If xControl Is Nothing Then Exit Do
                            Loop

                            ' If the descent hits a gap inside a container, it falls back to the
                            ' top-level child under the pointer, not to the last container
                            ' reached.
                            If xControl Is Nothing Then
                                xControl = lkForm.GetChildAtPoint(lkForm.PointToClient(System.Windows.Forms.Cursor.Position))
                            End If

                            ' Reading the help text also creates the control's database row when
                            ' it is missing.
                            Dim xHelpTextOfControl = GetControlHelpMsg(xControl)
                            ' We are in the turbohelp creating mode?
                            If VISitorApp.TurboHelpCreatingMode Then
                                ' Kept to tell an intentional clearing of an existing text from an
                                ' unchanged empty one.
                                Dim xOriginalString As String = xHelpTextOfControl
                                xHelpTextOfControl = InputBox("Zadej text nápovědy pro prvek '" & xControl.Name & "':", "Zadání textu nápovědy", xOriginalString)
                                ' InputBox also returns an empty string on Cancel, so cancelling
                                ' over an existing text asks for confirmation too; answering No
                                ' leaves the stored text unchanged.
                                If xHelpTextOfControl.Length = 0 And xOriginalString.Length > 0 Then
                                    If MsgBox("Opravdu chcete původní text odstranit?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení") = MsgBoxResult.No Then
                                        Exit Sub
                                    End If
                                End If
                                WriteControlHelpMsg(xControl, xHelpTextOfControl)
                            Else
                                ' Show only help messege message
                                VISitorApp.MainFormStatusTextForHelpMsg = xHelpTextOfControl
                            End If
                        Else
                            VISitorApp.MainFormStatusTextForHelpMsg = "Žádný prvek nebyl identifikován"
                        End If
                    Else
                        VISitorApp.MainFormStatusTextForHelpMsg = "Zobrazuji hlavní nápovědu..."
                        ShowHelpForForm(lkForm)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Do default setting for all forms, which are handled with this class.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lkForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkForm.Load
        NastavBoldFontOfAcceptButton()
        ' Lets the form receive KeyDown before the focused child control, so F1 reaches
        ' lkForm_KeyDown wherever the focus is.
        lkForm.KeyPreview = True
        If VISitorApp.TurboHelpLoadControls Then
            MapFormControls(lkForm)
        End If

        If lkForm.Owner Is Nothing Then
            lkForm.StartPosition = FormStartPosition.CenterScreen
        Else
            lkForm.StartPosition = FormStartPosition.CenterParent
        End If
    End Sub
    ''' <summary>
    ''' Sets the bold Font for the form Accept button
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NastavBoldFontOfAcceptButton()
        With lkForm
            If .AcceptButton IsNot Nothing Then
                ' AcceptButton must be a Button here, or the cast fails.
                With CType(.AcceptButton, Windows.Forms.Button)
                    ' Derived from the current font, so family and size are kept and only the
                    ' style changes.
                    .Font = New Drawing.Font(.Font, FontStyle.Bold)
                End With
            End If
        End With
    End Sub
    ''' <summary>
    ''' Map the all form controls into the database.
    ''' It's needed for sure for the TurboHelp function.
    ''' </summary>
    ''' <param name="frm">From contain the controls to iterator mapping.</param>
    ''' <remarks></remarks>
    Private Sub MapFormControls(ByVal frm As System.Windows.Forms.Form)
        ' GetFormId creates the form's row first if it is missing.
        GoThruControlsCollection(frm.Controls, GetFormId(frm))
    End Sub
    ''' <summary>
    ''' Subroutine incrementally goes thrue the controls collection
    ''' and map the controls into the database.
    ''' </summary>
    ''' <param name="ConCol">Control Collection - Main and Supcontrols.</param>
    ''' <remarks></remarks>
    Private Sub GoThruControlsCollection(ByVal ConCol As System.Windows.Forms.Control.ControlCollection, ByVal frmId As Integer)
        For i As Integer = 0 To ConCol.Count - 1
            With ConCol.Item(i)
                ' Rows are only added when missing, so mapping the same form on every load adds no
                ' duplicates.
                GetControlId(ConCol.Item(i))
                If .HasChildren Then GoThruControlsCollection(.Controls, frmId)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Gets the databáze Id for the specified form. If the form is not yet
    ''' mapped into the database, then create it.
    ''' </summary>
    ''' <param name="xForm">Form to find the database id for.</param>
    ''' <returns>Database id of the form in the database.</returns>
    ''' <remarks></remarks>
    Private Function GetFormId(ByVal xForm As System.Windows.Forms.Form)
        Dim rs As ADODB.Recordset

        ' Apostrophes are doubled so a form name containing one stays a valid SQL string literal.
        rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblAppForms.FormId, tblAppForms.FormName FROM tblAppForms WHERE (((tblAppForms.FormName) Like '" & Replace(xForm.Name, "'", "''") & "'));")
        If rs.RecordCount = 0 Then
            rs.AddNew()
            rs.Fields("FormName").Value = xForm.Name
            ' Errors are ignored from here to the end of the function, including in reading FormId
            ' back.
            On Error Resume Next
            rs.Update()
        End If
        Dim xFormId As Integer = Convert.ToInt32(rs.Fields("FormId").Value)
        rs.Close()
        Return xFormId
    End Function
    Private Function GetControlId(ByVal xControl As System.Windows.Forms.Control) As Integer
        ' A control row is keyed by control name and form id, so equal names on different forms
        ' get separate rows.
        Dim FormId As Integer = GetFormId(xControl.FindForm)

        Dim rs As ADODB.Recordset
        rs = VISitorApp.MyDtb.GetRecForWrite("SELECT tblAppControl.idControl, tblAppControl.xControlType, tblAppControl.xControName, tblAppControl.xForm FROM tblAppControl WHERE (((tblAppControl.xControName) Like '" & Replace(xControl.Name, "'", "''") & "') AND ((tblAppControl.xForm)=" & FormId & "));")
        If rs.RecordCount = 0 Then
            rs.AddNew()
            rs.Fields("xControName").Value = xControl.Name
            rs.Fields("xControlType").Value = CInt(System.Type.GetTypeCode(xControl.GetType))
            rs.Fields("xForm").Value = FormId
            rs.Update()
        End If
        Dim xControlId As Integer = Convert.ToInt32(rs.Fields("idControl").Value)
        rs.Close()
        Return xControlId
    End Function
    Private Sub WriteControlHelpMsg(ByVal Prvek As System.Windows.Forms.Control, ByVal msg As String)
        ' GetControlId creates the row if it is missing, so the following select always has a row
        ' to update.
        Dim iRecIndex As Integer = GetControlId(Prvek)
        With VISitorApp.MyDtb.GetRecForWrite("SELECT tblAppControl.xHelpMsg FROM tblAppControl WHERE ((tblAppControl.idControl)=" & iRecIndex & ");")
            .Fields("xHelpMsg").Value = msg
            .Update()
            .Close()
        End With
    End Sub
    Private Function GetControlHelpMsg(ByVal Prvek As System.Windows.Forms.Control) As String
        Dim iRecIndex As Integer = GetControlId(Prvek)
        With VISitorApp.MyDtb.GetRecForRead("SELECT tblAppControl.xHelpMsg FROM tblAppControl WHERE ((tblAppControl.idControl)=" & iRecIndex & ");")
            Try
                If .RecordCount > 0 Then
                    ' Appending an empty string turns a DBNull help text into an empty string.
                    Return .Fields("xHelpMsg").Value & ""
                Else
                    Return ""
                End If
            Finally
                .Close()
            End Try
        End With
    End Function
#End Region ' Private sub and functions
End Class
