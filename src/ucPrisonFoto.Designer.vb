<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPrisonFoto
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
        Me.checkMainPrisonFoto = New System.Windows.Forms.CheckBox()
        Me.cboxFotoType = New System.Windows.Forms.ComboBox()
        Me.gboxprisonFoto = New System.Windows.Forms.GroupBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pboxPrisonFoto = New System.Windows.Forms.PictureBox()
        Me.gboxprisonFoto.SuspendLayout()
        CType(Me.pboxPrisonFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'checkMainPrisonFoto
        '
        Me.checkMainPrisonFoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.checkMainPrisonFoto.AutoSize = True
        Me.checkMainPrisonFoto.Location = New System.Drawing.Point(186, 43)
        Me.checkMainPrisonFoto.Name = "checkMainPrisonFoto"
        Me.checkMainPrisonFoto.Size = New System.Drawing.Size(105, 17)
        Me.checkMainPrisonFoto.TabIndex = 2
        Me.checkMainPrisonFoto.Text = "Hlavní fotografie"
        Me.checkMainPrisonFoto.UseVisualStyleBackColor = True
        '
        'cboxFotoType
        '
        Me.cboxFotoType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxFotoType.FormattingEnabled = True
        Me.cboxFotoType.Location = New System.Drawing.Point(186, 16)
        Me.cboxFotoType.Name = "cboxFotoType"
        Me.cboxFotoType.Size = New System.Drawing.Size(146, 21)
        Me.cboxFotoType.TabIndex = 3
        '
        'gboxprisonFoto
        '
        Me.gboxprisonFoto.Controls.Add(Me.btnNew)
        Me.gboxprisonFoto.Controls.Add(Me.btnReplace)
        Me.gboxprisonFoto.Controls.Add(Me.btnRemove)
        Me.gboxprisonFoto.Controls.Add(Me.Label1)
        Me.gboxprisonFoto.Controls.Add(Me.pboxPrisonFoto)
        Me.gboxprisonFoto.Controls.Add(Me.checkMainPrisonFoto)
        Me.gboxprisonFoto.Controls.Add(Me.cboxFotoType)
        Me.gboxprisonFoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxprisonFoto.Location = New System.Drawing.Point(0, 0)
        Me.gboxprisonFoto.Name = "gboxprisonFoto"
        Me.gboxprisonFoto.Size = New System.Drawing.Size(338, 150)
        Me.gboxprisonFoto.TabIndex = 4
        Me.gboxprisonFoto.TabStop = False
        Me.gboxprisonFoto.Text = "Fotografie"
        Me.gboxprisonFoto.UseCompatibleTextRendering = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(137, 119)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(61, 23)
        Me.btnNew.TabIndex = 8
        Me.btnNew.Text = "Nová"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        Me.btnReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReplace.Location = New System.Drawing.Point(204, 119)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(61, 23)
        Me.btnReplace.TabIndex = 7
        Me.btnReplace.Text = "Nahradit"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(271, 119)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(61, 23)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "Odstranit"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(105, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Typ fotografie:"
        '
        'pboxPrisonFoto
        '
        Me.pboxPrisonFoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pboxPrisonFoto.Location = New System.Drawing.Point(6, 19)
        Me.pboxPrisonFoto.Name = "pboxPrisonFoto"
        Me.pboxPrisonFoto.Size = New System.Drawing.Size(93, 123)
        Me.pboxPrisonFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pboxPrisonFoto.TabIndex = 4
        Me.pboxPrisonFoto.TabStop = False
        '
        'ucPrisonFoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxprisonFoto)
        Me.Name = "ucPrisonFoto"
        Me.Size = New System.Drawing.Size(338, 150)
        Me.gboxprisonFoto.ResumeLayout(False)
        Me.gboxprisonFoto.PerformLayout()
        CType(Me.pboxPrisonFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents checkMainPrisonFoto As System.Windows.Forms.CheckBox
    Friend WithEvents cboxFotoType As System.Windows.Forms.ComboBox
    Friend WithEvents gboxprisonFoto As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pboxPrisonFoto As System.Windows.Forms.PictureBox
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button

End Class
