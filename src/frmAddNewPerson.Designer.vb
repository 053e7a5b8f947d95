Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddNewPerson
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.btnNextFirstName = New System.Windows.Forms.Button()
        Me.btnNextSurname = New System.Windows.Forms.Button()
        Me.lblSurname = New System.Windows.Forms.Label()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.ToolTipManager = New System.Windows.Forms.ToolTip(Me.components)
        Me.gboxPersonName = New System.Windows.Forms.GroupBox()
        Me.gboxOtherPersonData = New System.Windows.Forms.GroupBox()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.cboxPersonSex = New System.Windows.Forms.ComboBox()
        Me.checkBDIsNotKnow = New System.Windows.Forms.CheckBox()
        Me.lblBirthDate = New System.Windows.Forms.Label()
        Me.dtppersonBirthDate = New System.Windows.Forms.DateTimePicker()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.gboxPersonName.SuspendLayout()
        Me.gboxOtherPersonData.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(414, 190)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Uložit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(333, 190)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 7
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(98, 19)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(133, 20)
        Me.txtFirstName.TabIndex = 1
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(45, 22)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(47, 13)
        Me.lblFirstName.TabIndex = 3
        Me.lblFirstName.Text = "Jméno:"
        '
        'btnNextFirstName
        '
        Me.btnNextFirstName.Location = New System.Drawing.Point(237, 17)
        Me.btnNextFirstName.Name = "btnNextFirstName"
        Me.btnNextFirstName.Size = New System.Drawing.Size(86, 23)
        Me.btnNextFirstName.TabIndex = 4
        Me.btnNextFirstName.Text = "Další jméno"
        Me.btnNextFirstName.UseVisualStyleBackColor = True
        '
        'btnNextSurname
        '
        Me.btnNextSurname.Location = New System.Drawing.Point(237, 46)
        Me.btnNextSurname.Name = "btnNextSurname"
        Me.btnNextSurname.Size = New System.Drawing.Size(86, 23)
        Me.btnNextSurname.TabIndex = 7
        Me.btnNextSurname.Text = "Další příjmení"
        Me.btnNextSurname.UseVisualStyleBackColor = True
        '
        'lblSurname
        '
        Me.lblSurname.AutoSize = True
        Me.lblSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSurname.Location = New System.Drawing.Point(32, 48)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(60, 13)
        Me.lblSurname.TabIndex = 6
        Me.lblSurname.Text = "Příjmení:"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(98, 45)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(133, 20)
        Me.txtSurname.TabIndex = 2
        '
        'gboxPersonName
        '
        Me.gboxPersonName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxPersonName.Controls.Add(Me.lblSurname)
        Me.gboxPersonName.Controls.Add(Me.btnNextSurname)
        Me.gboxPersonName.Controls.Add(Me.txtFirstName)
        Me.gboxPersonName.Controls.Add(Me.lblFirstName)
        Me.gboxPersonName.Controls.Add(Me.txtSurname)
        Me.gboxPersonName.Controls.Add(Me.btnNextFirstName)
        Me.gboxPersonName.Location = New System.Drawing.Point(12, 12)
        Me.gboxPersonName.Name = "gboxPersonName"
        Me.gboxPersonName.Size = New System.Drawing.Size(477, 79)
        Me.gboxPersonName.TabIndex = 8
        Me.gboxPersonName.TabStop = False
        Me.gboxPersonName.Text = "Jméno a příjmení"
        '
        'gboxOtherPersonData
        '
        Me.gboxOtherPersonData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxOtherPersonData.Controls.Add(Me.lblSex)
        Me.gboxOtherPersonData.Controls.Add(Me.cboxPersonSex)
        Me.gboxOtherPersonData.Controls.Add(Me.checkBDIsNotKnow)
        Me.gboxOtherPersonData.Controls.Add(Me.lblBirthDate)
        Me.gboxOtherPersonData.Controls.Add(Me.dtppersonBirthDate)
        Me.gboxOtherPersonData.Location = New System.Drawing.Point(12, 97)
        Me.gboxOtherPersonData.Name = "gboxOtherPersonData"
        Me.gboxOtherPersonData.Size = New System.Drawing.Size(477, 81)
        Me.gboxOtherPersonData.TabIndex = 9
        Me.gboxOtherPersonData.TabStop = False
        Me.gboxOtherPersonData.Text = "Další údaje"
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.Location = New System.Drawing.Point(45, 49)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(47, 13)
        Me.lblSex.TabIndex = 4
        Me.lblSex.Text = "Pohlaví:"
        '
        'cboxPersonSex
        '
        Me.cboxPersonSex.FormattingEnabled = True
        Me.cboxPersonSex.Location = New System.Drawing.Point(98, 46)
        Me.cboxPersonSex.Name = "cboxPersonSex"
        Me.cboxPersonSex.Size = New System.Drawing.Size(133, 21)
        Me.cboxPersonSex.TabIndex = 5
        '
        'checkBDIsNotKnow
        '
        Me.checkBDIsNotKnow.AutoSize = True
        Me.checkBDIsNotKnow.Location = New System.Drawing.Point(250, 23)
        Me.checkBDIsNotKnow.Name = "checkBDIsNotKnow"
        Me.checkBDIsNotKnow.Size = New System.Drawing.Size(82, 17)
        Me.checkBDIsNotKnow.TabIndex = 3
        Me.checkBDIsNotKnow.Text = "není známo"
        Me.checkBDIsNotKnow.UseVisualStyleBackColor = True
        '
        'lblBirthDate
        '
        Me.lblBirthDate.AutoSize = True
        Me.lblBirthDate.Location = New System.Drawing.Point(6, 24)
        Me.lblBirthDate.Name = "lblBirthDate"
        Me.lblBirthDate.Size = New System.Drawing.Size(86, 13)
        Me.lblBirthDate.TabIndex = 1
        Me.lblBirthDate.Text = "Datum narození:"
        '
        'dtppersonBirthDate
        '
        Me.dtppersonBirthDate.Location = New System.Drawing.Point(98, 20)
        Me.dtppersonBirthDate.Name = "dtppersonBirthDate"
        Me.dtppersonBirthDate.Size = New System.Drawing.Size(133, 20)
        Me.dtppersonBirthDate.TabIndex = 4
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 195)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(28, 13)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "Info."
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(295, 184)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 12
        '
        'frmAddNewPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 225)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.gboxOtherPersonData)
        Me.Controls.Add(Me.gboxPersonName)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddNewPerson"
        Me.Text = "Nová osoba do systému"
        Me.gboxPersonName.ResumeLayout(False)
        Me.gboxPersonName.PerformLayout()
        Me.gboxOtherPersonData.ResumeLayout(False)
        Me.gboxOtherPersonData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents btnNextFirstName As System.Windows.Forms.Button
    Friend WithEvents btnNextSurname As System.Windows.Forms.Button
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipManager As System.Windows.Forms.ToolTip
    Friend WithEvents gboxPersonName As System.Windows.Forms.GroupBox
    Friend WithEvents gboxOtherPersonData As System.Windows.Forms.GroupBox
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents cboxPersonSex As System.Windows.Forms.ComboBox
    Friend WithEvents checkBDIsNotKnow As System.Windows.Forms.CheckBox
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents dtppersonBirthDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
End Class
