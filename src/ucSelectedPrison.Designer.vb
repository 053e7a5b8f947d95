<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSelectedPrison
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
        Me.gboxPrison = New System.Windows.Forms.GroupBox()
        Me.btnSelectPrison = New System.Windows.Forms.Button()
        Me.lblPrisonCurrentMoving = New System.Windows.Forms.Label()
        Me.lblPrisonType = New System.Windows.Forms.Label()
        Me.lblPrisonVISkod = New System.Windows.Forms.Label()
        Me.lblPrisonName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gboxPrison.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxPrison
        '
        Me.gboxPrison.Controls.Add(Me.btnSelectPrison)
        Me.gboxPrison.Controls.Add(Me.lblPrisonCurrentMoving)
        Me.gboxPrison.Controls.Add(Me.lblPrisonType)
        Me.gboxPrison.Controls.Add(Me.lblPrisonVISkod)
        Me.gboxPrison.Controls.Add(Me.lblPrisonName)
        Me.gboxPrison.Controls.Add(Me.Label5)
        Me.gboxPrison.Controls.Add(Me.Label4)
        Me.gboxPrison.Controls.Add(Me.Label3)
        Me.gboxPrison.Controls.Add(Me.Label2)
        Me.gboxPrison.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxPrison.Location = New System.Drawing.Point(0, 0)
        Me.gboxPrison.Name = "gboxPrison"
        Me.gboxPrison.Size = New System.Drawing.Size(394, 119)
        Me.gboxPrison.TabIndex = 3
        Me.gboxPrison.TabStop = False
        Me.gboxPrison.Text = "Osoba vězně"
        '
        'btnSelectPrison
        '
        Me.btnSelectPrison.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectPrison.Location = New System.Drawing.Point(313, 19)
        Me.btnSelectPrison.Name = "btnSelectPrison"
        Me.btnSelectPrison.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectPrison.TabIndex = 9
        Me.btnSelectPrison.Text = "Vybrat"
        Me.btnSelectPrison.UseVisualStyleBackColor = True
        '
        'lblPrisonCurrentMoving
        '
        Me.lblPrisonCurrentMoving.AutoSize = True
        Me.lblPrisonCurrentMoving.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrisonCurrentMoving.ForeColor = System.Drawing.Color.Blue
        Me.lblPrisonCurrentMoving.Location = New System.Drawing.Point(105, 72)
        Me.lblPrisonCurrentMoving.Name = "lblPrisonCurrentMoving"
        Me.lblPrisonCurrentMoving.Size = New System.Drawing.Size(59, 13)
        Me.lblPrisonCurrentMoving.TabIndex = 8
        Me.lblPrisonCurrentMoving.Text = "Umístění"
        '
        'lblPrisonType
        '
        Me.lblPrisonType.AutoSize = True
        Me.lblPrisonType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrisonType.ForeColor = System.Drawing.Color.Blue
        Me.lblPrisonType.Location = New System.Drawing.Point(105, 94)
        Me.lblPrisonType.Name = "lblPrisonType"
        Me.lblPrisonType.Size = New System.Drawing.Size(66, 13)
        Me.lblPrisonType.TabIndex = 7
        Me.lblPrisonType.Text = "Typ vězně"
        '
        'lblPrisonVISkod
        '
        Me.lblPrisonVISkod.AutoSize = True
        Me.lblPrisonVISkod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrisonVISkod.ForeColor = System.Drawing.Color.Blue
        Me.lblPrisonVISkod.Location = New System.Drawing.Point(105, 50)
        Me.lblPrisonVISkod.Name = "lblPrisonVISkod"
        Me.lblPrisonVISkod.Size = New System.Drawing.Size(52, 13)
        Me.lblPrisonVISkod.TabIndex = 6
        Me.lblPrisonVISkod.Text = "VIS kód"
        '
        'lblPrisonName
        '
        Me.lblPrisonName.AutoSize = True
        Me.lblPrisonName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrisonName.ForeColor = System.Drawing.Color.Blue
        Me.lblPrisonName.Location = New System.Drawing.Point(105, 28)
        Me.lblPrisonName.Name = "lblPrisonName"
        Me.lblPrisonName.Size = New System.Drawing.Size(106, 13)
        Me.lblPrisonName.TabIndex = 5
        Me.lblPrisonName.Text = "Jméno a příjmení"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Umístění:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Typ vězně:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Evidenční kód:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Jméno a příjmení:"
        '
        'ucSelectedPrison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxPrison)
        Me.Name = "ucSelectedPrison"
        Me.Size = New System.Drawing.Size(394, 119)
        Me.gboxPrison.ResumeLayout(False)
        Me.gboxPrison.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxPrison As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectPrison As System.Windows.Forms.Button
    Friend WithEvents lblPrisonCurrentMoving As System.Windows.Forms.Label
    Friend WithEvents lblPrisonType As System.Windows.Forms.Label
    Friend WithEvents lblPrisonVISkod As System.Windows.Forms.Label
    Friend WithEvents lblPrisonName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
