<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersons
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNewPerson = New System.Windows.Forms.Button()
        Me.PanelHledani = New VISitor.ucntrSearchPerson()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(163, 319)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(381, 121)
        Me.ListBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 481)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(720, 169)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'btnNewPerson
        '
        Me.btnNewPerson.Location = New System.Drawing.Point(720, 624)
        Me.btnNewPerson.Name = "btnNewPerson"
        Me.btnNewPerson.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPerson.TabIndex = 3
        Me.btnNewPerson.Text = "Nová osoba"
        Me.btnNewPerson.UseVisualStyleBackColor = True
        '
        'PanelHledani
        '
        Me.PanelHledani.AccessibleName = "ucntrSearchPerson"
        Me.PanelHledani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelHledani.Location = New System.Drawing.Point(12, 12)
        Me.PanelHledani.Name = "PanelHledani"
        Me.PanelHledani.Size = New System.Drawing.Size(783, 234)
        Me.PanelHledani.TabIndex = 0
        '
        'frmPersons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 659)
        Me.Controls.Add(Me.btnNewPerson)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.PanelHledani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPersons"
        Me.Text = "frmPersons"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHledani As ucntrSearchPerson
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNewPerson As System.Windows.Forms.Button
End Class
