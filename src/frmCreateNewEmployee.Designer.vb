<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewEmployee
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
        Me.gboxEmployment = New System.Windows.Forms.GroupBox()
        Me.lblEmployClassLabel = New System.Windows.Forms.Label()
        Me.cboxEmployClass = New System.Windows.Forms.ComboBox()
        Me.btnSaveNewEmployee = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gboxMorePersonInfo = New System.Windows.Forms.GroupBox()
        Me.cboxTitulPred = New System.Windows.Forms.ComboBox()
        Me.cboxTitulZa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UcSelectPerson1 = New VISitor.ucSelectPerson()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.gboxEmployment.SuspendLayout()
        Me.gboxMorePersonInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxEmployment
        '
        Me.gboxEmployment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxEmployment.Controls.Add(Me.lblEmployClassLabel)
        Me.gboxEmployment.Controls.Add(Me.cboxEmployClass)
        Me.gboxEmployment.Location = New System.Drawing.Point(12, 177)
        Me.gboxEmployment.Name = "gboxEmployment"
        Me.gboxEmployment.Size = New System.Drawing.Size(510, 64)
        Me.gboxEmployment.TabIndex = 1
        Me.gboxEmployment.TabStop = False
        Me.gboxEmployment.Text = "Parametry zaměstnance"
        '
        'lblEmployClassLabel
        '
        Me.lblEmployClassLabel.AutoSize = True
        Me.lblEmployClassLabel.Location = New System.Drawing.Point(6, 34)
        Me.lblEmployClassLabel.Name = "lblEmployClassLabel"
        Me.lblEmployClassLabel.Size = New System.Drawing.Size(99, 13)
        Me.lblEmployClassLabel.TabIndex = 1
        Me.lblEmployClassLabel.Text = "Pracovní zařazení:"
        '
        'cboxEmployClass
        '
        Me.cboxEmployClass.FormattingEnabled = True
        Me.cboxEmployClass.Location = New System.Drawing.Point(111, 31)
        Me.cboxEmployClass.Name = "cboxEmployClass"
        Me.cboxEmployClass.Size = New System.Drawing.Size(140, 21)
        Me.cboxEmployClass.TabIndex = 0
        '
        'btnSaveNewEmployee
        '
        Me.btnSaveNewEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveNewEmployee.Location = New System.Drawing.Point(443, 272)
        Me.btnSaveNewEmployee.Name = "btnSaveNewEmployee"
        Me.btnSaveNewEmployee.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveNewEmployee.TabIndex = 2
        Me.btnSaveNewEmployee.Text = "Uložit"
        Me.btnSaveNewEmployee.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(362, 272)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 3
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(13, 272)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(343, 23)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Informace"
        '
        'gboxMorePersonInfo
        '
        Me.gboxMorePersonInfo.Controls.Add(Me.cboxTitulPred)
        Me.gboxMorePersonInfo.Controls.Add(Me.cboxTitulZa)
        Me.gboxMorePersonInfo.Controls.Add(Me.Label3)
        Me.gboxMorePersonInfo.Controls.Add(Me.Label2)
        Me.gboxMorePersonInfo.Location = New System.Drawing.Point(12, 107)
        Me.gboxMorePersonInfo.Name = "gboxMorePersonInfo"
        Me.gboxMorePersonInfo.Size = New System.Drawing.Size(506, 64)
        Me.gboxMorePersonInfo.TabIndex = 5
        Me.gboxMorePersonInfo.TabStop = False
        Me.gboxMorePersonInfo.Text = "Více informací"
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
        Me.cboxTitulZa.Location = New System.Drawing.Point(350, 19)
        Me.cboxTitulZa.Name = "cboxTitulZa"
        Me.cboxTitulZa.Size = New System.Drawing.Size(121, 21)
        Me.cboxTitulZa.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(261, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Titul za jménem:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Titul před jménem:"
        '
        'UcSelectPerson1
        '
        Me.UcSelectPerson1.GroupBoxTitle = "Osoba zaměstnance"
        Me.UcSelectPerson1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectPerson1.Name = "UcSelectPerson1"
        Me.UcSelectPerson1.SelectedPerson = Nothing
        Me.UcSelectPerson1.Size = New System.Drawing.Size(518, 89)
        Me.UcSelectPerson1.TabIndex = 0
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(309, 263)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 6
        Me.UcErrIcon1.Visible = False
        '
        'frmCreateNewEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 307)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.gboxMorePersonInfo)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnSaveNewEmployee)
        Me.Controls.Add(Me.gboxEmployment)
        Me.Controls.Add(Me.UcSelectPerson1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateNewEmployee"
        Me.Text = "Vytvoření nového zaměstnance"
        Me.gboxEmployment.ResumeLayout(False)
        Me.gboxEmployment.PerformLayout()
        Me.gboxMorePersonInfo.ResumeLayout(False)
        Me.gboxMorePersonInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcSelectPerson1 As VISitor.ucSelectPerson
    Friend WithEvents gboxEmployment As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveNewEmployee As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents lblEmployClassLabel As System.Windows.Forms.Label
    Friend WithEvents cboxEmployClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents gboxMorePersonInfo As System.Windows.Forms.GroupBox
    Friend WithEvents cboxTitulPred As System.Windows.Forms.ComboBox
    Friend WithEvents cboxTitulZa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UcErrIcon1 As ucErrIcon
End Class
