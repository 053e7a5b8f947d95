<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFotka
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFotka))
        Me.gboxPhoto = New System.Windows.Forms.GroupBox()
        Me.lbNoPhoto = New System.Windows.Forms.Label()
        Me.btnAction = New System.Windows.Forms.Button()
        Me.ContextMenuStripFotografie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddNewPhoto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangePhoto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemovePhoto = New System.Windows.Forms.ToolStripMenuItem()
        Me.pboxPhoto = New System.Windows.Forms.PictureBox()
        Me.gboxPhoto.SuspendLayout()
        Me.ContextMenuStripFotografie.SuspendLayout()
        CType(Me.pboxPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gboxPhoto
        '
        Me.gboxPhoto.Controls.Add(Me.lbNoPhoto)
        Me.gboxPhoto.Controls.Add(Me.btnAction)
        Me.gboxPhoto.Controls.Add(Me.pboxPhoto)
        Me.gboxPhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxPhoto.Location = New System.Drawing.Point(0, 0)
        Me.gboxPhoto.Name = "gboxPhoto"
        Me.gboxPhoto.Size = New System.Drawing.Size(102, 161)
        Me.gboxPhoto.TabIndex = 0
        Me.gboxPhoto.TabStop = False
        Me.gboxPhoto.Text = "Fotografie"
        '
        'lbNoPhoto
        '
        Me.lbNoPhoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbNoPhoto.Location = New System.Drawing.Point(6, 59)
        Me.lbNoPhoto.Name = "lbNoPhoto"
        Me.lbNoPhoto.Size = New System.Drawing.Size(88, 23)
        Me.lbNoPhoto.TabIndex = 2
        Me.lbNoPhoto.Text = "Žádná fotografie"
        Me.lbNoPhoto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbNoPhoto.Visible = False
        '
        'btnAction
        '
        Me.btnAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAction.ContextMenuStrip = Me.ContextMenuStripFotografie
        Me.btnAction.Location = New System.Drawing.Point(18, 132)
        Me.btnAction.Name = "btnAction"
        Me.btnAction.Size = New System.Drawing.Size(61, 23)
        Me.btnAction.TabIndex = 1
        Me.btnAction.Text = "Akce"
        Me.btnAction.UseVisualStyleBackColor = True
        '
        'ContextMenuStripFotografie
        '
        Me.ContextMenuStripFotografie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddNewPhoto, Me.mnuChangePhoto, Me.mnuRemovePhoto})
        Me.ContextMenuStripFotografie.Name = "ContextMenuStrip1"
        Me.ContextMenuStripFotografie.Size = New System.Drawing.Size(156, 70)
        '
        'mnuAddNewPhoto
        '
        Me.mnuAddNewPhoto.Image = CType(resources.GetObject("mnuAddNewPhoto.Image"), System.Drawing.Image)
        Me.mnuAddNewPhoto.Name = "mnuAddNewPhoto"
        Me.mnuAddNewPhoto.Size = New System.Drawing.Size(155, 22)
        Me.mnuAddNewPhoto.Text = "Vložit fotografii"
        '
        'mnuChangePhoto
        '
        Me.mnuChangePhoto.Name = "mnuChangePhoto"
        Me.mnuChangePhoto.Size = New System.Drawing.Size(155, 22)
        Me.mnuChangePhoto.Text = "Nahradit"
        '
        'mnuRemovePhoto
        '
        Me.mnuRemovePhoto.Image = CType(resources.GetObject("mnuRemovePhoto.Image"), System.Drawing.Image)
        Me.mnuRemovePhoto.Name = "mnuRemovePhoto"
        Me.mnuRemovePhoto.Size = New System.Drawing.Size(155, 22)
        Me.mnuRemovePhoto.Text = "Odstranit"
        '
        'pboxPhoto
        '
        Me.pboxPhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pboxPhoto.Image = CType(resources.GetObject("pboxPhoto.Image"), System.Drawing.Image)
        Me.pboxPhoto.Location = New System.Drawing.Point(3, 16)
        Me.pboxPhoto.Name = "pboxPhoto"
        Me.pboxPhoto.Size = New System.Drawing.Size(96, 142)
        Me.pboxPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pboxPhoto.TabIndex = 0
        Me.pboxPhoto.TabStop = False
        '
        'ucFotka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxPhoto)
        Me.Name = "ucFotka"
        Me.Size = New System.Drawing.Size(102, 161)
        Me.gboxPhoto.ResumeLayout(False)
        Me.ContextMenuStripFotografie.ResumeLayout(False)
        CType(Me.pboxPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxPhoto As System.Windows.Forms.GroupBox
    Friend WithEvents btnAction As System.Windows.Forms.Button
    Friend WithEvents pboxPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripFotografie As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddNewPhoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemovePhoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangePhoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbNoPhoto As System.Windows.Forms.Label
End Class
