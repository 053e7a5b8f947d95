<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewDepartment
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtVeznice = New System.Windows.Forms.TextBox
        Me.txtDepartmentName = New System.Windows.Forms.TextBox
        Me.txtDepartmentDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboxMainPrisonType = New System.Windows.Forms.ComboBox
        Me.cboxVisitRoom = New System.Windows.Forms.ComboBox
        Me.cboxVisitGroup = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.UcErrIcon1 = New VISitor.ucErrIcon
        Me.lblInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(68, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Věznice:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtVeznice
        '
        Me.txtVeznice.Location = New System.Drawing.Point(122, 6)
        Me.txtVeznice.Name = "txtVeznice"
        Me.txtVeznice.ReadOnly = True
        Me.txtVeznice.Size = New System.Drawing.Size(145, 20)
        Me.txtVeznice.TabIndex = 1
        '
        'txtDepartmentName
        '
        Me.txtDepartmentName.Location = New System.Drawing.Point(122, 32)
        Me.txtDepartmentName.Name = "txtDepartmentName"
        Me.txtDepartmentName.Size = New System.Drawing.Size(145, 20)
        Me.txtDepartmentName.TabIndex = 2
        '
        'txtDepartmentDescription
        '
        Me.txtDepartmentDescription.Location = New System.Drawing.Point(122, 58)
        Me.txtDepartmentDescription.Name = "txtDepartmentDescription"
        Me.txtDepartmentDescription.Size = New System.Drawing.Size(250, 20)
        Me.txtDepartmentDescription.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Název oddělení:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Popis oddělení:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboxMainPrisonType
        '
        Me.cboxMainPrisonType.FormattingEnabled = True
        Me.cboxMainPrisonType.Location = New System.Drawing.Point(122, 84)
        Me.cboxMainPrisonType.Name = "cboxMainPrisonType"
        Me.cboxMainPrisonType.Size = New System.Drawing.Size(121, 21)
        Me.cboxMainPrisonType.TabIndex = 6
        '
        'cboxVisitRoom
        '
        Me.cboxVisitRoom.FormattingEnabled = True
        Me.cboxVisitRoom.Location = New System.Drawing.Point(122, 111)
        Me.cboxVisitRoom.Name = "cboxVisitRoom"
        Me.cboxVisitRoom.Size = New System.Drawing.Size(121, 21)
        Me.cboxVisitRoom.TabIndex = 7
        '
        'cboxVisitGroup
        '
        Me.cboxVisitGroup.FormattingEnabled = True
        Me.cboxVisitGroup.Location = New System.Drawing.Point(122, 138)
        Me.cboxVisitGroup.Name = "cboxVisitGroup"
        Me.cboxVisitGroup.Size = New System.Drawing.Size(121, 21)
        Me.cboxVisitGroup.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Typ věznění:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Návštevní místnost:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Skupina návštěv:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(335, 191)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Uložit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(254, 191)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(297, 84)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 14
        Me.UcErrIcon1.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 204)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 15
        Me.lblInfo.Text = "Informace"
        '
        'frmCreateNewDepartment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 226)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboxVisitGroup)
        Me.Controls.Add(Me.cboxVisitRoom)
        Me.Controls.Add(Me.cboxMainPrisonType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDepartmentDescription)
        Me.Controls.Add(Me.txtDepartmentName)
        Me.Controls.Add(Me.txtVeznice)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateNewDepartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nové oddělení"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVeznice As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartmentName As System.Windows.Forms.TextBox
    Friend WithEvents txtDepartmentDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboxMainPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents cboxVisitRoom As System.Windows.Forms.ComboBox
    Friend WithEvents cboxVisitGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
