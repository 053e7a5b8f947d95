' Lets the user enter a new person's name parts, sex and birth date in a dialog, then builds a
' clsPerson and closes with OK. The designer-placed first-name and surname boxes are entry 0 of
' lkFName and lkSName; the add buttons append run-time label, textbox and delete-button rows to
' these lists. MoveControls then restacks every row and resizes the group boxes and form. On save,
' ValidateLocalData runs first, then the generator builds the person from the main boxes and each
' extra row is appended as a further name part.
Imports System.Windows.Forms
Public Class frmAddNewPerson
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' Passed to UcErrIcon1.ShowErrIcon with each validation message.
    ''' </summary>
    Private Const cTimeToShowValidateError As Integer = 3

    ''' <summary>
    ''' Set only by a successful SaveNewPersonData and exposed through CreatedPerson.
    ''' </summary>
    Private lkNewPerson As clsPerson

    ''' <summary>
    ''' The limit counts entry 0 too, so each list holds the main box plus at most two extra rows.
    ''' </summary>
    Private Const lkcMaxContOfPartOfName = 3
    ''' <summary>
    ''' Set in Load from the gaps between designer controls; MoveControls uses Vspace between rows
    ''' and Hspace between a label, textbox and buttons.
    ''' </summary>
    Private Hspace As Integer
    Private Vspace As Integer

    ''' <summary>
    ''' Hold boxed sNameItem values in on-screen order; index 0 is never removed, and MoveControls
    ''' reads list(0) as its anchor.
    ''' </summary>
    Private lkFName As ArrayList
    Private lkSName As ArrayList

    Private lkShowValidateMsgErr As Boolean = True

    ''' <summary>
    ''' Groups one row's controls. Abtn is set only on the two designer rows and Rbtn only on added
    ''' rows; prt is 1 for an added first name, 2 for an added surname and left at 0 on the designer
    ''' rows.
    ''' </summary>
    Private Structure sNameItem
        Dim lbl As Label
        Dim txt As TextBox
        Dim Rbtn As Button
        Dim Abtn As Button
        Dim prt As Integer

        ''' <summary>
        ''' The row's vertical centre, for example Top 10 and Height 20 gives 20.
        ''' </summary>
        ReadOnly Property Stred As Integer
            Get
                Return Me.txt.Top + (Me.txt.Height \ 2)
            End Get
        End Property
    End Structure

    Private Enum ePartOfName
        Fname
        Sname
    End Enum

    ''' <summary>
    ''' Builds one extra row for the chosen list, registers it and relayouts; the new row is placed
    ''' by MoveControls, not here.
    ''' </summary>
    Private Sub AddControlForNextPartOfName(ByVal NamePart As frmAddNewPerson.ePartOfName)
        Dim newctrl As New sNameItem
        Dim newTxt As TextBox

        Select Case NamePart
            Case ePartOfName.Fname
                ' First names are capped through the button's Enabled state, surnames through the
                ' list count.
                If Me.btnNextFirstName.Enabled = False Then Exit Sub
                newTxt = New TextBox
                With newTxt
                    ' Names end in the list count before Add, so the first extra row gets suffix
                    ' 1; RemoveControlOfPartOfName tells the lists apart by the "FirstName" and
                    ' "SurName" parts of the button name.
                    .Name = "txtFirstName" & Me.lkFName.Count
                    .Text = ""
                    .Width = Me.txtFirstName.Width
                    .Visible = True
                End With

                Dim btnR As New Button

                With btnR
                    .Text = "X"
                    .ForeColor = Color.Red
                    .AutoSize = True
                    .Width = 20
                    .Name = "btnDeleteFirstName" & Me.lkFName.Count
                    .Tag = Me.lkFName.Count

                    ' Every delete button shares one handler, which finds its row by comparing the
                    ' sender with each Rbtn.
                    AddHandler btnR.Click, AddressOf Me.RemoveControlOfPartOfName

                    .Visible = True

                    Me.ToolTipManager.SetToolTip(btnR, "Odstraní část jména")
                End With

                Dim lblfn As New Label
                With lblfn
                    .Name = "lblFirstName" & Me.lkFName.Count
                    .Text = "... jméno:"
                    .AutoSize = True
                End With

                With newctrl
                    .lbl = lblfn
                    .txt = newTxt
                    .Rbtn = btnR
                    .prt = 1

                End With
                Me.lkFName.Add(newctrl)

                ' Disables the add button once the list reaches the limit; MoveControls re-enables
                ' it after a removal.
                Me.btnNextFirstName.Enabled = Me.lkFName.Count < lkcMaxContOfPartOfName

                ' Controls go into gboxPersonName, so the positions set by MoveControls are
                ' relative to that group box.
                With Me.gboxPersonName.Controls
                    .Add(newTxt)
                    .Add(lblfn)
                    .Add(btnR)
                End With

            Case ePartOfName.Sname
                If Me.lkSName.Count >= lkcMaxContOfPartOfName Then Exit Sub
                newTxt = New TextBox
                With newTxt
                    .Name = "txtSurName" & Me.lkSName.Count
                    .Text = ""
                    ' Surname rows are sized from txtFirstName as well, keeping all boxes one
                    ' width.
                    .Width = Me.txtFirstName.Width
                    .Visible = True
                End With

                Dim btnR As New Button

                With btnR
                    .Text = "X"
                    .ForeColor = Color.Red
                    .Name = "btnDeleteSurName" & Me.lkSName.Count
                    .AutoSize = True
                    .Width = 20
                    .Tag = Me.lkSName.Count

                    AddHandler btnR.Click, AddressOf Me.RemoveControlOfPartOfName


                    .Visible = True

                    Me.ToolTipManager.SetToolTip(btnR, "Odstraní " & (Me.lkSName.Count + 1) & ". část příjmení")
                End With

                Dim lblSn As New Label
                With lblSn
                    .Name = "lblSurName" & Me.lkSName.Count
                    .Text = "...příjmení:"
                    .AutoSize = True
                End With

                With newctrl
                    .lbl = lblSn
                    .txt = newTxt
                    .Rbtn = btnR
                    .prt = 2

                End With
                Me.lkSName.Add(newctrl)

                With Me.gboxPersonName.Controls
                    .Add(newTxt)
                    .Add(lblSn)
                    .Add(btnR)
                End With

        End Select
        ' The placeholder label texts are replaced here with numbered captions.
        Me.MoveControls()
    End Sub

    ''' <summary>
    ''' Besides the run-time delete buttons, this also runs on btnNextFirstName clicks; that button
    ''' is no row's Rbtn, so then only the relayout runs.
    ''' </summary>
    Public Sub RemoveControlOfPartOfName(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextFirstName.Click
        Dim btn As Button = DirectCast(sender, Button)
        Dim ctr As New sNameItem

        If btn.Name.Contains("SurName") Then

            ' The loop starts at 1 so the designer row at index 0 can never be removed.
            For i As Integer = 1 To Me.lkSName.Count - 1
                ctr = DirectCast(Me.lkSName(i), sNameItem)
                If ctr.Rbtn Is btn Then
                    ' An empty row is removed at once; a filled one needs a Yes, and on No the
                    ' loop ends with the row kept but the relayout still runs.
                    If ctr.txt.Text.Length <> 0 Then
                        If MsgBox("Opravdu chcete odstranit část příjmení '" & ctr.txt.Text & "'?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení odstranění slova") <> MsgBoxResult.Yes Then
                            Exit For
                        End If
                    End If
                    With Me.gboxPersonName.Controls
                        .Remove(ctr.txt)
                        .Remove(ctr.lbl)
                        .Remove(ctr.Rbtn)
                    End With
                    ' The tooltip is cleared before Dispose so the ToolTip keeps no entry for a
                    ' destroyed button.
                    Me.ToolTipManager.SetToolTip(ctr.Rbtn, Nothing)
                    ctr.txt.Dispose()
                    ctr.lbl.Dispose()
                    ctr.Rbtn.Dispose()
                    ' RemoveAt shifts later rows up; MoveControls then closes the gap and
                    ' renumbers their labels.
                    Me.lkSName.RemoveAt(i)
                    Exit For
                End If
            Next i
        ElseIf btn.Name.Contains("FirstName") Then
            For i As Integer = 1 To Me.lkFName.Count - 1
                ctr = DirectCast(Me.lkFName(i), sNameItem)

                If ctr.Rbtn Is btn Then
                    If ctr.txt.Text.Length <> 0 Then

                        If MsgBox("Odstranit chcete odstranit část jména '" & ctr.txt.Text & "'?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Potvrzení odstranění slova") <> MsgBoxResult.Yes Then
                            Exit For
                        End If
                    End If

                    With Me.gboxPersonName.Controls
                        .Remove(ctr.txt)
                        .Remove(ctr.lbl)
                        .Remove(ctr.Rbtn)
                    End With
                    Me.ToolTipManager.SetToolTip(ctr.Rbtn, Nothing)
                    ctr.txt.Dispose()
                    ctr.lbl.Dispose()
                    ctr.Rbtn.Dispose()
                    Me.lkFName.RemoveAt(i)
                    Exit For
                End If
            Next i
        End If

        btn = Nothing

        Me.MoveControls()

    End Sub

    ''' <summary>
    ''' Stacks all rows under the first-name box, first names then surnames, renumbers added labels,
    ''' updates the add buttons and resizes the group boxes and the form.
    ''' </summary>
    Private Sub MoveControls()
        Dim list As New ArrayList
        Dim ctr As New sNameItem
        Dim currname As sNameItem
        Dim logic As Integer = 0

        ' Copies of both lists joined, so index i is one running row position across the two.
        list.AddRange(Me.lkFName.GetRange(0, Me.lkFName.Count))
        list.AddRange(Me.lkSName.GetRange(0, Me.lkSName.Count))

        currname = DirectCast(list(0), sNameItem)

        For i As Integer = 1 To list.Count - 1
            ctr = DirectCast(list(i), sNameItem)

            Dim newpos As Integer

            ' Each row is offset from row 0's centre by i steps of half heights plus Vspace; with
            ' 20-pixel boxes, Vspace 6 and row 0 centred at 30, row 2 is centred at 30 + 2 * 26 =
            ' 82, so its Top is 72.
            newpos = currname.Stred + ((i * ((currname.txt.Height \ 2) + Me.Vspace + (ctr.txt.Height \ 2))))

            ctr.txt.Left = currname.txt.Left
            ctr.txt.Top = newpos - (ctr.txt.Height \ 2)

            ctr.lbl.Top = newpos - (ctr.lbl.Height \ 2)
            ' Labels are right-aligned to the textbox, so a wider caption grows to the left.
            ctr.lbl.Left = ctr.txt.Left - (Me.Hspace + ctr.lbl.Width)

            ' logic counts first names downward and surnames upward. With one extra first name and
            ' two extra surnames: first name gives logic -1, caption 2; first surname resets logic
            ' to 1, caption 2; next surname gives 2, caption 3. Designer rows have prt 0 and keep
            ' their captions.
            Select Case ctr.prt
                Case 1
                    logic -= 1
                    ctr.lbl.Text = Math.Abs(logic - 1) & ". jméno:"

                Case 2
                    If logic <= 0 Then logic = 1 Else logic += 1
                    ctr.lbl.Text = Math.Abs(logic + 1) & ". příjmení:"

            End Select

            If Not ctr.Rbtn Is Nothing Then
                ctr.Rbtn.Top = newpos - (ctr.Rbtn.Height \ 2)
                ctr.Rbtn.Left = ctr.txt.Left + ctr.txt.Width + Me.Hspace
            End If

            ' Only the designer surname row reaches here, at i equal to lkFName.Count; that never
            ' satisfies the test, so its add button aligns with the textbox Top. btnNextFirstName
            ' at index 0 is not moved.
            If Not ctr.Abtn Is Nothing Then
                If i < Me.lkFName.Count - 2 Then
                    ctr.Abtn.Top = newpos - (ctr.Abtn.Height \ 2)
                Else
                    ctr.Abtn.Top = ctr.txt.Top
                End If
                If ctr.Rbtn Is Nothing Then
                    ctr.Abtn.Left = ctr.txt.Left + ctr.txt.Width + Me.Hspace
                Else
                    ctr.Abtn.Left = ctr.Rbtn.Left + ctr.Rbtn.Width + Me.Hspace
                End If
            End If

            ' Rewritten for each row, so the last row sets the group height.
            Me.gboxPersonName.Height = ctr.txt.Top + ctr.txt.Height + (2 * Me.Vspace)

        Next i


        Me.btnNextFirstName.Enabled = Me.lkFName.Count < lkcMaxContOfPartOfName
        Me.btnNextSurname.Enabled = Me.lkSName.Count < lkcMaxContOfPartOfName

        Me.gboxOtherPersonData.Top = Me.gboxPersonName.Top + Me.gboxPersonName.Height + Me.Vspace

        ' Me.Height - btnSave.Top is taken before the new height is applied, so the space from
        ' btnSave's top to the form's bottom edge is kept.
        Me.Height = Me.gboxOtherPersonData.Top + Me.gboxOtherPersonData.Height + Me.Vspace + (Me.Height - Me.btnSave.Top)
    End Sub

    ''' <summary>
    ''' Builds the designer rows before anything can call MoveControls, which needs list(0).
    ''' </summary>
    Private Sub frmAddNewPerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Escape triggers btnStorno and so closes the dialog with Cancel.
        Me.CancelButton = Me.btnStorno

        Me.lkFName = New ArrayList
        Dim struct As New sNameItem
        With struct
            .lbl = Me.lblFirstName
            .txt = Me.txtFirstName
            .Abtn = Me.btnNextFirstName
            .Rbtn = Nothing

        End With

        Me.lkFName.Add(struct)

        ' The same structure value is reused; Add stored a boxed copy, so the first-name entry is
        ' unaffected.
        Me.lkSName = New ArrayList
        With struct
            .lbl = Me.lblSurname
            .txt = Me.txtSurname
            .Abtn = Me.btnNextSurname
            .Rbtn = Nothing

        End With

        Me.lkSName.Add(struct)

        Me.Hspace = Me.txtSurname.Top - (Me.txtFirstName.Top + Me.txtFirstName.Height)
        Me.Vspace = Me.btnNextFirstName.Left - (Me.txtFirstName.Left + Me.txtFirstName.Width)

        With Me.ToolTipManager
            .IsBalloon = True

            .SetToolTip(Me.btnNextFirstName, "Přidá další část jména")
            .SetToolTip(Me.btnNextSurname, "Přidá další část příjmení")
            .SetToolTip(Me.checkBDIsNotKnow, "Označení stavu, kdy nelze zapsat datum narození pro jeho neznalost")
            .SetToolTip(Me.btnSave, "Uloží data nové osoby do systému")
            .SetToolTip(btnStorno, "Ukončí zadávání data bez uložení")
        End With

        Me.LoadComboData()

        ' Starts with the date unknown; the picker holds MaxDate until the box is unchecked, when
        ' the CheckStateChanged handler clamps it to Now.
        Me.checkBDIsNotKnow.Checked = True
        Me.dtppersonBirthDate.Value = Me.dtppersonBirthDate.MaxDate
        Me.dtppersonBirthDate.Enabled = False


    End Sub

    Private Sub btnNextFirstName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btnNextFirstName.Click
        Me.AddControlForNextPartOfName(ePartOfName.Fname)
    End Sub

    Private Sub btnNextSurname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                                                                                btnNextSurname.Click
        Me.AddControlForNextPartOfName(ePartOfName.Sname)
    End Sub

    ''' <summary>
    ''' Returns True only when a person was created; lkNewPerson is cleared first so an earlier
    ''' result cannot leak into a failed save.
    ''' </summary>
    Private Function SaveNewPersonData() As Boolean
        Dim lkSaved As Boolean = False
        Dim lkErrMsg As String = ""
        Dim lkItemSender As Windows.Forms.Control = Nothing
        Me.lkNewPerson = Nothing

        If Not Me.ValidateLocalData() Then
            ' Validation has already shown the error icon; the message also goes to the status
            ' label and, if enabled, a message box.
            Me.lblInfo.Text = Me.UcErrIcon1.LastErrorMessage
            If Me.lkShowValidateMsgErr Then
                MsgBox(Me.UcErrIcon1.LastErrorMessage, MsgBoxStyle.Critical, "Chyba validace")
            End If
        Else
            Me.lblInfo.Text = "Validace v pořádku."

            If Not Me.checkBDIsNotKnow.Checked Then
                Me.lkNewPerson = DirectCast(VISitorApp.MyGenerator.CreateNewPerson(Me.txtFirstName.Text, Me.txtSurname.Text, Me.dtppersonBirthDate.Value, CType(DirectCast(Me.cboxPersonSex.SelectedItem, clsSex).SexId, clsSex.eSexTypes)), clsPerson)
            Else
                ' With the date marked unknown, a fixed date literal is passed instead of the
                ' picker value.
                Me.lkNewPerson = DirectCast(VISitorApp.MyGenerator.CreateNewPerson(Me.txtFirstName.Text, Me.txtSurname.Text, #12/31/9999#, CType(DirectCast(Me.cboxPersonSex.SelectedItem, clsSex).SexId, clsSex.eSexTypes)), clsPerson)
            End If

            If Me.lkFName.Count > 1 Then

                ' Extra rows are appended in screen order; their text is not validated, so an
                ' empty box is passed as is.
                For i As Integer = 1 To Me.lkFName.Count - 1
                    Dim ctr As sNameItem = DirectCast(Me.lkFName(i), sNameItem)
                    Me.lkNewPerson.Jmeno.AddPartOfName(ctr.txt.Text, clsPersonName.eNamesTypes.ntDalsiJmeno, True)
                Next i
            End If

            If Me.lkSName.Count > 1 Then

                For i As Integer = 1 To Me.lkSName.Count - 1
                    Dim ctr As sNameItem = DirectCast(Me.lkSName(i), sNameItem)
                    Me.lkNewPerson.Jmeno.AddPartOfName(ctr.txt.Text, clsPersonName.eNamesTypes.ntDalsiPrijmeni, True)
                Next i
            End If

        End If

        Return Not Me.lkNewPerson Is Nothing
    End Function

    Public ReadOnly Property CreatedPerson() As clsPerson
        Get
            Return Me.lkNewPerson
        End Get
    End Property

    ''' <summary>
    ''' Fills the sex combo with one clsSex per row, built from IDsex alone, in IDsex order, and
    ''' selects the first.
    ''' </summary>
    Private Sub LoadComboData()
        Dim lkrec As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT iTypeOfSex.IDsex, iTypeOfSex.SexType FROM iTypeOfSex ORDER BY iTypeOfSex.IDsex;")

        With Me.cboxPersonSex
            .Items.Clear()
            .DisplayMember = "sexname"

            ' With no rows the combo stays empty and nothing is selected.
            If lkrec.RecordCount > 0 Then

                For i As Integer = 1 To lkrec.RecordCount

                    .Items.Add(New clsSex(Convert.ToInt32(lkrec.Fields("IDsex").Value)))
                    lkrec.MoveNext()
                Next i

                .SelectedItem = .Items(0)
            End If

        End With

        ' The recordset is closed whether or not it had rows.
        lkrec.Close()
    End Sub

    Private Sub checkBDIsNotKnow_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBDIsNotKnow.CheckStateChanged
        Me.dtppersonBirthDate.Enabled = Not Me.checkBDIsNotKnow.Checked
        ' Unchecking enables the picker and pulls a future value, such as the MaxDate set in Load,
        ' back to Now.
        If Not Me.checkBDIsNotKnow.Checked AndAlso Me.dtppersonBirthDate.Value.CompareTo(Now) > 0 Then
            Me.dtppersonBirthDate.Value = Now
        End If

    End Sub

    ''' <summary>
    ''' Checks the main first name, main surname and, when known, the birth date in that order; only
    ''' the first failure is shown.
    ''' </summary>
    Private Function ValidateLocalData() As Boolean
        Dim lkValid As Boolean = False

        If Me.txtFirstName.Text.Length = 0 Then
            Me.UcErrIcon1.ShowErrIcon(cTimeToShowValidateError, "Není zapsáno hlavní jméno osoby", Me.txtFirstName)

        ElseIf Me.txtSurname.Text.Length = 0 Then
            Me.UcErrIcon1.ShowErrIcon(cTimeToShowValidateError, "Není zapsáno hlavní příjmení osoby", Me.txtSurname)

        ElseIf Me.checkBDIsNotKnow.Checked = False AndAlso Me.dtppersonBirthDate.Value.CompareTo(Now) > 0 Then
            Me.UcErrIcon1.ShowErrIcon(cTimeToShowValidateError, "Vložené datum narození není zcela určitě správné", Me.dtppersonBirthDate)
        Else
            lkValid = True
        End If

        Return lkValid
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If SaveNewPersonData() Then
            ' Ends the dialog; the form object stays, so CreatedPerson can still be read.
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab stop; this handles only the two designer boxes, not added
    ''' rows.
    ''' </summary>
    Private Sub txtFirstName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtSurname.KeyUp, txtFirstName.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Any edit resets the status label that SaveNewPersonData fills.
    ''' </summary>
    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtSurname.TextChanged, txtFirstName.TextChanged, cboxPersonSex.SelectedValueChanged, _
        dtppersonBirthDate.ValueChanged, checkBDIsNotKnow.CheckedChanged

        Me.lblInfo.Text = "Zadávaní údajů..."
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal dialog, leaving CreatedPerson as Nothing unless an
    ''' earlier save succeeded.
    ''' </summary>
    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' When False, a validation failure is reported only through the error icon and lblInfo, with
    ''' no message box.
    ''' </summary>
    Property ShowValidationErrorMessage() As Boolean
        Get
            Return Me.lkShowValidateMsgErr
        End Get
        Set(ByVal value As Boolean)
            Me.lkShowValidateMsgErr = value
        End Set
    End Property

End Class
