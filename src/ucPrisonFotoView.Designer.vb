<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPrisonFotoView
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
        Me.pboxPrisonFoto = New System.Windows.Forms.PictureBox()
        Me.lblFotoType = New System.Windows.Forms.Label()
        Me.lblMIsMainFoto = New System.Windows.Forms.Label()
        CType(Me.pboxPrisonFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pboxPrisonFoto
        '
        Me.pboxPrisonFoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pboxPrisonFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxPrisonFoto.Location = New System.Drawing.Point(3, 3)
        Me.pboxPrisonFoto.Name = "pboxPrisonFoto"
        Me.pboxPrisonFoto.Size = New System.Drawing.Size(107, 138)
        Me.pboxPrisonFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pboxPrisonFoto.TabIndex = 5
        Me.pboxPrisonFoto.TabStop = False
        '
        'lblFotoType
        '
        Me.lblFotoType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFotoType.Location = New System.Drawing.Point(3, 144)
        Me.lblFotoType.Name = "lblFotoType"
        Me.lblFotoType.Size = New System.Drawing.Size(107, 20)
        Me.lblFotoType.TabIndex = 6
        Me.lblFotoType.Text = "Label1"
        Me.lblFotoType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMIsMainFoto
        '
        Me.lblMIsMainFoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMIsMainFoto.Location = New System.Drawing.Point(3, 164)
        Me.lblMIsMainFoto.Name = "lblMIsMainFoto"
        Me.lblMIsMainFoto.Size = New System.Drawing.Size(107, 23)
        Me.lblMIsMainFoto.TabIndex = 7
        Me.lblMIsMainFoto.Text = "Label2"
        Me.lblMIsMainFoto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucPrisonFotoView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblMIsMainFoto)
        Me.Controls.Add(Me.lblFotoType)
        Me.Controls.Add(Me.pboxPrisonFoto)
        Me.Name = "ucPrisonFotoView"
        Me.Size = New System.Drawing.Size(113, 187)
        CType(Me.pboxPrisonFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pboxPrisonFoto As System.Windows.Forms.PictureBox
    Friend WithEvents lblFotoType As System.Windows.Forms.Label
    Friend WithEvents lblMIsMainFoto As System.Windows.Forms.Label

End Class
