<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPersonName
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
        Me.gboxNamePanel = New System.Windows.Forms.GroupBox()
        Me.utxtMainFname = New VISitor.ucTextBox()
        Me.utxtMainSname = New VISitor.ucTextBox()
        Me.gboxNamePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxNamePanel
        '
        Me.gboxNamePanel.Controls.Add(Me.utxtMainFname)
        Me.gboxNamePanel.Controls.Add(Me.utxtMainSname)
        Me.gboxNamePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxNamePanel.Location = New System.Drawing.Point(0, 0)
        Me.gboxNamePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.gboxNamePanel.Name = "gboxNamePanel"
        Me.gboxNamePanel.Size = New System.Drawing.Size(328, 90)
        Me.gboxNamePanel.TabIndex = 4
        Me.gboxNamePanel.TabStop = False
        Me.gboxNamePanel.Text = "Jméno osoby"
        '
        'utxtMainFname
        '
        Me.utxtMainFname.BackColor = System.Drawing.Color.Transparent
        Me.utxtMainFname.Location = New System.Drawing.Point(13, 16)
        Me.utxtMainFname.Margin = New System.Windows.Forms.Padding(0)
        Me.utxtMainFname.Name = "utxtMainFname"
        Me.utxtMainFname.Size = New System.Drawing.Size(309, 29)
        Me.utxtMainFname.TabIndex = 2
        Me.utxtMainFname.xbtnToolTip = "Přidat další jméno osoby"
        Me.utxtMainFname.xButtonForeColor = System.Drawing.SystemColors.ControlText
        Me.utxtMainFname.xButtonText = "+ jméno"
        Me.utxtMainFname.xButtonVisible = True
        Me.utxtMainFname.xCaption = "jméno:"
        Me.utxtMainFname.xTag = Nothing
        Me.utxtMainFname.xTag2 = Nothing
        Me.utxtMainFname.xText = ""
        '
        'utxtMainSname
        '
        Me.utxtMainSname.BackColor = System.Drawing.Color.Transparent
        Me.utxtMainSname.Location = New System.Drawing.Point(13, 45)
        Me.utxtMainSname.Margin = New System.Windows.Forms.Padding(0)
        Me.utxtMainSname.Name = "utxtMainSname"
        Me.utxtMainSname.Size = New System.Drawing.Size(309, 29)
        Me.utxtMainSname.TabIndex = 3
        Me.utxtMainSname.xbtnToolTip = "přidá další příjmení osoby"
        Me.utxtMainSname.xButtonForeColor = System.Drawing.SystemColors.ControlText
        Me.utxtMainSname.xButtonText = "+ příjmení"
        Me.utxtMainSname.xButtonVisible = True
        Me.utxtMainSname.xCaption = "příjmení:"
        Me.utxtMainSname.xTag = Nothing
        Me.utxtMainSname.xTag2 = Nothing
        Me.utxtMainSname.xText = ""
        '
        'ucPersonName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxNamePanel)
        Me.Name = "ucPersonName"
        Me.Size = New System.Drawing.Size(328, 90)
        Me.gboxNamePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utxtMainSname As ucTextBox
    Friend WithEvents utxtMainFname As ucTextBox
    Friend WithEvents gboxNamePanel As System.Windows.Forms.GroupBox

End Class
