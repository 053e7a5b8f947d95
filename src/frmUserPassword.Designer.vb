<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserPassword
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
        Me.gboxUserPassword = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOldPassWord = New System.Windows.Forms.TextBox()
        Me.txtNewPassWord1 = New System.Windows.Forms.TextBox()
        Me.txtNewPassWord2 = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.checEnabledPasswordEdit = New System.Windows.Forms.CheckBox()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.gboxUserPassword.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxUserPassword
        '
        Me.gboxUserPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gboxUserPassword.Controls.Add(Me.Label4)
        Me.gboxUserPassword.Controls.Add(Me.Label3)
        Me.gboxUserPassword.Controls.Add(Me.Label2)
        Me.gboxUserPassword.Controls.Add(Me.Label1)
        Me.gboxUserPassword.Controls.Add(Me.txtOldPassWord)
        Me.gboxUserPassword.Controls.Add(Me.txtNewPassWord1)
        Me.gboxUserPassword.Controls.Add(Me.txtNewPassWord2)
        Me.gboxUserPassword.Enabled = False
        Me.gboxUserPassword.Location = New System.Drawing.Point(12, 35)
        Me.gboxUserPassword.Name = "gboxUserPassword"
        Me.gboxUserPassword.Size = New System.Drawing.Size(358, 125)
        Me.gboxUserPassword.TabIndex = 0
        Me.gboxUserPassword.TabStop = False
        Me.gboxUserPassword.Text = "Heslo uživatele"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(6, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(228, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Vaše heslo si velmi dobře zapamatujte!"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(67, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nové heslo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Kontrola nového hesla:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Staré heslo:"
        '
        'txtOldPassWord
        '
        Me.txtOldPassWord.Location = New System.Drawing.Point(137, 26)
        Me.txtOldPassWord.Name = "txtOldPassWord"
        Me.txtOldPassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPassWord.Size = New System.Drawing.Size(163, 20)
        Me.txtOldPassWord.TabIndex = 1
        '
        'txtNewPassWord1
        '
        Me.txtNewPassWord1.Location = New System.Drawing.Point(137, 52)
        Me.txtNewPassWord1.Name = "txtNewPassWord1"
        Me.txtNewPassWord1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassWord1.Size = New System.Drawing.Size(163, 20)
        Me.txtNewPassWord1.TabIndex = 2
        '
        'txtNewPassWord2
        '
        Me.txtNewPassWord2.Location = New System.Drawing.Point(137, 78)
        Me.txtNewPassWord2.Name = "txtNewPassWord2"
        Me.txtNewPassWord2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassWord2.Size = New System.Drawing.Size(163, 20)
        Me.txtNewPassWord2.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(295, 166)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'checEnabledPasswordEdit
        '
        Me.checEnabledPasswordEdit.AutoSize = True
        Me.checEnabledPasswordEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.checEnabledPasswordEdit.ForeColor = System.Drawing.Color.Red
        Me.checEnabledPasswordEdit.Location = New System.Drawing.Point(12, 12)
        Me.checEnabledPasswordEdit.Name = "checEnabledPasswordEdit"
        Me.checEnabledPasswordEdit.Size = New System.Drawing.Size(187, 17)
        Me.checEnabledPasswordEdit.TabIndex = 3
        Me.checEnabledPasswordEdit.Text = "Povolit editaci Vašeho hesla"
        Me.checEnabledPasswordEdit.UseVisualStyleBackColor = True
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(12, 166)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 4
        Me.UcErrIcon1.Visible = False
        '
        'frmUserPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 201)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.checEnabledPasswordEdit)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gboxUserPassword)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserPassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Uživatelské heslo"
        Me.gboxUserPassword.ResumeLayout(False)
        Me.gboxUserPassword.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboxUserPassword As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOldPassWord As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPassWord1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPassWord2 As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents checEnabledPasswordEdit As System.Windows.Forms.CheckBox
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
End Class
