''' <summary>
''' A Windows form that collects a person, a user role, a sign-in mode and a Windows account name,
''' checks them, and then creates and saves a new application user. The person comes from the
''' person-selector control's ChangePerson event and is kept in lkPerson, and the role combo is
''' filled on load. Saving first runs ValidaceDat, which stops at the first failed check and shows
''' an error icon beside the control at fault. On success the generator builds the user, its sign-in
''' settings are applied, the password is stored, and the form closes with DialogResult OK.
''' </summary>
Public Class frmCreateNewUser

#Region "deklrace"
    Private lkFormControler As New clsFormControler(Me)
    ''' <summary>
    ''' Duration passed to every ShowErrIcon call; the error icon control decides its unit.
    ''' </summary>
    Const cTimeToShowErrIcon As Integer = 5

    Private lkPerson As clsPerson
    Private lkNewUser As clsAppUser

#End Region

#Region "události formuláře"

    Private Sub frmCreateNewUser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Esc triggers btnCancel, which closes the form without setting DialogResult.
        CancelButton = btnCancel
        LoadDataToComboboxes()

        gboxLogging.Text = "Přihlašování uživatele do systému " & VISitorApp.AppName
        txtWUN.Text = VISitorApp.WinUserName
        ' The current OS user name is appended to the caption set in the designer, which stays as
        ' its prefix.
        rbtnCurrentWUN.Text &= " " & My.User.Name

        lblInfo.Text = "Připraven. Vyberte prosím osobu uživatele."
    End Sub

    Private Sub LoadDataToComboboxes()
        With VISitorApp.ComboBoxFiller
            .FillComboWithUsersTypes(cboxUserTypes, 0)
        End With
    End Sub

    Private Sub rbtnPassMustBe_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnPassMustBe.CheckedChanged
        ' Both password boxes are editable only while a password is required; choosing the other
        ' option disables them but keeps their text.
        mtxtHeslo.Enabled = rbtnPassMustBe.Checked
        mtxtHeslo2.Enabled = rbtnPassMustBe.Checked
    End Sub

#End Region

 

#Region "zavírací procedury"
    Private Sub CloseMe()
        Me.Close()
    End Sub
#End Region

#Region "ovladače"
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        CloseMe()
    End Sub
#End Region

    Private Sub cboxUserTypes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxUserTypes.SelectedIndexChanged
        If cboxUserTypes.SelectedItem IsNot Nothing Then
            ' Each combo item is treated as a clsUserRole; with no selection the label keeps its
            ' previous text.
            lblUserRoleInfo.Text = CType(cboxUserTypes.SelectedItem, clsUserRole).UserRoleDescription
        End If
    End Sub

    Private Sub rbtnAnotherUN_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnAnotherUN.CheckedChanged
        txtWUN.Enabled = rbtnAnotherUN.Checked
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order: person, birth date, role, then password and Windows name.
    ''' AndAlso means ValidateWUN runs only after ValidatePassWord passes, so at most one error icon
    ''' is raised per save.
    ''' </summary>
    Private Function ValidaceDat() As Boolean
        Dim lkOk As Boolean = False

        If lkPerson Is Nothing Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Není nastaven žádný uživatel.",
                                   UcSelectPerson1.LabelForPersonFirstName)
        ElseIf lkPerson.BirthDateIsNotKnow Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Osoba nemá definováné datum narození",
                                   UcSelectPerson1.LabelForBirthDate)
        ElseIf CType(cboxUserTypes.SelectedItem, clsUserRole).IsUnSpecific Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Není spefikováno uživateslké oprávnění",
                                   lblUserRoleInfo)

        Else
            lkOk = ValidatePassWord() AndAlso ValidateWUN()
        End If

        Return lkOk
    End Function

    Private Function ValidateWUN() As Boolean
        Dim lkOk As Boolean = False

        ' Fails when neither Windows-name option is chosen.
        If Not (rbtnCurrentWUN.Checked Or rbtnAnotherUN.Checked) Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Je nutné definovat jméno uživatele v OS Windows.",
                                   rbtnCurrentWUN)
        ElseIf rbtnCurrentWUN.Checked Then
            lkOk = True
        ElseIf txtWUN.Text.Length = 0 Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Je nutné zadat hodnotu jméno uživatele v OS Windows.",
                                   txtWUN)
        Else
            lkOk = True
        End If

        Return lkOk
    End Function


    Private Function ValidatePassWord() As Boolean
        Dim lkOk As Boolean = False

        If Not (rbtnPassCanNotBe.Checked Or rbtnPassMustBe.Checked) Then
            UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Je nutné zvolit způsob přihlašování uživatele.",
                                   rbtnPassCanNotBe)

        ElseIf rbtnPassMustBe.Checked Then
            If mtxtHeslo.Text.Length = 0 Then
                UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Není zadané heslo uživatele.", mtxtHeslo)
            ElseIf mtxtHeslo.Text <> mtxtHeslo2.Text Then
                UcErrIcon1.ShowErrIcon(cTimeToShowErrIcon, "Chybná kontrola zadaného hesla.", mtxtHeslo2)
            Else
                lkOk = True
            End If
        Else
            ' In no-password mode the result is True whatever the boxes contain.
            lkOk = True
        End If

        Return lkOk
    End Function

    Private Sub btnSaveNewUser_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveNewUser.Click
        If ValidaceDat() Then
            lkNewUser = VISitorApp.MyGenerator.CreateNewUser(lkPerson,
                                                            CType(cboxUserTypes.SelectedItem, clsUserRole),
                                                            New clsValidity(True, True, #12/31/9999#))
            With lkNewUser
                lblInfo.Text = "Probíhá ukládání data uživatele " & .AboutUser & " ..."
                ' AutoLoggin and WUN are set while auto-saving is paused, and it is resumed before
                ' the password is saved.
                .PauseAutoSaving = True

                ' Automatic sign-in is on exactly when the no-password option is chosen.
                .AutoLoggin = rbtnPassCanNotBe.Checked
                .WUN = If(rbtnCurrentWUN.Checked, VISitorApp.WinUserName, txtWUN.Text)
                .PauseAutoSaving = False
                ' The password box text is passed in both modes, so in no-password mode it may be
                ' empty or leftover text.
                .SaveUserPassword(mtxtHeslo.Text)
                MsgBox("Byl vytvořen nový uživatel " & .AboutUser, MsgBoxStyle.Information, "Nový uživatel")
                Me.DialogResult = Windows.Forms.DialogResult.OK
                CloseMe()
            End With

        End If
    End Sub

    Private Sub UcSelectPerson1_ChangePerson(prs As clsPerson) Handles UcSelectPerson1.ChangePerson
        ' The prs argument is not used; the person is read from the control's SelectedPerson
        ' instead.
        lkPerson = UcSelectPerson1.SelectedPerson
    End Sub
End Class
