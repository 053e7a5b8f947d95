<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectModule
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
        Me.lviewModule = New System.Windows.Forms.ListView()
        Me.lblModulInfo = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnRunModule = New System.Windows.Forms.Button()
        Me.btnListViewView = New System.Windows.Forms.Button()
        Me.ContextMenuForListViewView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLWWshowSeznam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLWWshowIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuForListViewView.SuspendLayout()
        Me.SuspendLayout()
        '
        'lviewModule
        '
        Me.lviewModule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lviewModule.Location = New System.Drawing.Point(12, 12)
        Me.lviewModule.Margin = New System.Windows.Forms.Padding(20)
        Me.lviewModule.MultiSelect = False
        Me.lviewModule.Name = "lviewModule"
        Me.lviewModule.Size = New System.Drawing.Size(768, 126)
        Me.lviewModule.TabIndex = 0
        Me.lviewModule.UseCompatibleStateImageBehavior = False
        '
        'lblModulInfo
        '
        Me.lblModulInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblModulInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblModulInfo.Location = New System.Drawing.Point(12, 154)
        Me.lblModulInfo.Name = "lblModulInfo"
        Me.lblModulInfo.Size = New System.Drawing.Size(663, 42)
        Me.lblModulInfo.TabIndex = 1
        Me.lblModulInfo.Text = "Label1"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(625, 210)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(74, 23)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Zavřít"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnRunModule
        '
        Me.btnRunModule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRunModule.Location = New System.Drawing.Point(707, 210)
        Me.btnRunModule.Name = "btnRunModule"
        Me.btnRunModule.Size = New System.Drawing.Size(75, 23)
        Me.btnRunModule.TabIndex = 3
        Me.btnRunModule.Text = "Spustit"
        Me.btnRunModule.UseVisualStyleBackColor = True
        '
        'btnListViewView
        '
        Me.btnListViewView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListViewView.ContextMenuStrip = Me.ContextMenuForListViewView
        Me.btnListViewView.Location = New System.Drawing.Point(683, 149)
        Me.btnListViewView.Name = "btnListViewView"
        Me.btnListViewView.Size = New System.Drawing.Size(99, 23)
        Me.btnListViewView.TabIndex = 4
        Me.btnListViewView.Text = "Styl zobrazení"
        Me.btnListViewView.UseVisualStyleBackColor = True
        '
        'ContextMenuForListViewView
        '
        Me.ContextMenuForListViewView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLWWshowSeznam, Me.mnuLWWshowIcon})
        Me.ContextMenuForListViewView.Name = "ContextMenuForListViewView"
        Me.ContextMenuForListViewView.Size = New System.Drawing.Size(112, 48)
        '
        'mnuLWWshowSeznam
        '
        Me.mnuLWWshowSeznam.Checked = True
        Me.mnuLWWshowSeznam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLWWshowSeznam.Name = "mnuLWWshowSeznam"
        Me.mnuLWWshowSeznam.Size = New System.Drawing.Size(111, 22)
        Me.mnuLWWshowSeznam.Text = "Seznam"
        '
        'mnuLWWshowIcon
        '
        Me.mnuLWWshowIcon.Checked = True
        Me.mnuLWWshowIcon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLWWshowIcon.Name = "mnuLWWshowIcon"
        Me.mnuLWWshowIcon.Size = New System.Drawing.Size(111, 22)
        Me.mnuLWWshowIcon.Text = "Ikony"
        '
        'frmSelectModule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 243)
        Me.Controls.Add(Me.btnListViewView)
        Me.Controls.Add(Me.lblModulInfo)
        Me.Controls.Add(Me.btnRunModule)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lviewModule)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 250)
        Me.Name = "frmSelectModule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmSelectModule"
        Me.ContextMenuForListViewView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lviewModule As System.Windows.Forms.ListView
    Friend WithEvents lblModulInfo As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRunModule As System.Windows.Forms.Button
    Friend WithEvents btnListViewView As System.Windows.Forms.Button
    Friend WithEvents ContextMenuForListViewView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuLWWshowSeznam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLWWshowIcon As System.Windows.Forms.ToolStripMenuItem
End Class
