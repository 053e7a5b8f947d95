''' <summary>
''' Login dialog that loads, on opening, every user whose validity record is marked main and is
''' either permanent or covers the current date, and preselects the one whose WUN matches the
''' Windows user name. Choosing a user from the combo reconfigures the password box and button for
''' that user. A login attempt, from the button or Enter in the password box, goes through
''' RunLogging, which checks the password unless auto-login applies. It closes with OK, which sets
''' LoggedUser, or with Cancel, and ends the application after too many failed passwords.
''' </summary>
Public Class frmLogging


    Private lkFormControler As New clsFormControler(Me)
    Private Sub LoadInitialData()
        '' pouze pro pripad, ze jsou nejake potrebne udaje dole pod formularem
        Dim WUN As String = VISitorApp.WinUserName
        lblOSWinUser.Text = WUN

        ' The same date literal is inserted twice so that ValidityFrom and ValidityTill bracket
        ' the current date.
        Dim sqlDT As String = VISitorApp.MyDtb.GetSQlDateFormat()
        '' id uzivatel, ktere maji overeni platnosti
        Dim sqlQ1 As String = "SELECT app_tblUsers.idUser FROM app_tblUsers INNER JOIN tblValidity ON app_tblUsers.Platnost = tblValidity.idValidity WHERE (((tblValidity.MainValidity)=True) AND ((tblValidity.ForEver)=True)) OR (((tblValidity.MainValidity)=True) AND ((tblValidity.ValidityFrom)<=" & sqlDT & ") AND ((tblValidity.ValidityTill)>=" & sqlDT & "));"

        Dim rs As ADODB.Recordset = VISitorApp.MyDtb.GetRecForRead(sqlQ1)
        With rs
            Dim usr As clsAppUser
            ' With no rows the combo keeps its existing items, and lkUser is left as it was,
            ' normally Nothing.
            If .RecordCount > 0 Then
                cboxUsers.Items.Clear()
                For i As Integer = 1 To .RecordCount
                    usr = New clsAppUser(Convert.ToInt32(.Fields("idUser").Value))
                    cboxUsers.Items.Add(usr)
                    .MoveNext()
                    ' Comparing after MoveNext is harmless because usr was already built from the
                    ' current row; if several users share the WUN, the last one wins.
                    If usr.WUN = WUN Then
                        lkUser = usr
                    End If
                Next
            End If
            .Close()
        End With
        ' Each item is shown through its ToString.
        cboxUsers.ValueMember = "ToString"
        cboxUsers.DisplayMember = "ToString"
        ' Passing FirstSet selects the user in the combo, which raises SelectedIndexChanged and
        ' runs SetFormForuser once more for the same user.
        SetFormForuser(lkUser, True)
    End Sub

    Private Sub SetFormForuser(ByVal usr As clsAppUser, Optional ByVal FirstSet As Boolean = False)
        If usr Is Nothing Then
            lblInfo.Text = "Žádný uživatel nebyl identifikován." & vbCrLf & "Vyberte své jméno ze seznamu uživatelů."
            btnLogginIn.Enabled = False
            cboxUsers.Select()
        Else
            If usr.PersonOfuser.PersonSex.IsWoman Then
                lblInfo.Text = "Byla identifikována uživatelka " & usr.AboutUser
            Else
                lblInfo.Text = "Byl identifikován uživatel " & usr.AboutUser
            End If

            ' At both call sites shown, usr is lkUser, so this tests the same user as the branches
            ' above.
            If lkUser.AutoLoggin Then
                ' The global flag overrides a user's auto-login permission, so the password is
                ' still required.
                If VISitorApp.AllUsersMustUsePassword Then
                    txtPassword.PasswordChar = clkPassChar
                    txtPassword.Text = ""
                    txtPassword.Select()
                    btnLogginIn.Enabled = False

                    lblInfo.Text &= vbCrLf & "Systém požaduje autentizaci zadáním hesla, ačkoliv máte povoleno automatické přihlašování."

                Else
                    txtPassword.Text = "[heslo není požadováno]"
                    txtPassword.PasswordChar = ""
                    txtPassword.Enabled = False
                    btnLogginIn.Enabled = True

                    lblInfo.Text &= vbCrLf & "Zadání hesla není požadováno."
                End If
            Else
                txtPassword.PasswordChar = clkPassChar
                txtPassword.Enabled = True
                txtPassword.Text = ""
                txtPassword.Select()
                btnLogginIn.Enabled = False

                lblInfo.Text &= vbCrLf & "Pro přihlášení je nutné zadat heslo."
            End If
            ' Only the initial call selects the user in the combo, so a selection made by the user
            ' does not select itself again.
            If FirstSet Then
                cboxUsers.SelectedItem = usr
            End If
        End If
    End Sub

    Private Sub frmLogging_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLogging_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.CancelButton = btnCancel

        Me.AcceptButton = btnLogginIn
        Call LoadInitialData()
    End Sub


    ''' <summary>
    ''' vraci prihlaseneho uzivatele
    ''' </summary>
    Public ReadOnly Property LoggedUser() As clsAppUser
        Get
            ' Stays Nothing until RunLogging accepts a user.
            Return lkSelectedUsr
        End Get
    End Property

    Private clkPassChar As String = "*"

    Private lkUser As clsAppUser
    Private lkSelectedUsr As clsAppUser
    Private Sub cboxUsers_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxUsers.SelectedIndexChanged
        lkUser = CType(cboxUsers.SelectedItem, clsAppUser)
        SetFormForuser(lkUser)
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnLogginIn_Click(sender As System.Object, e As System.EventArgs) Handles btnLogginIn.Click
        Call RunLogging()
    End Sub

    Private Sub RunLogging()
        ' Static keeps the failure count across attempts, so Yes to retry does not reset it.
        Static tryCount% = 0

        If lkUser Is Nothing Then
            Exit Sub
        End If

        ' Set in advance and cleared below on a wrong password, so LoggedUser is only non-Nothing
        ' after acceptance.
        lkSelectedUsr = lkUser

        ' Mirrors SetFormForuser, so a password is checked exactly when the password box was left
        ' enabled for entry.
        If Not lkUser.AutoLoggin OrElse VISitorApp.AllUsersMustUsePassword Then

            If Not lkUser.IsValidPassword(txtPassword.Text) Then
                tryCount += 1
                lkSelectedUsr = Nothing

                ' With MaxPassFailAttemp = 3, the third wrong password reaches this branch and End
                ' stops the whole process.
                If tryCount >= VISitorApp.MaxPassFailAttemp Then

                    MsgBox("Překročen počet povolených pokusů chybného zadání uživatelského hesla.", MsgBoxStyle.Critical, "Chyba přihlášení")
                    End

                Else
                    ' Yes leaves the dialog open for another try, while No closes it with Cancel.
                    If MsgBox("Neplatné uživatelké heslo!" & vbCrLf & "Opakovat zadání?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, CStr(tryCount) & " chyba přihlášení") = MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            RunLogging()
        End If
    End Sub

    Private Sub txtPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPassword.TextChanged
        ' Any edit, even clearing the box, re-enables the button, and a wrong or empty password is
        ' then rejected by RunLogging.
        btnLogginIn.Enabled = True
    End Sub
End Class
