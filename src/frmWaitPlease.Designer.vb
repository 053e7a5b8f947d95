<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWaitPlease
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
        Me.pbarProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblProgressBarInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pbarProgressBar
        '
        Me.pbarProgressBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbarProgressBar.Location = New System.Drawing.Point(12, 25)
        Me.pbarProgressBar.Name = "pbarProgressBar"
        Me.pbarProgressBar.Size = New System.Drawing.Size(406, 10)
        Me.pbarProgressBar.TabIndex = 0
        '
        'lblProgressBarInfo
        '
        Me.lblProgressBarInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgressBarInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProgressBarInfo.Location = New System.Drawing.Point(12, 9)
        Me.lblProgressBarInfo.Name = "lblProgressBarInfo"
        Me.lblProgressBarInfo.Size = New System.Drawing.Size(406, 13)
        Me.lblProgressBarInfo.TabIndex = 1
        Me.lblProgressBarInfo.Text = "Popis"
        Me.lblProgressBarInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWaitPlease
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 47)
        Me.Controls.Add(Me.lblProgressBarInfo)
        Me.Controls.Add(Me.pbarProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWaitPlease"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWaitPlease"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbarProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgressBarInfo As System.Windows.Forms.Label
End Class
