<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewUser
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
        Me.btnSaveNewUser = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gboxUserType = New System.Windows.Forms.GroupBox()
        Me.lblUserRoleInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboxUserTypes = New System.Windows.Forms.ComboBox()
        Me.gboxLogging = New System.Windows.Forms.GroupBox()
        Me.rbtnPassMustBe = New System.Windows.Forms.RadioButton()
        Me.rbtnPassCanNotBe = New System.Windows.Forms.RadioButton()
        Me.lblmtxtHeslo2 = New System.Windows.Forms.Label()
        Me.lblmtxtHeslo = New System.Windows.Forms.Label()
        Me.mtxtHeslo2 = New System.Windows.Forms.MaskedTextBox()
        Me.mtxtHeslo = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtWUN = New System.Windows.Forms.TextBox()
        Me.rbtnAnotherUN = New System.Windows.Forms.RadioButton()
        Me.rbtnCurrentWUN = New System.Windows.Forms.RadioButton()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.UcSelectPerson1 = New VISitor.ucSelectPerson()
        Me.gboxUserType.SuspendLayout()
        Me.gboxLogging.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSaveNewUser
        '
        Me.btnSaveNewUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveNewUser.Location = New System.Drawing.Point(449, 349)
        Me.btnSaveNewUser.Name = "btnSaveNewUser"
        Me.btnSaveNewUser.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveNewUser.TabIndex = 0
        Me.btnSaveNewUser.Text = "Uložit"
        Me.btnSaveNewUser.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(368, 349)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 354)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(39, 13)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "Label1"
        '
        'gboxUserType
        '
        Me.gboxUserType.Controls.Add(Me.lblUserRoleInfo)
        Me.gboxUserType.Controls.Add(Me.Label1)
        Me.gboxUserType.Controls.Add(Me.cboxUserTypes)
        Me.gboxUserType.Location = New System.Drawing.Point(12, 107)
        Me.gboxUserType.Name = "gboxUserType"
        Me.gboxUserType.Size = New System.Drawing.Size(510, 61)
        Me.gboxUserType.TabIndex = 5
        Me.gboxUserType.TabStop = False
        Me.gboxUserType.Text = "Parametry uživatele"
        '
        'lblUserRoleInfo
        '
        Me.lblUserRoleInfo.AutoSize = True
        Me.lblUserRoleInfo.Location = New System.Drawing.Point(212, 31)
        Me.lblUserRoleInfo.Name = "lblUserRoleInfo"
        Me.lblUserRoleInfo.Size = New System.Drawing.Size(39, 13)
        Me.lblUserRoleInfo.TabIndex = 2
        Me.lblUserRoleInfo.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Typ uživatele:"
        '
        'cboxUserTypes
        '
        Me.cboxUserTypes.FormattingEnabled = True
        Me.cboxUserTypes.Location = New System.Drawing.Point(85, 28)
        Me.cboxUserTypes.Name = "cboxUserTypes"
        Me.cboxUserTypes.Size = New System.Drawing.Size(121, 21)
        Me.cboxUserTypes.TabIndex = 0
        '
        'gboxLogging
        '
        Me.gboxLogging.Controls.Add(Me.rbtnPassMustBe)
        Me.gboxLogging.Controls.Add(Me.rbtnPassCanNotBe)
        Me.gboxLogging.Controls.Add(Me.lblmtxtHeslo2)
        Me.gboxLogging.Controls.Add(Me.lblmtxtHeslo)
        Me.gboxLogging.Controls.Add(Me.mtxtHeslo2)
        Me.gboxLogging.Controls.Add(Me.mtxtHeslo)
        Me.gboxLogging.Location = New System.Drawing.Point(12, 174)
        Me.gboxLogging.Name = "gboxLogging"
        Me.gboxLogging.Size = New System.Drawing.Size(510, 79)
        Me.gboxLogging.TabIndex = 6
        Me.gboxLogging.TabStop = False
        Me.gboxLogging.Text = "Přihlašování do systémů"
        '
        'rbtnPassMustBe
        '
        Me.rbtnPassMustBe.AutoSize = True
        Me.rbtnPassMustBe.Location = New System.Drawing.Point(19, 45)
        Me.rbtnPassMustBe.Name = "rbtnPassMustBe"
        Me.rbtnPassMustBe.Size = New System.Drawing.Size(146, 17)
        Me.rbtnPassMustBe.TabIndex = 8
        Me.rbtnPassMustBe.TabStop = True
        Me.rbtnPassMustBe.Text = "Uživatel musí zadat heslo"
        Me.rbtnPassMustBe.UseVisualStyleBackColor = True
        '
        'rbtnPassCanNotBe
        '
        Me.rbtnPassCanNotBe.AutoSize = True
        Me.rbtnPassCanNotBe.Location = New System.Drawing.Point(19, 22)
        Me.rbtnPassCanNotBe.Name = "rbtnPassCanNotBe"
        Me.rbtnPassCanNotBe.Size = New System.Drawing.Size(158, 17)
        Me.rbtnPassCanNotBe.TabIndex = 7
        Me.rbtnPassCanNotBe.TabStop = True
        Me.rbtnPassCanNotBe.Text = "Uživatel nemusí zadat heslo"
        Me.rbtnPassCanNotBe.UseVisualStyleBackColor = True
        '
        'lblmtxtHeslo2
        '
        Me.lblmtxtHeslo2.AutoSize = True
        Me.lblmtxtHeslo2.Location = New System.Drawing.Point(237, 52)
        Me.lblmtxtHeslo2.Name = "lblmtxtHeslo2"
        Me.lblmtxtHeslo2.Size = New System.Drawing.Size(77, 13)
        Me.lblmtxtHeslo2.TabIndex = 6
        Me.lblmtxtHeslo2.Text = "Kontrola hesla:"
        '
        'lblmtxtHeslo
        '
        Me.lblmtxtHeslo.AutoSize = True
        Me.lblmtxtHeslo.Location = New System.Drawing.Point(277, 22)
        Me.lblmtxtHeslo.Name = "lblmtxtHeslo"
        Me.lblmtxtHeslo.Size = New System.Drawing.Size(37, 13)
        Me.lblmtxtHeslo.TabIndex = 5
        Me.lblmtxtHeslo.Text = "Heslo:"
        '
        'mtxtHeslo2
        '
        Me.mtxtHeslo2.Enabled = False
        Me.mtxtHeslo2.Location = New System.Drawing.Point(320, 49)
        Me.mtxtHeslo2.Name = "mtxtHeslo2"
        Me.mtxtHeslo2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.mtxtHeslo2.Size = New System.Drawing.Size(136, 20)
        Me.mtxtHeslo2.TabIndex = 4
        '
        'mtxtHeslo
        '
        Me.mtxtHeslo.Enabled = False
        Me.mtxtHeslo.Location = New System.Drawing.Point(320, 19)
        Me.mtxtHeslo.Name = "mtxtHeslo"
        Me.mtxtHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.mtxtHeslo.Size = New System.Drawing.Size(136, 20)
        Me.mtxtHeslo.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtWUN)
        Me.GroupBox1.Controls.Add(Me.rbtnAnotherUN)
        Me.GroupBox1.Controls.Add(Me.rbtnCurrentWUN)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 259)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 75)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Identifikace uživatele"
        '
        'txtWUN
        '
        Me.txtWUN.Enabled = False
        Me.txtWUN.Location = New System.Drawing.Point(200, 43)
        Me.txtWUN.Name = "txtWUN"
        Me.txtWUN.Size = New System.Drawing.Size(139, 20)
        Me.txtWUN.TabIndex = 2
        '
        'rbtnAnotherUN
        '
        Me.rbtnAnotherUN.AutoSize = True
        Me.rbtnAnotherUN.Location = New System.Drawing.Point(19, 43)
        Me.rbtnAnotherUN.Name = "rbtnAnotherUN"
        Me.rbtnAnotherUN.Size = New System.Drawing.Size(175, 17)
        Me.rbtnAnotherUN.TabIndex = 1
        Me.rbtnAnotherUN.TabStop = True
        Me.rbtnAnotherUN.Text = "jméno uživatele v OS Windows:"
        Me.rbtnAnotherUN.UseVisualStyleBackColor = True
        '
        'rbtnCurrentWUN
        '
        Me.rbtnCurrentWUN.AutoSize = True
        Me.rbtnCurrentWUN.Location = New System.Drawing.Point(19, 20)
        Me.rbtnCurrentWUN.Name = "rbtnCurrentWUN"
        Me.rbtnCurrentWUN.Size = New System.Drawing.Size(185, 17)
        Me.rbtnCurrentWUN.TabIndex = 0
        Me.rbtnCurrentWUN.TabStop = True
        Me.rbtnCurrentWUN.Text = "uživatel je aktuálně přihlášen jako"
        Me.rbtnCurrentWUN.UseVisualStyleBackColor = True
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(12, 12)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 3
        Me.UcErrIcon1.Visible = False
        '
        'UcSelectPerson1
        '
        Me.UcSelectPerson1.GroupBoxTitle = "Osoba uživatele"
        Me.UcSelectPerson1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectPerson1.Name = "UcSelectPerson1"
        Me.UcSelectPerson1.SelectedPerson = Nothing
        Me.UcSelectPerson1.Size = New System.Drawing.Size(510, 89)
        Me.UcSelectPerson1.TabIndex = 4
        '
        'frmCreateNewUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 384)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gboxLogging)
        Me.Controls.Add(Me.gboxUserType)
        Me.Controls.Add(Me.UcSelectPerson1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveNewUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateNewUser"
        Me.Text = "Vytvoření nového uživatele"
        Me.gboxUserType.ResumeLayout(False)
        Me.gboxUserType.PerformLayout()
        Me.gboxLogging.ResumeLayout(False)
        Me.gboxLogging.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSaveNewUser As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents UcSelectPerson1 As VISitor.ucSelectPerson
    Friend WithEvents gboxUserType As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboxUserTypes As System.Windows.Forms.ComboBox
    Friend WithEvents gboxLogging As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPassMustBe As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPassCanNotBe As System.Windows.Forms.RadioButton
    Friend WithEvents lblmtxtHeslo2 As System.Windows.Forms.Label
    Friend WithEvents lblmtxtHeslo As System.Windows.Forms.Label
    Friend WithEvents mtxtHeslo2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtxtHeslo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblUserRoleInfo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWUN As System.Windows.Forms.TextBox
    Friend WithEvents rbtnAnotherUN As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCurrentWUN As System.Windows.Forms.RadioButton
End Class
