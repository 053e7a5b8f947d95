<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPerson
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.UcPersonBirthDate1 = New VISitor.ucPersonBirthDate()
        Me.UcPersonName1 = New VISitor.ucPersonName()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(268, 178)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'UcPersonBirthDate1
        '
        Me.UcPersonBirthDate1.GroupBoxLabel = "Datum narození"
        Me.UcPersonBirthDate1.Location = New System.Drawing.Point(12, 92)
        Me.UcPersonBirthDate1.Name = "UcPersonBirthDate1"
        Me.UcPersonBirthDate1.Padding = New System.Windows.Forms.Padding(3)
        Me.UcPersonBirthDate1.Person = Nothing
        Me.UcPersonBirthDate1.Size = New System.Drawing.Size(330, 78)
        Me.UcPersonBirthDate1.TabIndex = 1
        '
        'UcPersonName1
        '
        Me.UcPersonName1.GroupBoxLabel = "Jméno osoby"
        Me.UcPersonName1.Location = New System.Drawing.Point(12, 2)
        Me.UcPersonName1.Name = "UcPersonName1"
        Me.UcPersonName1.Padding = New System.Windows.Forms.Padding(3)
        Me.UcPersonName1.Person = Nothing
        Me.UcPersonName1.Size = New System.Drawing.Size(330, 84)
        Me.UcPersonName1.TabIndex = 0
        '
        'frmEditPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 213)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.UcPersonBirthDate1)
        Me.Controls.Add(Me.UcPersonName1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditPerson"
        Me.Text = "frmEditPerson"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcPersonName1 As VISitor.ucPersonName
    Friend WithEvents UcPersonBirthDate1 As VISitor.ucPersonBirthDate
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
