''' <summary>
''' A password-change dialog: a ShowDialog overload or SetAppUser loads a user and resets the edit
''' checkbox, and ticking that checkbox enables the password group. The close button checks the old
''' password, the new password's minimum length and its confirmation, then saves it. The form closes
''' only after a successful save or when editing is off. Validation errors appear through the
''' error-icon control beside the offending text box.
''' </summary>
Public Class frmUserPassword

    Private Sub checEnabledPasswordEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checEnabledPasswordEdit.CheckedChanged
        gboxUserPassword.Enabled = checEnabledPasswordEdit.Checked

        ' When unchecked, the checkbox turns bold red while the password fields are disabled.
        If checEnabledPasswordEdit.Checked Then
            checEnabledPasswordEdit.Font = New Font(checEnabledPasswordEdit.Font, FontStyle.Regular)
            checEnabledPasswordEdit.ForeColor = Control.DefaultForeColor
        Else
            checEnabledPasswordEdit.Font = New Font(checEnabledPasswordEdit.Font, FontStyle.Bold)
            checEnabledPasswordEdit.ForeColor = Color.Red
        End If
    End Sub

    Private lkFormControler As New clsFormControler(Me)

    Private Sub LoadUserData(ByVal usr As clsAppUser)
        ' Every load starts with editing off, so the fields stay locked until the user opts in;
        ' the text boxes are not cleared here.
        checEnabledPasswordEdit.Checked = False

        With usr
            gboxUserPassword.Text = "Heslo uživatele " & usr.AboutUser

        End With

        ' btnClose_Click validates against and saves to this stored user, and AppUser returns it.
        lkUser = usr

    End Sub

    Private lkUser As clsAppUser

    Public Overloads Sub ShowDialog(ByVal appuser As clsAppUser, ByVal owner As System.Windows.Forms.IWin32Window)
        LoadUserData(appuser)
        MyBase.ShowDialog(owner)
    End Sub
   
    Public Overloads Sub ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window)
        ' Without an explicit user, the application's current user is edited.
        LoadUserData(VISitorApp.CurrentAppUser)
        MyBase.ShowDialog(owner)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'tady změna uživatelského hesla
        Dim lCanClose As Boolean = False
        ' The checks run in order, and the first failure shows its icon and keeps the form open.
        ' With a minimum of 6, for example, "abc" gets the length message, while "" gets the
        ' zero-length one.
        If checEnabledPasswordEdit.Checked Then
            If txtOldPassWord.Text.Length = 0 Then
                UcErrIcon1.ShowErrIcon("Je nutno zadat původní uživatelské heslo.", txtOldPassWord, cTimeToShowErrIcon)

            ElseIf Not lkUser.IsValidPassword(txtOldPassWord.Text) Then
                UcErrIcon1.ShowErrIcon("Staré heslo je neplatné.", txtOldPassWord, cTimeToShowErrIcon)


            ElseIf txtNewPassWord1.Text.Length < VISitorApp.MinimalUserPassWordLenght Then
                If txtNewPassWord1.Text.Length = 0 Then
                    UcErrIcon1.ShowErrIcon("Není povoleno heslo nulové délky", txtNewPassWord1, cTimeToShowErrIcon)

                Else
                    UcErrIcon1.ShowErrIcon("Uživatelské heslo musí mít délku alespoň " & VISitorApp.MinimalUserPassWordLenght & " znaků.", txtNewPassWord1, cTimeToShowErrIcon)
                End If

            ElseIf Not (txtNewPassWord1.Text = txtNewPassWord2.Text) Then
                UcErrIcon1.ShowErrIcon("Chybná kontrola nového hesla", txtNewPassWord2, cTimeToShowErrIcon)

            Else
                lkUser.SaveUserPassword(txtNewPassWord1.Text)
                MsgBox("Heslo bylo úspěšně změněno!", MsgBoxStyle.OkOnly, "Změna hesla")
                lCanClose = True
            End If
        Else
            lCanClose = True
        End If

        ' Failed validation leaves the form open for correction.
        If lCanClose Then Close()
    End Sub

    Public ReadOnly Property AppUser() As VISitor.clsAppUser
        Get
            Return lkUser
        End Get
    End Property

    ''' <summary>
    ''' Loads a user without showing the form.
    ''' </summary>
    Public Sub SetAppUser(ByVal appuser As VISitor.clsAppUser)
        LoadUserData(appuser)
    End Sub
    
End Class
