<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSelectPerson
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
        Me.gboxPerson = New System.Windows.Forms.GroupBox()
        Me.btnEditPerson = New System.Windows.Forms.Button()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.btnNewPerson = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBirthDate = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSname = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblFname = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSelectPerson = New System.Windows.Forms.Button()
        Me.gboxPerson.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxPerson
        '
        Me.gboxPerson.Controls.Add(Me.btnEditPerson)
        Me.gboxPerson.Controls.Add(Me.lblSex)
        Me.gboxPerson.Controls.Add(Me.btnNewPerson)
        Me.gboxPerson.Controls.Add(Me.Label6)
        Me.gboxPerson.Controls.Add(Me.lblBirthDate)
        Me.gboxPerson.Controls.Add(Me.Label8)
        Me.gboxPerson.Controls.Add(Me.lblSname)
        Me.gboxPerson.Controls.Add(Me.Label10)
        Me.gboxPerson.Controls.Add(Me.lblFname)
        Me.gboxPerson.Controls.Add(Me.Label12)
        Me.gboxPerson.Controls.Add(Me.btnSelectPerson)
        Me.gboxPerson.Location = New System.Drawing.Point(0, 0)
        Me.gboxPerson.Name = "gboxPerson"
        Me.gboxPerson.Size = New System.Drawing.Size(508, 85)
        Me.gboxPerson.TabIndex = 1
        Me.gboxPerson.TabStop = False
        Me.gboxPerson.Text = "Osoba vězně"
        '
        'btnEditPerson
        '
        Me.btnEditPerson.Location = New System.Drawing.Point(328, 47)
        Me.btnEditPerson.Name = "btnEditPerson"
        Me.btnEditPerson.Size = New System.Drawing.Size(75, 23)
        Me.btnEditPerson.TabIndex = 11
        Me.btnEditPerson.Text = "Editovat"
        Me.btnEditPerson.UseVisualStyleBackColor = True
        Me.btnEditPerson.Visible = False
        '
        'lblSex
        '
        Me.lblSex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSex.Location = New System.Drawing.Point(293, 47)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(63, 23)
        Me.lblSex.TabIndex = 10
        Me.lblSex.Text = "jméno"
        Me.lblSex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNewPerson
        '
        Me.btnNewPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewPerson.Location = New System.Drawing.Point(427, 47)
        Me.btnNewPerson.Name = "btnNewPerson"
        Me.btnNewPerson.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPerson.TabIndex = 9
        Me.btnNewPerson.Text = "Nová"
        Me.btnNewPerson.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(225, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "pohlaví:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBirthDate
        '
        Me.lblBirthDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBirthDate.Location = New System.Drawing.Point(293, 24)
        Me.lblBirthDate.Name = "lblBirthDate"
        Me.lblBirthDate.Size = New System.Drawing.Size(78, 23)
        Me.lblBirthDate.TabIndex = 6
        Me.lblBirthDate.Text = "jméno"
        Me.lblBirthDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(199, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 23)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "datum narození:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSname
        '
        Me.lblSname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSname.Location = New System.Drawing.Point(86, 47)
        Me.lblSname.Name = "lblSname"
        Me.lblSname.Size = New System.Drawing.Size(107, 23)
        Me.lblSname.TabIndex = 4
        Me.lblSname.Text = "příjmení"
        Me.lblSname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 23)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "příjmení:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFname
        '
        Me.lblFname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFname.Location = New System.Drawing.Point(86, 24)
        Me.lblFname.Name = "lblFname"
        Me.lblFname.Size = New System.Drawing.Size(100, 23)
        Me.lblFname.TabIndex = 2
        Me.lblFname.Text = "jméno"
        Me.lblFname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 23)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "jméno:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectPerson
        '
        Me.btnSelectPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectPerson.Location = New System.Drawing.Point(427, 18)
        Me.btnSelectPerson.Name = "btnSelectPerson"
        Me.btnSelectPerson.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectPerson.TabIndex = 0
        Me.btnSelectPerson.Text = "Vybrat"
        Me.btnSelectPerson.UseVisualStyleBackColor = True
        '
        'ucSelectPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.gboxPerson)
        Me.Name = "ucSelectPerson"
        Me.Size = New System.Drawing.Size(510, 89)
        Me.gboxPerson.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents btnNewPerson As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSname As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblFname As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSelectPerson As System.Windows.Forms.Button
    Friend WithEvents btnEditPerson As System.Windows.Forms.Button

End Class
