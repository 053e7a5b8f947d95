Public Class frmCreateAdress
  Inherits System.Windows.Forms.Form
  Private lkFormControler As New clsFormControler(Me)
  Private Const cTimeToShowErr As Integer = 5

  Private lkPerson As clsPerson      'Osoba pro kterou se prida adresa
  Private lkNewAdress As clsAdressOfPerson

  Private Sub frmCreateAddNewPersonAdress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    With UcSelectPerson1
      .GroupBoxTitle = "Osoba"
      ' Keeps a person set through CurrentPerson before the form was shown.
      If lkPerson IsNot Nothing Then
        .SelectedPerson = lkPerson
      End If
      'neumozni se vybrat nebo zalezy person  z melniho formulare
      .CanAddNewPerson = False
      .CanEditPerson = False
    End With

    'Naplneni comboboxu a inicializace
    VISitorApp.ComboBoxFiller.FillComboWithTypeOfAdress(cboxTypAdresy, -1)

    'Nastaveni buttonu that closes the form
    Me.AcceptButton = btnSave
    Me.CancelButton = btnCancel

    checkUseNaseptavac.Checked = True
  End Sub

  'Nastavi osobu pro kterou se prida adresa
  Public Property CurrentPerson As clsPerson
    Get
      CurrentPerson = lkPerson
    End Get
    Set(value As clsPerson)
      lkPerson = value
      UcSelectPerson1.SelectedPerson = value
    End Set
  End Property

  'Validace dat pred ulozenim nove adresy
  Private Function ValidateData() As Boolean
    ' Checks run in order and only the first failure is shown.
    ValidateData = False
    If lkPerson Is Nothing Then
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Není nastavena osoba.", Me.UcSelectPerson1.LabelForPersonFirstName)
    ElseIf cboxTypAdresy.SelectedItem Is Nothing Then
      cboxTypAdresy.DroppedDown = True
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Není zvolen typ nové adresy", cboxTypAdresy)

    ElseIf txtHouseNbr.Text.Length = 0 Then
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Je nutné zadat číslo domu.", txtHouseNbr)

      'Kontrola PSC
    ElseIf txtPSC.Text.Length <> 5 Then
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Poštovní směrovací číslo je povinný údaj", txtPSC)
      'Kontrola zadani ulice
    ElseIf txtStreet.Text.Length = 0 Then
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Schází název ulice", txtStreet)
    ElseIf txtTown.Text.Length = 0 Then
      UcErrIcon1.ShowErrIcon(cTimeToShowErr, "Zadejte název města", txtTown)
    Else
      ValidateData = True
    End If

  End Function

  Private Sub txtStreet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtStreet.KeyDown, txtTown.KeyDown, txtPSC.KeyDown, txtHouseNbr.KeyDown
    Dim lkTextBox As TextBox = sender

    Select Case e.KeyCode
      Case Keys.Back, Keys.Delete
        Exit Sub
      Case Keys.Enter
        'provedu jako kdyby stiknul tabulator
        Me.SelectNextControl(lkTextBox, True, True, True, True)
    End Select
  End Sub

  Private Sub CloseMe()
    Me.Close()
  End Sub


  'Uzivatel nechce zadat novou adresu
  Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
    ' NewPersonAdress stays Nothing after cancelling.
    lkNewAdress = Nothing
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    CloseMe()
  End Sub

  'Chce ulozit adresu
  Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
    If ValidateData() Then
      'zapsat adresu

      Dim lkAdress As clsAdresa = New clsAdresa(txtStreet.Text, txtTown.Text, txtPSC.Text, txtHouseNbr.Text, 1)
      lkNewAdress = lkPerson.AddNewAdress(lkAdress, cboxTypAdresy.SelectedItem)

      Me.DialogResult = Windows.Forms.DialogResult.OK
      CloseMe()
    End If
  End Sub

  Private Sub txtTown_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTown.KeyPress
    If checkUseNaseptavac.Checked = False Then Exit Sub

    'dopisujeme nazev obec
    Dim lkTextBox As TextBox = sender
    'otestuju  obec
    If lkTextBox.Text.Length > 2 And
      (Char.IsLetter(e.KeyChar)) Then

      ' KeyPress fires before the key reaches Text, so the key replaces the selection to look up
      ' the text as it will be. The Length > 2 test sees the old text, so lookup starts from the fourth
      ' letter.
      Dim lkText As String = TextAfterKey(lkTextBox, e.KeyChar)
      ' Doubling quotes keeps a typed apostrophe inside the SQL string literal.
      Dim lkRs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead("SELECT adres_tblTowns.idTown, adres_tblTowns.TownName, adres_tblTowns.PSC " & _
      "FROM adres_tblTowns WHERE (((adres_tblTowns.TownName) Like '" & lkText.Replace("'", "''") & VISitorApp.MyDtb.zzAllChars & "'));")


      ' Only the first matching row is used, and it overwrites any postal code already typed.
      If lkRs.RecordCount > 0 Then
        txtPSC.Text = lkRs.Fields("PSC").Value

        With lkTextBox
          .Text = lkRs.Fields("TownName").Value & ""
          .SelectionStart = lkText.Length
          .SelectionLength = .Text.Length - lkText.Length
          ' The typed letter is already in the suggested name, so the key is swallowed. The
          ' unmatched rest stays selected and the next key overwrites it, e.g. typed "Prah",
          ' suggestion "Praha": start 4, length 1.
          e.KeyChar = vbNullChar
        End With
      End If
      lkRs.Close()
    End If
  End Sub

  'Bude vystupni informaci o vytvorene adrese
  Public ReadOnly Property NewPersonAdress() As clsAdressOfPerson
    Get
      NewPersonAdress = lkNewAdress
    End Get
  End Property

  Private Sub UcSelectPerson1_ChangePerson(prs As clsPerson) Handles UcSelectPerson1.ChangePerson
    ' Keeps lkPerson in step with the person chosen in the control.
    lkPerson = UcSelectPerson1.SelectedPerson
  End Sub


  Private Sub txtPSC_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPSC.TextChanged

  End Sub
End Class
