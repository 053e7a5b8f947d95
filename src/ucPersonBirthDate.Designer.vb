<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPersonBirthDate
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
        Me.gboxBirthDate = New System.Windows.Forms.GroupBox()
        Me.checkBDIsNotKnow = New System.Windows.Forms.CheckBox()
        Me.dtpBirthDate = New System.Windows.Forms.DateTimePicker()
        Me.gboxBirthDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxBirthDate
        '
        Me.gboxBirthDate.Controls.Add(Me.checkBDIsNotKnow)
        Me.gboxBirthDate.Controls.Add(Me.dtpBirthDate)
        Me.gboxBirthDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxBirthDate.Location = New System.Drawing.Point(0, 0)
        Me.gboxBirthDate.Margin = New System.Windows.Forms.Padding(0)
        Me.gboxBirthDate.Name = "gboxBirthDate"
        Me.gboxBirthDate.Size = New System.Drawing.Size(230, 78)
        Me.gboxBirthDate.TabIndex = 0
        Me.gboxBirthDate.TabStop = False
        Me.gboxBirthDate.Text = "Datum narození"
        '
        'checkBDIsNotKnow
        '
        Me.checkBDIsNotKnow.AutoSize = True
        Me.checkBDIsNotKnow.Location = New System.Drawing.Point(125, 23)
        Me.checkBDIsNotKnow.Name = "checkBDIsNotKnow"
        Me.checkBDIsNotKnow.Size = New System.Drawing.Size(82, 17)
        Me.checkBDIsNotKnow.TabIndex = 1
        Me.checkBDIsNotKnow.Text = "není známo"
        Me.checkBDIsNotKnow.UseVisualStyleBackColor = True
        '
        'dtpBirthDate
        '
        Me.dtpBirthDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpBirthDate.Location = New System.Drawing.Point(13, 20)
        Me.dtpBirthDate.Name = "dtpBirthDate"
        Me.dtpBirthDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpBirthDate.TabIndex = 0
        '
        'ucPersonBirthDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxBirthDate)
        Me.Name = "ucPersonBirthDate"
        Me.Size = New System.Drawing.Size(230, 78)
        Me.gboxBirthDate.ResumeLayout(False)
        Me.gboxBirthDate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxBirthDate As System.Windows.Forms.GroupBox
    Friend WithEvents checkBDIsNotKnow As System.Windows.Forms.CheckBox
    Friend WithEvents dtpBirthDate As System.Windows.Forms.DateTimePicker

End Class
