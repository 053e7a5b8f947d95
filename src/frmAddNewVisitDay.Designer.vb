<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddNewVisitDay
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.dtpDateOfVisitDay = New System.Windows.Forms.DateTimePicker()
        Me.cboxTypeOfVisits = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboxVisitForDepartment = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboxHeadMaster = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(360, 189)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Vytvořit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(279, 189)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 1
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'dtpDateOfVisitDay
        '
        Me.dtpDateOfVisitDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDateOfVisitDay.Location = New System.Drawing.Point(147, 17)
        Me.dtpDateOfVisitDay.Name = "dtpDateOfVisitDay"
        Me.dtpDateOfVisitDay.Size = New System.Drawing.Size(132, 20)
        Me.dtpDateOfVisitDay.TabIndex = 2
        '
        'cboxTypeOfVisits
        '
        Me.cboxTypeOfVisits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxTypeOfVisits.FormattingEnabled = True
        Me.cboxTypeOfVisits.Location = New System.Drawing.Point(147, 43)
        Me.cboxTypeOfVisits.Name = "cboxTypeOfVisits"
        Me.cboxTypeOfVisits.Size = New System.Drawing.Size(132, 21)
        Me.cboxTypeOfVisits.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Datum dne návštěv:"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(147, 126)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(288, 20)
        Me.txtNote.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Typ návštěv:"
        '
        'cboxVisitForDepartment
        '
        Me.cboxVisitForDepartment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxVisitForDepartment.FormattingEnabled = True
        Me.cboxVisitForDepartment.Location = New System.Drawing.Point(147, 70)
        Me.cboxVisitForDepartment.Name = "cboxVisitForDepartment"
        Me.cboxVisitForDepartment.Size = New System.Drawing.Size(132, 21)
        Me.cboxVisitForDepartment.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Návštěvy pro oddělení:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Poznámka:"
        '
        'cboxHeadMaster
        '
        Me.cboxHeadMaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxHeadMaster.FormattingEnabled = True
        Me.cboxHeadMaster.Location = New System.Drawing.Point(147, 99)
        Me.cboxHeadMaster.Name = "cboxHeadMaster"
        Me.cboxHeadMaster.Size = New System.Drawing.Size(214, 21)
        Me.cboxHeadMaster.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Vedoucí návštěv:"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Location = New System.Drawing.Point(12, 164)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(423, 22)
        Me.lblInfo.TabIndex = 12
        Me.lblInfo.Text = "Poznámka:"
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(241, 180)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 13
        Me.UcErrIcon1.Visible = False
        '
        'frmAddNewVisitDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 224)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboxHeadMaster)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboxVisitForDepartment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboxTypeOfVisits)
        Me.Controls.Add(Me.dtpDateOfVisitDay)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddNewVisitDay"
        Me.ShowInTaskbar = False
        Me.Text = "Nový den návštěv"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents dtpDateOfVisitDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboxTypeOfVisits As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboxVisitForDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboxHeadMaster As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
End Class
