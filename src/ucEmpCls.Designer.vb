<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmpCls
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.gboxEmploy = New System.Windows.Forms.GroupBox()
        Me.lblEmClsInfo = New System.Windows.Forms.Label()
        Me.txtEmployCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboxEmployClass = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.checkActiveEmployee = New System.Windows.Forms.CheckBox()
        Me.checkHeadMaster = New System.Windows.Forms.CheckBox()
        Me.checkVirtualEmployee = New System.Windows.Forms.CheckBox()
        Me.gboxEmploy.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxEmploy
        '
        Me.gboxEmploy.Controls.Add(Me.lblEmClsInfo)
        Me.gboxEmploy.Controls.Add(Me.txtEmployCode)
        Me.gboxEmploy.Controls.Add(Me.Label2)
        Me.gboxEmploy.Controls.Add(Me.cboxEmployClass)
        Me.gboxEmploy.Controls.Add(Me.Label1)
        Me.gboxEmploy.Controls.Add(Me.checkActiveEmployee)
        Me.gboxEmploy.Controls.Add(Me.checkHeadMaster)
        Me.gboxEmploy.Controls.Add(Me.checkVirtualEmployee)
        Me.gboxEmploy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxEmploy.Location = New System.Drawing.Point(0, 0)
        Me.gboxEmploy.Margin = New System.Windows.Forms.Padding(0)
        Me.gboxEmploy.MinimumSize = New System.Drawing.Size(280, 185)
        Me.gboxEmploy.Name = "gboxEmploy"
        Me.gboxEmploy.Padding = New System.Windows.Forms.Padding(0)
        Me.gboxEmploy.Size = New System.Drawing.Size(285, 185)
        Me.gboxEmploy.TabIndex = 0
        Me.gboxEmploy.TabStop = False
        Me.gboxEmploy.Text = "Informace o zaměstnanci"
        '
        'lblEmClsInfo
        '
        Me.lblEmClsInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmClsInfo.Location = New System.Drawing.Point(10, 50)
        Me.lblEmClsInfo.Name = "lblEmClsInfo"
        Me.lblEmClsInfo.Size = New System.Drawing.Size(262, 18)
        Me.lblEmClsInfo.TabIndex = 7
        Me.lblEmClsInfo.Text = "Informace"
        Me.lblEmClsInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmployCode
        '
        Me.txtEmployCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmployCode.Location = New System.Drawing.Point(108, 74)
        Me.txtEmployCode.Name = "txtEmployCode"
        Me.txtEmployCode.Size = New System.Drawing.Size(117, 20)
        Me.txtEmployCode.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Kód zaměstnance:"
        '
        'cboxEmployClass
        '
        Me.cboxEmployClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxEmployClass.FormattingEnabled = True
        Me.cboxEmployClass.Location = New System.Drawing.Point(108, 26)
        Me.cboxEmployClass.Name = "cboxEmployClass"
        Me.cboxEmployClass.Size = New System.Drawing.Size(164, 21)
        Me.cboxEmployClass.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Pracovní zařazení:"
        '
        'checkActiveEmployee
        '
        Me.checkActiveEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkActiveEmployee.AutoSize = True
        Me.checkActiveEmployee.Location = New System.Drawing.Point(10, 129)
        Me.checkActiveEmployee.Name = "checkActiveEmployee"
        Me.checkActiveEmployee.Size = New System.Drawing.Size(126, 17)
        Me.checkActiveEmployee.TabIndex = 2
        Me.checkActiveEmployee.Text = "Aktivní zaměstnanec"
        Me.checkActiveEmployee.UseVisualStyleBackColor = True
        '
        'checkHeadMaster
        '
        Me.checkHeadMaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkHeadMaster.AutoSize = True
        Me.checkHeadMaster.Location = New System.Drawing.Point(10, 152)
        Me.checkHeadMaster.Name = "checkHeadMaster"
        Me.checkHeadMaster.Size = New System.Drawing.Size(151, 17)
        Me.checkHeadMaster.TabIndex = 1
        Me.checkHeadMaster.Text = "Vedoucí návštěvního dne"
        Me.checkHeadMaster.UseVisualStyleBackColor = True
        '
        'checkVirtualEmployee
        '
        Me.checkVirtualEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkVirtualEmployee.AutoSize = True
        Me.checkVirtualEmployee.Location = New System.Drawing.Point(10, 106)
        Me.checkVirtualEmployee.Name = "checkVirtualEmployee"
        Me.checkVirtualEmployee.Size = New System.Drawing.Size(131, 17)
        Me.checkVirtualEmployee.TabIndex = 0
        Me.checkVirtualEmployee.Text = "Virtuální zaměstnanec"
        Me.checkVirtualEmployee.UseVisualStyleBackColor = True
        '
        'ucEmpCls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxEmploy)
        Me.Name = "ucEmpCls"
        Me.Size = New System.Drawing.Size(285, 185)
        Me.gboxEmploy.ResumeLayout(False)
        Me.gboxEmploy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxEmploy As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmployCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboxEmployClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents checkActiveEmployee As System.Windows.Forms.CheckBox
    Friend WithEvents checkHeadMaster As System.Windows.Forms.CheckBox
    Friend WithEvents checkVirtualEmployee As System.Windows.Forms.CheckBox
    Friend WithEvents lblEmClsInfo As System.Windows.Forms.Label

End Class
