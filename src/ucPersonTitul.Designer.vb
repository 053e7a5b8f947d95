<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPersonTitul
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
        Me.gboxPersonTitul = New System.Windows.Forms.GroupBox()
        Me.cboxTitulPred = New System.Windows.Forms.ComboBox()
        Me.cboxTitulZa = New System.Windows.Forms.ComboBox()
        Me.lblZa = New System.Windows.Forms.Label()
        Me.lblPred = New System.Windows.Forms.Label()
        Me.gboxPersonTitul.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxPersonTitul
        '
        Me.gboxPersonTitul.Controls.Add(Me.cboxTitulPred)
        Me.gboxPersonTitul.Controls.Add(Me.cboxTitulZa)
        Me.gboxPersonTitul.Controls.Add(Me.lblZa)
        Me.gboxPersonTitul.Controls.Add(Me.lblPred)
        Me.gboxPersonTitul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxPersonTitul.Location = New System.Drawing.Point(0, 0)
        Me.gboxPersonTitul.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.gboxPersonTitul.Name = "gboxPersonTitul"
        Me.gboxPersonTitul.Size = New System.Drawing.Size(246, 81)
        Me.gboxPersonTitul.TabIndex = 6
        Me.gboxPersonTitul.TabStop = False
        Me.gboxPersonTitul.Text = "Vzdělání"
        '
        'cboxTitulPred
        '
        Me.cboxTitulPred.FormattingEnabled = True
        Me.cboxTitulPred.Location = New System.Drawing.Point(111, 19)
        Me.cboxTitulPred.Name = "cboxTitulPred"
        Me.cboxTitulPred.Size = New System.Drawing.Size(121, 21)
        Me.cboxTitulPred.TabIndex = 3
        '
        'cboxTitulZa
        '
        Me.cboxTitulZa.FormattingEnabled = True
        Me.cboxTitulZa.Location = New System.Drawing.Point(111, 46)
        Me.cboxTitulZa.Name = "cboxTitulZa"
        Me.cboxTitulZa.Size = New System.Drawing.Size(121, 21)
        Me.cboxTitulZa.TabIndex = 2
        '
        'lblZa
        '
        Me.lblZa.AutoSize = True
        Me.lblZa.Location = New System.Drawing.Point(22, 49)
        Me.lblZa.Name = "lblZa"
        Me.lblZa.Size = New System.Drawing.Size(83, 13)
        Me.lblZa.TabIndex = 1
        Me.lblZa.Text = "Titul za jménem:"
        '
        'lblPred
        '
        Me.lblPred.AutoSize = True
        Me.lblPred.Location = New System.Drawing.Point(11, 22)
        Me.lblPred.Name = "lblPred"
        Me.lblPred.Size = New System.Drawing.Size(94, 13)
        Me.lblPred.TabIndex = 0
        Me.lblPred.Text = "Titul před jménem:"
        '
        'ucPersonTitul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxPersonTitul)
        Me.Name = "ucPersonTitul"
        Me.Size = New System.Drawing.Size(246, 81)
        Me.gboxPersonTitul.ResumeLayout(False)
        Me.gboxPersonTitul.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxPersonTitul As System.Windows.Forms.GroupBox
    Friend WithEvents cboxTitulPred As System.Windows.Forms.ComboBox
    Friend WithEvents cboxTitulZa As System.Windows.Forms.ComboBox
    Friend WithEvents lblZa As System.Windows.Forms.Label
    Friend WithEvents lblPred As System.Windows.Forms.Label

End Class
