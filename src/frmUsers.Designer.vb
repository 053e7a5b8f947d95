<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lviewUsers = New System.Windows.Forms.ListView()
        Me.gboxUserType = New System.Windows.Forms.GroupBox()
        Me.lblUserTypeInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboxUserType = New System.Windows.Forms.ComboBox()
        Me.gboxUserspassword = New System.Windows.Forms.GroupBox()
        Me.btnPasteCurrentWUN = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAppUserWUN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnChangeUserPassWord = New System.Windows.Forms.Button()
        Me.txtNewPassword2 = New System.Windows.Forms.TextBox()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.checkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.btnRemoveUserPassWord = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnNewUser = New System.Windows.Forms.Button()
        Me.ImageListUsers = New System.Windows.Forms.ImageList(Me.components)
        Me.gboxValidity = New System.Windows.Forms.GroupBox()
        Me.rbtnTimeValidity = New System.Windows.Forms.RadioButton()
        Me.rbtnValidityForever = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpValidityTill = New System.Windows.Forms.DateTimePicker()
        Me.dtpValidityFrom = New System.Windows.Forms.DateTimePicker()
        Me.checkMainValidity = New System.Windows.Forms.CheckBox()
        Me.checkShowActiveUsersOnly = New System.Windows.Forms.CheckBox()
        Me.btnKillUser = New System.Windows.Forms.Button()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.UcFotka1 = New VISitor.ucFotka()
        Me.UcPersonName1 = New VISitor.ucPersonName()
        Me.gboxUserType.SuspendLayout()
        Me.gboxUserspassword.SuspendLayout()
        Me.gboxValidity.SuspendLayout()
        Me.SuspendLayout()
        '
        'lviewUsers
        '
        Me.lviewUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lviewUsers.Location = New System.Drawing.Point(12, 12)
        Me.lviewUsers.Name = "lviewUsers"
        Me.lviewUsers.Size = New System.Drawing.Size(131, 434)
        Me.lviewUsers.TabIndex = 0
        Me.lviewUsers.UseCompatibleStateImageBehavior = False
        '
        'gboxUserType
        '
        Me.gboxUserType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxUserType.Controls.Add(Me.lblUserTypeInfo)
        Me.gboxUserType.Controls.Add(Me.Label1)
        Me.gboxUserType.Controls.Add(Me.cboxUserType)
        Me.gboxUserType.Location = New System.Drawing.Point(284, 105)
        Me.gboxUserType.Name = "gboxUserType"
        Me.gboxUserType.Size = New System.Drawing.Size(370, 77)
        Me.gboxUserType.TabIndex = 2
        Me.gboxUserType.TabStop = False
        Me.gboxUserType.Text = "Oprávnění uživatele"
        '
        'lblUserTypeInfo
        '
        Me.lblUserTypeInfo.AutoSize = True
        Me.lblUserTypeInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserTypeInfo.Location = New System.Drawing.Point(6, 52)
        Me.lblUserTypeInfo.Name = "lblUserTypeInfo"
        Me.lblUserTypeInfo.Size = New System.Drawing.Size(131, 13)
        Me.lblUserTypeInfo.TabIndex = 2
        Me.lblUserTypeInfo.Text = "Informace o typu uživatele"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Typ oprávnění uživatele:"
        '
        'cboxUserType
        '
        Me.cboxUserType.FormattingEnabled = True
        Me.cboxUserType.Location = New System.Drawing.Point(179, 18)
        Me.cboxUserType.Name = "cboxUserType"
        Me.cboxUserType.Size = New System.Drawing.Size(141, 21)
        Me.cboxUserType.TabIndex = 0
        '
        'gboxUserspassword
        '
        Me.gboxUserspassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxUserspassword.Controls.Add(Me.btnPasteCurrentWUN)
        Me.gboxUserspassword.Controls.Add(Me.Label5)
        Me.gboxUserspassword.Controls.Add(Me.txtAppUserWUN)
        Me.gboxUserspassword.Controls.Add(Me.Label4)
        Me.gboxUserspassword.Controls.Add(Me.Label3)
        Me.gboxUserspassword.Controls.Add(Me.btnChangeUserPassWord)
        Me.gboxUserspassword.Controls.Add(Me.txtNewPassword2)
        Me.gboxUserspassword.Controls.Add(Me.txtNewPassword)
        Me.gboxUserspassword.Controls.Add(Me.checkAutoLogin)
        Me.gboxUserspassword.Controls.Add(Me.btnRemoveUserPassWord)
        Me.gboxUserspassword.Location = New System.Drawing.Point(149, 286)
        Me.gboxUserspassword.Name = "gboxUserspassword"
        Me.gboxUserspassword.Size = New System.Drawing.Size(505, 183)
        Me.gboxUserspassword.TabIndex = 3
        Me.gboxUserspassword.TabStop = False
        Me.gboxUserspassword.Text = "Autentizace a heslo uživatele"
        '
        'btnPasteCurrentWUN
        '
        Me.btnPasteCurrentWUN.Enabled = False
        Me.btnPasteCurrentWUN.Location = New System.Drawing.Point(373, 40)
        Me.btnPasteCurrentWUN.Name = "btnPasteCurrentWUN"
        Me.btnPasteCurrentWUN.Size = New System.Drawing.Size(126, 23)
        Me.btnPasteCurrentWUN.TabIndex = 12
        Me.btnPasteCurrentWUN.Text = "Vložit "
        Me.btnPasteCurrentWUN.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Uživateské jméno v OS Windows:"
        '
        'txtAppUserWUN
        '
        Me.txtAppUserWUN.Location = New System.Drawing.Point(179, 43)
        Me.txtAppUserWUN.Name = "txtAppUserWUN"
        Me.txtAppUserWUN.Size = New System.Drawing.Size(181, 20)
        Me.txtAppUserWUN.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Kontrola nového hesla:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(110, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Nové heslo:"
        '
        'btnChangeUserPassWord
        '
        Me.btnChangeUserPassWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeUserPassWord.Enabled = False
        Me.btnChangeUserPassWord.Location = New System.Drawing.Point(392, 154)
        Me.btnChangeUserPassWord.Name = "btnChangeUserPassWord"
        Me.btnChangeUserPassWord.Size = New System.Drawing.Size(107, 23)
        Me.btnChangeUserPassWord.TabIndex = 6
        Me.btnChangeUserPassWord.Text = "Změnit heslo"
        Me.btnChangeUserPassWord.UseVisualStyleBackColor = True
        '
        'txtNewPassword2
        '
        Me.txtNewPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword2.Enabled = False
        Me.txtNewPassword2.Location = New System.Drawing.Point(180, 128)
        Me.txtNewPassword2.Name = "txtNewPassword2"
        Me.txtNewPassword2.Size = New System.Drawing.Size(181, 20)
        Me.txtNewPassword2.TabIndex = 5
        Me.txtNewPassword2.UseSystemPasswordChar = True
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword.Enabled = False
        Me.txtNewPassword.Location = New System.Drawing.Point(179, 102)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Size = New System.Drawing.Size(181, 20)
        Me.txtNewPassword.TabIndex = 4
        Me.txtNewPassword.UseSystemPasswordChar = True
        '
        'checkAutoLogin
        '
        Me.checkAutoLogin.AutoSize = True
        Me.checkAutoLogin.Location = New System.Drawing.Point(9, 19)
        Me.checkAutoLogin.Name = "checkAutoLogin"
        Me.checkAutoLogin.Size = New System.Drawing.Size(250, 17)
        Me.checkAutoLogin.TabIndex = 2
        Me.checkAutoLogin.Text = "Uživatel musí pro vstup do systému zadat heslo"
        Me.checkAutoLogin.UseVisualStyleBackColor = True
        '
        'btnRemoveUserPassWord
        '
        Me.btnRemoveUserPassWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveUserPassWord.Enabled = False
        Me.btnRemoveUserPassWord.Location = New System.Drawing.Point(279, 154)
        Me.btnRemoveUserPassWord.Name = "btnRemoveUserPassWord"
        Me.btnRemoveUserPassWord.Size = New System.Drawing.Size(107, 23)
        Me.btnRemoveUserPassWord.TabIndex = 1
        Me.btnRemoveUserPassWord.Text = "Smazat heslo"
        Me.btnRemoveUserPassWord.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(579, 486)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNewUser
        '
        Me.btnNewUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewUser.Location = New System.Drawing.Point(180, 486)
        Me.btnNewUser.Name = "btnNewUser"
        Me.btnNewUser.Size = New System.Drawing.Size(100, 23)
        Me.btnNewUser.TabIndex = 6
        Me.btnNewUser.Text = "Nový uživatel"
        Me.btnNewUser.UseVisualStyleBackColor = True
        '
        'ImageListUsers
        '
        Me.ImageListUsers.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageListUsers.ImageSize = New System.Drawing.Size(48, 48)
        Me.ImageListUsers.TransparentColor = System.Drawing.Color.Transparent
        '
        'gboxValidity
        '
        Me.gboxValidity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxValidity.Controls.Add(Me.rbtnTimeValidity)
        Me.gboxValidity.Controls.Add(Me.rbtnValidityForever)
        Me.gboxValidity.Controls.Add(Me.Label7)
        Me.gboxValidity.Controls.Add(Me.dtpValidityTill)
        Me.gboxValidity.Controls.Add(Me.dtpValidityFrom)
        Me.gboxValidity.Controls.Add(Me.checkMainValidity)
        Me.gboxValidity.Location = New System.Drawing.Point(149, 188)
        Me.gboxValidity.Name = "gboxValidity"
        Me.gboxValidity.Size = New System.Drawing.Size(505, 92)
        Me.gboxValidity.TabIndex = 7
        Me.gboxValidity.TabStop = False
        Me.gboxValidity.Text = "Platnost profilu uživatele"
        '
        'rbtnTimeValidity
        '
        Me.rbtnTimeValidity.AutoSize = True
        Me.rbtnTimeValidity.Location = New System.Drawing.Point(39, 64)
        Me.rbtnTimeValidity.Name = "rbtnTimeValidity"
        Me.rbtnTimeValidity.Size = New System.Drawing.Size(123, 17)
        Me.rbtnTimeValidity.TabIndex = 7
        Me.rbtnTimeValidity.TabStop = True
        Me.rbtnTimeValidity.Text = "omezená platnost od"
        Me.rbtnTimeValidity.UseVisualStyleBackColor = True
        '
        'rbtnValidityForever
        '
        Me.rbtnValidityForever.AutoSize = True
        Me.rbtnValidityForever.Location = New System.Drawing.Point(39, 41)
        Me.rbtnValidityForever.Name = "rbtnValidityForever"
        Me.rbtnValidityForever.Size = New System.Drawing.Size(78, 17)
        Me.rbtnValidityForever.TabIndex = 6
        Me.rbtnValidityForever.TabStop = True
        Me.rbtnValidityForever.Text = "stále platný"
        Me.rbtnValidityForever.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(305, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "do:"
        '
        'dtpValidityTill
        '
        Me.dtpValidityTill.Location = New System.Drawing.Point(333, 64)
        Me.dtpValidityTill.Name = "dtpValidityTill"
        Me.dtpValidityTill.Size = New System.Drawing.Size(131, 20)
        Me.dtpValidityTill.TabIndex = 3
        '
        'dtpValidityFrom
        '
        Me.dtpValidityFrom.Location = New System.Drawing.Point(168, 64)
        Me.dtpValidityFrom.Name = "dtpValidityFrom"
        Me.dtpValidityFrom.Size = New System.Drawing.Size(131, 20)
        Me.dtpValidityFrom.TabIndex = 2
        '
        'checkMainValidity
        '
        Me.checkMainValidity.AutoSize = True
        Me.checkMainValidity.Location = New System.Drawing.Point(9, 19)
        Me.checkMainValidity.Name = "checkMainValidity"
        Me.checkMainValidity.Size = New System.Drawing.Size(65, 17)
        Me.checkMainValidity.TabIndex = 0
        Me.checkMainValidity.Text = "Je planý"
        Me.checkMainValidity.UseVisualStyleBackColor = True
        '
        'checkShowActiveUsersOnly
        '
        Me.checkShowActiveUsersOnly.AutoSize = True
        Me.checkShowActiveUsersOnly.Checked = True
        Me.checkShowActiveUsersOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkShowActiveUsersOnly.Location = New System.Drawing.Point(12, 452)
        Me.checkShowActiveUsersOnly.Name = "checkShowActiveUsersOnly"
        Me.checkShowActiveUsersOnly.Size = New System.Drawing.Size(131, 17)
        Me.checkShowActiveUsersOnly.TabIndex = 8
        Me.checkShowActiveUsersOnly.Text = "Pouze platní uživatelé"
        Me.checkShowActiveUsersOnly.UseVisualStyleBackColor = True
        '
        'btnKillUser
        '
        Me.btnKillUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKillUser.Enabled = False
        Me.btnKillUser.Location = New System.Drawing.Point(286, 486)
        Me.btnKillUser.Name = "btnKillUser"
        Me.btnKillUser.Size = New System.Drawing.Size(100, 23)
        Me.btnKillUser.TabIndex = 9
        Me.btnKillUser.Text = "Zrušit uživatele"
        Me.btnKillUser.UseVisualStyleBackColor = True
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(541, 486)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 4
        Me.UcErrIcon1.Visible = False
        '
        'UcFotka1
        '
        Me.UcFotka1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UcFotka1.AppUser = Nothing
        Me.UcFotka1.Employee = Nothing
        Me.UcFotka1.Location = New System.Drawing.Point(149, 12)
        Me.UcFotka1.Name = "UcFotka1"
        Me.UcFotka1.OperationButtonVisiblity = True
        Me.UcFotka1.Person = Nothing
        Me.UcFotka1.Prison = Nothing
        Me.UcFotka1.Size = New System.Drawing.Size(129, 170)
        Me.UcFotka1.TabIndex = 3
        '
        'UcPersonName1
        '
        Me.UcPersonName1.GroupBoxLabel = "Jméno osoby"
        Me.UcPersonName1.Location = New System.Drawing.Point(286, 12)
        Me.UcPersonName1.Name = "UcPersonName1"
        Me.UcPersonName1.Person = Nothing
        Me.UcPersonName1.Size = New System.Drawing.Size(368, 90)
        Me.UcPersonName1.TabIndex = 1
        '
        'frmUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 521)
        Me.Controls.Add(Me.btnKillUser)
        Me.Controls.Add(Me.checkShowActiveUsersOnly)
        Me.Controls.Add(Me.gboxValidity)
        Me.Controls.Add(Me.btnNewUser)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.gboxUserspassword)
        Me.Controls.Add(Me.UcFotka1)
        Me.Controls.Add(Me.gboxUserType)
        Me.Controls.Add(Me.UcPersonName1)
        Me.Controls.Add(Me.lviewUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.ShowInTaskbar = False
        Me.Text = "Uživatelé"
        Me.gboxUserType.ResumeLayout(False)
        Me.gboxUserType.PerformLayout()
        Me.gboxUserspassword.ResumeLayout(False)
        Me.gboxUserspassword.PerformLayout()
        Me.gboxValidity.ResumeLayout(False)
        Me.gboxValidity.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lviewUsers As System.Windows.Forms.ListView
    Friend WithEvents UcPersonName1 As VISitor.ucPersonName
    Friend WithEvents gboxUserType As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserTypeInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboxUserType As System.Windows.Forms.ComboBox
    Friend WithEvents UcFotka1 As VISitor.ucFotka
    Friend WithEvents gboxUserspassword As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnChangeUserPassWord As System.Windows.Forms.Button
    Friend WithEvents txtNewPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents checkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemoveUserPassWord As System.Windows.Forms.Button
    Friend WithEvents btnPasteCurrentWUN As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAppUserWUN As System.Windows.Forms.TextBox
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNewUser As System.Windows.Forms.Button
    Friend WithEvents ImageListUsers As System.Windows.Forms.ImageList
    Friend WithEvents gboxValidity As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnTimeValidity As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnValidityForever As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpValidityTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpValidityFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents checkMainValidity As System.Windows.Forms.CheckBox
    Friend WithEvents checkShowActiveUsersOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnKillUser As System.Windows.Forms.Button
End Class
