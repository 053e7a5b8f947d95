''' <summary>
''' Dialog that collects a street, house number, postal code and town, validates them, and on save
''' builds a clsAdresa exposed through NovaAdresa with DialogResult OK. NovaAdresa stays Nothing
''' unless a save succeeds, so callers should read it only after an OK result. While the suggestion
''' checkbox is ticked, typing letters into the town box looks up matching towns, fills the postal
''' code and completes the town name.
''' </summary>
Public Class frmNewAdress
    Private lkFormControler As New clsFormControler(Me)
    Private lkAdresa As clsAdresa
    Private Sub frmNewAdress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnSave
        Me.CancelButton = btnCancel
        ' Suggestions start switched on each time the form loads.
        Me.checkUseNaseptavac.Checked = True
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing the error icon on
    ''' that box and returning False; the postal code must be exactly five characters, so "1100"
    ''' fails, though its content is not checked for digits.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = False
        If txtHouseNbr.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon("Je nutné zadat číslo domu.", txtHouseNbr, cTimeToShowErrIcon)
            Exit Function
        End If
        If txtPSC.Text.Length <> 5 Then
            UcErrIcon1.ShowErrIcon("Poštovní směrovací číslo je povinný údaj", txtPSC, cTimeToShowErrIcon)
            Exit Function
        End If
        If txtStreet.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon("Schází název ulice", txtStreet, cTimeToShowErrIcon)
            Exit Function
        End If
        If txtTown.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon("Zadejte název města", txtTown, cTimeToShowErrIcon)
            Exit Function
        End If
        ValidateData = True
    End Function

    Private Sub txtStreet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStreet.KeyDown
        Dim LkTB As TextBox = DirectCast(sender, TextBox)
        Select Case e.KeyCode
            Case Keys.Back, Keys.Delete
                Exit Sub
            Case Keys.Return
                ' With forward set to False, Enter moves focus to the previous tab stop, wrapping
                ' around at the start.
                LkTB.SelectNextControl(Me.ActiveControl, False, True, True, True)
        End Select
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' If validation fails, the dialog stays open and no address is built.
        If Not ValidateData() Then Exit Sub

        lkAdresa = New clsAdresa(txtStreet.Text, txtTown.Text, txtPSC.Text, txtHouseNbr.Text, 1)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public ReadOnly Property NovaAdresa() As clsAdresa
        Get
            Return lkAdresa
        End Get
    End Property

    Private Sub txtTown_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTown.KeyPress
        If Not Me.checkUseNaseptavac.Checked Then Exit Sub
        Dim LkTB As TextBox = DirectCast(sender, TextBox)
        ' Searches only when the box already holds at least three characters and a letter is
        ' typed; for example, typing "h" after "Pra" searches for "Prah".
        If LkTB.Text.Length > 2 And Char.IsLetter(e.KeyChar) Then
            ' KeyPress fires before the character reaches Text, so it replaces the selection here
            ' to search on what the box will hold.
            Dim lkTxtSearch As String = TextAfterKey(LkTB, e.KeyChar)
            ' Single quotes are doubled so the search text stays inside the SQL literal.
            Dim lkTable As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblTowns.idTown, adres_tblTowns.TownName, adres_tblTowns.PSC " & _
                "FROM adres_tblTowns " & _
                "WHERE (((adres_tblTowns.TownName) Like '" & Replace(lkTxtSearch, "'", "''") & VISitorApp.MyDtb.zzAllChars & "'));")
            ' Uses the first returned town and selects the untyped rest of its name so the next
            ' keystroke replaces it ("Prah" in "Praha" selects "a"); the key is cancelled because
            ' the text already contains it.
            If lkTable.RecordCount > 0 Then
                txtPSC.Text = lkTable.Fields("PSC").Value
                With LkTB
                    .Text = lkTable.Fields("TownName").Value & ""
                    .SelectionStart = lkTxtSearch.Length
                    .SelectionLength = .Text.Length - lkTxtSearch.Length
                    e.KeyChar = vbNullChar
                End With
            End If
            lkTable.Close()
        End If
    End Sub
End Class
