<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateRelationShip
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
        Me.UcSelectedPrison1 = New VISitor.ucSelectedPrison()
        Me.UcSelectPerson1 = New VISitor.ucSelectPerson()
        Me.UcPersonAdress1 = New VISitor.ucPersonAdress()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gboxRelationShip = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboxRelationShips = New System.Windows.Forms.ComboBox()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.gboxRelationShip.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcSelectedPrison1
        '
        Me.UcSelectedPrison1.GroupTitle = "Osoba vězně"
        Me.UcSelectedPrison1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectedPrison1.Name = "UcSelectedPrison1"
        Me.UcSelectedPrison1.SelectedPrison = Nothing
        Me.UcSelectedPrison1.Size = New System.Drawing.Size(510, 119)
        Me.UcSelectedPrison1.TabIndex = 0
        '
        'UcSelectPerson1
        '
        Me.UcSelectPerson1.CanAddNewPerson = True
        Me.UcSelectPerson1.CanEditPerson = True
        Me.UcSelectPerson1.GroupBoxTitle = "Osoba v definovaném vztahu s osobou vězně"
        Me.UcSelectPerson1.Location = New System.Drawing.Point(12, 137)
        Me.UcSelectPerson1.Name = "UcSelectPerson1"
        Me.UcSelectPerson1.SelectedPerson = Nothing
        Me.UcSelectPerson1.Size = New System.Drawing.Size(510, 89)
        Me.UcSelectPerson1.TabIndex = 1
        '
        'UcPersonAdress1
        '
        Me.UcPersonAdress1.AdressofPerson = Nothing
        Me.UcPersonAdress1.CanAddNewAdress = True
        Me.UcPersonAdress1.GroupBoxTitle = "Adresa osoby ve vztahu s osobou vězně"
        Me.UcPersonAdress1.Location = New System.Drawing.Point(12, 232)
        Me.UcPersonAdress1.Name = "UcPersonAdress1"
        Me.UcPersonAdress1.Size = New System.Drawing.Size(510, 91)
        Me.UcPersonAdress1.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(443, 404)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Uložit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(362, 404)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 417)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.Text = "Informace"
        '
        'gboxRelationShip
        '
        Me.gboxRelationShip.Controls.Add(Me.Label1)
        Me.gboxRelationShip.Controls.Add(Me.cboxRelationShips)
        Me.gboxRelationShip.Location = New System.Drawing.Point(12, 329)
        Me.gboxRelationShip.Name = "gboxRelationShip"
        Me.gboxRelationShip.Size = New System.Drawing.Size(510, 56)
        Me.gboxRelationShip.TabIndex = 6
        Me.gboxRelationShip.TabStop = False
        Me.gboxRelationShip.Text = "Specifikace vztahu mezi osobami"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Označení vztahu:"
        '
        'cboxRelationShips
        '
        Me.cboxRelationShips.FormattingEnabled = True
        Me.cboxRelationShips.Location = New System.Drawing.Point(105, 19)
        Me.cboxRelationShips.Name = "cboxRelationShips"
        Me.cboxRelationShips.Size = New System.Drawing.Size(121, 21)
        Me.cboxRelationShips.TabIndex = 0
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(324, 398)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 7
        Me.UcErrIcon1.Visible = False
        '
        'frmCreateRelationShip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 439)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.gboxRelationShip)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.UcPersonAdress1)
        Me.Controls.Add(Me.UcSelectPerson1)
        Me.Controls.Add(Me.UcSelectedPrison1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateRelationShip"
        Me.ShowInTaskbar = False
        Me.Text = "Definice vztahu mezi osobami"
        Me.gboxRelationShip.ResumeLayout(False)
        Me.gboxRelationShip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcSelectedPrison1 As VISitor.ucSelectedPrison
    Friend WithEvents UcSelectPerson1 As VISitor.ucSelectPerson
    Friend WithEvents UcPersonAdress1 As VISitor.ucPersonAdress
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents gboxRelationShip As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboxRelationShips As System.Windows.Forms.ComboBox
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
End Class
