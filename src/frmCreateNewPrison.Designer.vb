<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewPrison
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.gboxPrisonData = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboxPrisonType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboxMainPrisonType = New System.Windows.Forms.ComboBox()
        Me.cboxPrisonSection = New System.Windows.Forms.ComboBox()
        Me.cboxPrisonRoom = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVISkod = New System.Windows.Forms.TextBox()
        Me.lblVISkod = New System.Windows.Forms.Label()
        Me.gboxMoving = New System.Windows.Forms.GroupBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcSelectPerson1 = New VISitor.ucSelectPerson()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.gboxPrisonData.SuspendLayout()
        Me.gboxMoving.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(445, 255)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Uložit"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(364, 255)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 2
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'gboxPrisonData
        '
        Me.gboxPrisonData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxPrisonData.Controls.Add(Me.Label3)
        Me.gboxPrisonData.Controls.Add(Me.cboxPrisonType)
        Me.gboxPrisonData.Controls.Add(Me.Label2)
        Me.gboxPrisonData.Controls.Add(Me.cboxMainPrisonType)
        Me.gboxPrisonData.Location = New System.Drawing.Point(16, 102)
        Me.gboxPrisonData.Name = "gboxPrisonData"
        Me.gboxPrisonData.Size = New System.Drawing.Size(508, 58)
        Me.gboxPrisonData.TabIndex = 3
        Me.gboxPrisonData.TabStop = False
        Me.gboxPrisonData.Text = "Typ věznění"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(252, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "podskupina:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxPrisonType
        '
        Me.cboxPrisonType.FormattingEnabled = True
        Me.cboxPrisonType.Location = New System.Drawing.Point(332, 21)
        Me.cboxPrisonType.Name = "cboxPrisonType"
        Me.cboxPrisonType.Size = New System.Drawing.Size(121, 21)
        Me.cboxPrisonType.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "typ vězně:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxMainPrisonType
        '
        Me.cboxMainPrisonType.FormattingEnabled = True
        Me.cboxMainPrisonType.Location = New System.Drawing.Point(89, 21)
        Me.cboxMainPrisonType.Name = "cboxMainPrisonType"
        Me.cboxMainPrisonType.Size = New System.Drawing.Size(121, 21)
        Me.cboxMainPrisonType.TabIndex = 0
        '
        'cboxPrisonSection
        '
        Me.cboxPrisonSection.FormattingEnabled = True
        Me.cboxPrisonSection.Location = New System.Drawing.Point(89, 19)
        Me.cboxPrisonSection.Name = "cboxPrisonSection"
        Me.cboxPrisonSection.Size = New System.Drawing.Size(121, 21)
        Me.cboxPrisonSection.TabIndex = 7
        '
        'cboxPrisonRoom
        '
        Me.cboxPrisonRoom.FormattingEnabled = True
        Me.cboxPrisonRoom.Location = New System.Drawing.Point(332, 19)
        Me.cboxPrisonRoom.Name = "cboxPrisonRoom"
        Me.cboxPrisonRoom.Size = New System.Drawing.Size(121, 21)
        Me.cboxPrisonRoom.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "oddělení:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(252, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "ložnice/cela:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVISkod
        '
        Me.txtVISkod.Location = New System.Drawing.Point(89, 46)
        Me.txtVISkod.Name = "txtVISkod"
        Me.txtVISkod.Size = New System.Drawing.Size(121, 20)
        Me.txtVISkod.TabIndex = 11
        '
        'lblVISkod
        '
        Me.lblVISkod.Location = New System.Drawing.Point(9, 44)
        Me.lblVISkod.Name = "lblVISkod"
        Me.lblVISkod.Size = New System.Drawing.Size(74, 23)
        Me.lblVISkod.TabIndex = 12
        Me.lblVISkod.Text = "VIS kód:"
        Me.lblVISkod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gboxMoving
        '
        Me.gboxMoving.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxMoving.Controls.Add(Me.lblVISkod)
        Me.gboxMoving.Controls.Add(Me.txtVISkod)
        Me.gboxMoving.Controls.Add(Me.Label5)
        Me.gboxMoving.Controls.Add(Me.Label4)
        Me.gboxMoving.Controls.Add(Me.cboxPrisonRoom)
        Me.gboxMoving.Controls.Add(Me.cboxPrisonSection)
        Me.gboxMoving.Location = New System.Drawing.Point(16, 168)
        Me.gboxMoving.Name = "gboxMoving"
        Me.gboxMoving.Size = New System.Drawing.Size(508, 78)
        Me.gboxMoving.TabIndex = 4
        Me.gboxMoving.TabStop = False
        Me.gboxMoving.Text = "Umístění"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Location = New System.Drawing.Point(13, 257)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(332, 21)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.Text = "Informace"
        '
        'UcSelectPerson1
        '
        Me.UcSelectPerson1.GroupBoxTitle = "Osoba vězně"
        Me.UcSelectPerson1.Location = New System.Drawing.Point(16, 7)
        Me.UcSelectPerson1.Name = "UcSelectPerson1"
        Me.UcSelectPerson1.SelectedPerson = Nothing
        Me.UcSelectPerson1.Size = New System.Drawing.Size(510, 89)
        Me.UcSelectPerson1.TabIndex = 7
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(326, 249)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 6
        Me.UcErrIcon1.Visible = False
        '
        'frmCreateNewPrison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 290)
        Me.Controls.Add(Me.UcSelectPerson1)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.gboxMoving)
        Me.Controls.Add(Me.gboxPrisonData)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateNewPrison"
        Me.Text = "Vytvoření nového vězně"
        Me.gboxPrisonData.ResumeLayout(False)
        Me.gboxMoving.ResumeLayout(False)
        Me.gboxMoving.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents gboxPrisonData As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboxPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboxMainPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents cboxPrisonSection As System.Windows.Forms.ComboBox
    Friend WithEvents cboxPrisonRoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVISkod As System.Windows.Forms.TextBox
    Friend WithEvents lblVISkod As System.Windows.Forms.Label
    Friend WithEvents gboxMoving As System.Windows.Forms.GroupBox
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents UcSelectPerson1 As VISitor.ucSelectPerson
End Class
