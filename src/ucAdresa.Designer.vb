<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdresa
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
        Me.gboxAdresa = New System.Windows.Forms.GroupBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPSC = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTown = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gboxAdresa.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxAdresa
        '
        Me.gboxAdresa.Controls.Add(Me.lblCountry)
        Me.gboxAdresa.Controls.Add(Me.Label4)
        Me.gboxAdresa.Controls.Add(Me.lblPSC)
        Me.gboxAdresa.Controls.Add(Me.Label3)
        Me.gboxAdresa.Controls.Add(Me.lblTown)
        Me.gboxAdresa.Controls.Add(Me.Label2)
        Me.gboxAdresa.Controls.Add(Me.lblStreet)
        Me.gboxAdresa.Controls.Add(Me.Label1)
        Me.gboxAdresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxAdresa.Location = New System.Drawing.Point(0, 0)
        Me.gboxAdresa.Margin = New System.Windows.Forms.Padding(0)
        Me.gboxAdresa.Name = "gboxAdresa"
        Me.gboxAdresa.Size = New System.Drawing.Size(479, 84)
        Me.gboxAdresa.TabIndex = 0
        Me.gboxAdresa.TabStop = False
        Me.gboxAdresa.Text = "Adresa"
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(314, 47)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(150, 23)
        Me.lblCountry.TabIndex = 7
        Me.lblCountry.Text = "--"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(258, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "stát:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPSC
        '
        Me.lblPSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPSC.Location = New System.Drawing.Point(314, 24)
        Me.lblPSC.Name = "lblPSC"
        Me.lblPSC.Size = New System.Drawing.Size(150, 23)
        Me.lblPSC.TabIndex = 5
        Me.lblPSC.Text = "--"
        Me.lblPSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(258, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "PSČ:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTown
        '
        Me.lblTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTown.Location = New System.Drawing.Point(62, 47)
        Me.lblTown.Name = "lblTown"
        Me.lblTown.Size = New System.Drawing.Size(190, 23)
        Me.lblTown.TabIndex = 3
        Me.lblTown.Text = "--"
        Me.lblTown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "obec:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStreet
        '
        Me.lblStreet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStreet.Location = New System.Drawing.Point(62, 24)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(190, 23)
        Me.lblStreet.TabIndex = 1
        Me.lblStreet.Text = "--"
        Me.lblStreet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ulice:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucAdresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxAdresa)
        Me.Name = "ucAdresa"
        Me.Size = New System.Drawing.Size(479, 84)
        Me.gboxAdresa.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxAdresa As System.Windows.Forms.GroupBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPSC As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTown As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
