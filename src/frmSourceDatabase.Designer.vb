<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSourceDatabase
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
        Me.lboxDtbs = New System.Windows.Forms.CheckedListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gboxlistofDtbs = New System.Windows.Forms.GroupBox()
        Me.lblSelectedDtb = New System.Windows.Forms.Label()
        Me.btnRemoveDtb = New System.Windows.Forms.Button()
        Me.btnAddNeewDtb = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gboxlistofDtbs.SuspendLayout()
        Me.SuspendLayout()
        '
        'lboxDtbs
        '
        Me.lboxDtbs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lboxDtbs.FormattingEnabled = True
        Me.lboxDtbs.IntegralHeight = False
        Me.lboxDtbs.Location = New System.Drawing.Point(6, 19)
        Me.lboxDtbs.Name = "lboxDtbs"
        Me.lboxDtbs.Size = New System.Drawing.Size(744, 103)
        Me.lboxDtbs.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(693, 175)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gboxlistofDtbs
        '
        Me.gboxlistofDtbs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxlistofDtbs.Controls.Add(Me.lblSelectedDtb)
        Me.gboxlistofDtbs.Controls.Add(Me.btnRemoveDtb)
        Me.gboxlistofDtbs.Controls.Add(Me.lboxDtbs)
        Me.gboxlistofDtbs.Controls.Add(Me.btnAddNeewDtb)
        Me.gboxlistofDtbs.Location = New System.Drawing.Point(12, 12)
        Me.gboxlistofDtbs.Name = "gboxlistofDtbs"
        Me.gboxlistofDtbs.Size = New System.Drawing.Size(756, 157)
        Me.gboxlistofDtbs.TabIndex = 3
        Me.gboxlistofDtbs.TabStop = False
        Me.gboxlistofDtbs.Text = "Odkazy na uložené databázové soubory"
        '
        'lblSelectedDtb
        '
        Me.lblSelectedDtb.AutoSize = True
        Me.lblSelectedDtb.Location = New System.Drawing.Point(7, 129)
        Me.lblSelectedDtb.Name = "lblSelectedDtb"
        Me.lblSelectedDtb.Size = New System.Drawing.Size(25, 13)
        Me.lblSelectedDtb.TabIndex = 6
        Me.lblSelectedDtb.Text = "Info"
        '
        'btnRemoveDtb
        '
        Me.btnRemoveDtb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveDtb.Enabled = False
        Me.btnRemoveDtb.Location = New System.Drawing.Point(594, 128)
        Me.btnRemoveDtb.Name = "btnRemoveDtb"
        Me.btnRemoveDtb.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveDtb.TabIndex = 5
        Me.btnRemoveDtb.Text = "Odstranit"
        Me.btnRemoveDtb.UseVisualStyleBackColor = True
        '
        'btnAddNeewDtb
        '
        Me.btnAddNeewDtb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNeewDtb.Location = New System.Drawing.Point(675, 128)
        Me.btnAddNeewDtb.Name = "btnAddNeewDtb"
        Me.btnAddNeewDtb.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNeewDtb.TabIndex = 4
        Me.btnAddNeewDtb.Text = "Nová"
        Me.btnAddNeewDtb.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 188)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Informace"
        '
        'frmSourceDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 210)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.gboxlistofDtbs)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSourceDatabase"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení zdrojové databáze"
        Me.gboxlistofDtbs.ResumeLayout(False)
        Me.gboxlistofDtbs.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lboxDtbs As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gboxlistofDtbs As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemoveDtb As System.Windows.Forms.Button
    Friend WithEvents btnAddNeewDtb As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblSelectedDtb As System.Windows.Forms.Label
End Class
