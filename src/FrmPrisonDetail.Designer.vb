<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrisonDetail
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
        Me.tcOuska = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UcPersonTitul1 = New VISitor.ucPersonTitul()
        Me.UcPersonBirthDate1 = New VISitor.ucPersonBirthDate()
        Me.UcPersonName1 = New VISitor.ucPersonName()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboxPrisonStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gboxIdentifikace = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVISkod = New System.Windows.Forms.TextBox()
        Me.gboxPrisonMoving = New System.Windows.Forms.GroupBox()
        Me.cboxDepartment = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboxRoom = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPrisonTypeInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboxPrisonType = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UcMarqueOfPrisonFotos1 = New VISitor.ucMarqueOfPrisonFotos()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnNewVisit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lviewVisits = New System.Windows.Forms.ListView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnRemoveRelativePerson = New System.Windows.Forms.Button()
        Me.btnAddNewRelativePerson = New System.Windows.Forms.Button()
        Me.gboxRelatives = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboxAdressType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboxRelationShip = New System.Windows.Forms.ComboBox()
        Me.UcPersonAdress1 = New VISitor.ucPersonAdress()
        Me.lboxRelatives = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnNewPrison = New System.Windows.Forms.Button()
        Me.UcPrisonFoto1 = New VISitor.ucPrisonFoto()
        Me.UcSelectedPrison1 = New VISitor.ucSelectedPrison()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.tcOuska.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gboxIdentifikace.SuspendLayout()
        Me.gboxPrisonMoving.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.gboxRelatives.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcOuska
        '
        Me.tcOuska.Controls.Add(Me.TabPage1)
        Me.tcOuska.Controls.Add(Me.TabPage2)
        Me.tcOuska.Controls.Add(Me.TabPage3)
        Me.tcOuska.Controls.Add(Me.TabPage4)
        Me.tcOuska.Controls.Add(Me.TabPage5)
        Me.tcOuska.Location = New System.Drawing.Point(12, 168)
        Me.tcOuska.Name = "tcOuska"
        Me.tcOuska.SelectedIndex = 0
        Me.tcOuska.Size = New System.Drawing.Size(728, 266)
        Me.tcOuska.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.UcPersonTitul1)
        Me.TabPage1.Controls.Add(Me.UcPersonBirthDate1)
        Me.TabPage1.Controls.Add(Me.UcPersonName1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(720, 240)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informace o osobě"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'UcPersonTitul1
        '
        Me.UcPersonTitul1.GroupBoxCaption = "Vzdělání"
        Me.UcPersonTitul1.Location = New System.Drawing.Point(340, 104)
        Me.UcPersonTitul1.Name = "UcPersonTitul1"
        Me.UcPersonTitul1.Person = Nothing
        Me.UcPersonTitul1.Size = New System.Drawing.Size(246, 81)
        Me.UcPersonTitul1.TabIndex = 3
        '
        'UcPersonBirthDate1
        '
        Me.UcPersonBirthDate1.GroupBoxLabel = "Datum narození"
        Me.UcPersonBirthDate1.Location = New System.Drawing.Point(340, 8)
        Me.UcPersonBirthDate1.Name = "UcPersonBirthDate1"
        Me.UcPersonBirthDate1.Person = Nothing
        Me.UcPersonBirthDate1.Size = New System.Drawing.Size(246, 90)
        Me.UcPersonBirthDate1.TabIndex = 2
        '
        'UcPersonName1
        '
        Me.UcPersonName1.GroupBoxLabel = "Jméno osoby"
        Me.UcPersonName1.Location = New System.Drawing.Point(6, 8)
        Me.UcPersonName1.Name = "UcPersonName1"
        Me.UcPersonName1.Person = Nothing
        Me.UcPersonName1.Size = New System.Drawing.Size(328, 90)
        Me.UcPersonName1.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.gboxIdentifikace)
        Me.TabPage2.Controls.Add(Me.gboxPrisonMoving)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(720, 240)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Informace o aktuální věznění"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboxPrisonStatus)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(473, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(218, 100)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stav vězně"
        '
        'cboxPrisonStatus
        '
        Me.cboxPrisonStatus.FormattingEnabled = True
        Me.cboxPrisonStatus.Location = New System.Drawing.Point(86, 26)
        Me.cboxPrisonStatus.Name = "cboxPrisonStatus"
        Me.cboxPrisonStatus.Size = New System.Drawing.Size(118, 21)
        Me.cboxPrisonStatus.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Stav vězně:"
        '
        'gboxIdentifikace
        '
        Me.gboxIdentifikace.Controls.Add(Me.Label2)
        Me.gboxIdentifikace.Controls.Add(Me.txtVISkod)
        Me.gboxIdentifikace.Location = New System.Drawing.Point(240, 71)
        Me.gboxIdentifikace.Name = "gboxIdentifikace"
        Me.gboxIdentifikace.Size = New System.Drawing.Size(227, 100)
        Me.gboxIdentifikace.TabIndex = 14
        Me.gboxIdentifikace.TabStop = False
        Me.gboxIdentifikace.Text = "Identifikace pro VIS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Evidenční VIS kód:"
        '
        'txtVISkod
        '
        Me.txtVISkod.Location = New System.Drawing.Point(112, 27)
        Me.txtVISkod.Name = "txtVISkod"
        Me.txtVISkod.Size = New System.Drawing.Size(100, 20)
        Me.txtVISkod.TabIndex = 9
        '
        'gboxPrisonMoving
        '
        Me.gboxPrisonMoving.Controls.Add(Me.cboxDepartment)
        Me.gboxPrisonMoving.Controls.Add(Me.Label5)
        Me.gboxPrisonMoving.Controls.Add(Me.cboxRoom)
        Me.gboxPrisonMoving.Controls.Add(Me.Label3)
        Me.gboxPrisonMoving.Location = New System.Drawing.Point(6, 71)
        Me.gboxPrisonMoving.Name = "gboxPrisonMoving"
        Me.gboxPrisonMoving.Size = New System.Drawing.Size(225, 100)
        Me.gboxPrisonMoving.TabIndex = 13
        Me.gboxPrisonMoving.TabStop = False
        Me.gboxPrisonMoving.Text = "Umístění"
        '
        'cboxDepartment
        '
        Me.cboxDepartment.FormattingEnabled = True
        Me.cboxDepartment.Location = New System.Drawing.Point(69, 27)
        Me.cboxDepartment.Name = "cboxDepartment"
        Me.cboxDepartment.Size = New System.Drawing.Size(135, 21)
        Me.cboxDepartment.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Oddělení:"
        '
        'cboxRoom
        '
        Me.cboxRoom.FormattingEnabled = True
        Me.cboxRoom.Location = New System.Drawing.Point(69, 62)
        Me.cboxRoom.Name = "cboxRoom"
        Me.cboxRoom.Size = New System.Drawing.Size(135, 21)
        Me.cboxRoom.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Umístění:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblPrisonTypeInfo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboxPrisonType)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(685, 59)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Druh věznění"
        '
        'lblPrisonTypeInfo
        '
        Me.lblPrisonTypeInfo.AutoSize = True
        Me.lblPrisonTypeInfo.Location = New System.Drawing.Point(231, 23)
        Me.lblPrisonTypeInfo.Name = "lblPrisonTypeInfo"
        Me.lblPrisonTypeInfo.Size = New System.Drawing.Size(74, 13)
        Me.lblPrisonTypeInfo.TabIndex = 8
        Me.lblPrisonTypeInfo.Text = "Info typ vězně"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Druh věznění:"
        '
        'cboxPrisonType
        '
        Me.cboxPrisonType.FormattingEnabled = True
        Me.cboxPrisonType.Location = New System.Drawing.Point(90, 20)
        Me.cboxPrisonType.Name = "cboxPrisonType"
        Me.cboxPrisonType.Size = New System.Drawing.Size(135, 21)
        Me.cboxPrisonType.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.UcMarqueOfPrisonFotos1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(720, 240)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Fotografie"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'UcMarqueOfPrisonFotos1
        '
        Me.UcMarqueOfPrisonFotos1.Location = New System.Drawing.Point(3, 6)
        Me.UcMarqueOfPrisonFotos1.Name = "UcMarqueOfPrisonFotos1"
        Me.UcMarqueOfPrisonFotos1.PrisonsFotos = Nothing
        Me.UcMarqueOfPrisonFotos1.Size = New System.Drawing.Size(708, 218)
        Me.UcMarqueOfPrisonFotos1.TabIndex = 7
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnNewVisit)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(720, 240)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Návštěvy"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnNewVisit
        '
        Me.btnNewVisit.Location = New System.Drawing.Point(636, 211)
        Me.btnNewVisit.Name = "btnNewVisit"
        Me.btnNewVisit.Size = New System.Drawing.Size(75, 23)
        Me.btnNewVisit.TabIndex = 1
        Me.btnNewVisit.Text = "Nová"
        Me.btnNewVisit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lviewVisits)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(708, 199)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Přehled návštěv"
        '
        'lviewVisits
        '
        Me.lviewVisits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lviewVisits.Location = New System.Drawing.Point(3, 16)
        Me.lviewVisits.Name = "lviewVisits"
        Me.lviewVisits.Size = New System.Drawing.Size(702, 180)
        Me.lviewVisits.TabIndex = 0
        Me.lviewVisits.UseCompatibleStateImageBehavior = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnRemoveRelativePerson)
        Me.TabPage5.Controls.Add(Me.btnAddNewRelativePerson)
        Me.TabPage5.Controls.Add(Me.gboxRelatives)
        Me.TabPage5.Controls.Add(Me.lboxRelatives)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(720, 240)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Přibuzné osoby"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnRemoveRelativePerson
        '
        Me.btnRemoveRelativePerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveRelativePerson.Enabled = False
        Me.btnRemoveRelativePerson.Location = New System.Drawing.Point(558, 211)
        Me.btnRemoveRelativePerson.Name = "btnRemoveRelativePerson"
        Me.btnRemoveRelativePerson.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveRelativePerson.TabIndex = 3
        Me.btnRemoveRelativePerson.Text = "Zrušit vztah"
        Me.btnRemoveRelativePerson.UseVisualStyleBackColor = True
        '
        'btnAddNewRelativePerson
        '
        Me.btnAddNewRelativePerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNewRelativePerson.Location = New System.Drawing.Point(639, 211)
        Me.btnAddNewRelativePerson.Name = "btnAddNewRelativePerson"
        Me.btnAddNewRelativePerson.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNewRelativePerson.TabIndex = 2
        Me.btnAddNewRelativePerson.Text = "Nová osoba ve vztahu"
        Me.btnAddNewRelativePerson.UseVisualStyleBackColor = True
        '
        'gboxRelatives
        '
        Me.gboxRelatives.Controls.Add(Me.Label7)
        Me.gboxRelatives.Controls.Add(Me.cboxAdressType)
        Me.gboxRelatives.Controls.Add(Me.Label4)
        Me.gboxRelatives.Controls.Add(Me.cboxRelationShip)
        Me.gboxRelatives.Controls.Add(Me.UcPersonAdress1)
        Me.gboxRelatives.Location = New System.Drawing.Point(145, 6)
        Me.gboxRelatives.Name = "gboxRelatives"
        Me.gboxRelatives.Size = New System.Drawing.Size(569, 199)
        Me.gboxRelatives.TabIndex = 1
        Me.gboxRelatives.TabStop = False
        Me.gboxRelatives.Text = "Informace o osobě"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(71, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Typ adresy:"
        '
        'cboxAdressType
        '
        Me.cboxAdressType.FormattingEnabled = True
        Me.cboxAdressType.Location = New System.Drawing.Point(139, 50)
        Me.cboxAdressType.Name = "cboxAdressType"
        Me.cboxAdressType.Size = New System.Drawing.Size(138, 21)
        Me.cboxAdressType.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Vztah s osobou vězně:"
        '
        'cboxRelationShip
        '
        Me.cboxRelationShip.FormattingEnabled = True
        Me.cboxRelationShip.Location = New System.Drawing.Point(139, 23)
        Me.cboxRelationShip.Name = "cboxRelationShip"
        Me.cboxRelationShip.Size = New System.Drawing.Size(138, 21)
        Me.cboxRelationShip.TabIndex = 1
        '
        'UcPersonAdress1
        '
        Me.UcPersonAdress1.AdressofPerson = Nothing
        Me.UcPersonAdress1.CanAddNewAdress = False
        Me.UcPersonAdress1.GroupBoxTitle = "Adresa"
        Me.UcPersonAdress1.Location = New System.Drawing.Point(139, 77)
        Me.UcPersonAdress1.Name = "UcPersonAdress1"
        Me.UcPersonAdress1.Person = Nothing
        Me.UcPersonAdress1.Size = New System.Drawing.Size(424, 91)
        Me.UcPersonAdress1.TabIndex = 0
        '
        'lboxRelatives
        '
        Me.lboxRelatives.FormattingEnabled = True
        Me.lboxRelatives.Location = New System.Drawing.Point(6, 6)
        Me.lboxRelatives.Name = "lboxRelatives"
        Me.lboxRelatives.Size = New System.Drawing.Size(133, 225)
        Me.lboxRelatives.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(665, 439)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNewPrison
        '
        Me.btnNewPrison.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewPrison.Location = New System.Drawing.Point(12, 440)
        Me.btnNewPrison.Name = "btnNewPrison"
        Me.btnNewPrison.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPrison.TabIndex = 8
        Me.btnNewPrison.Text = "Nový vězeň"
        Me.btnNewPrison.UseVisualStyleBackColor = True
        '
        'UcPrisonFoto1
        '
        Me.UcPrisonFoto1.Location = New System.Drawing.Point(398, 12)
        Me.UcPrisonFoto1.Name = "UcPrisonFoto1"
        Me.UcPrisonFoto1.NewButtonEnable = False
        Me.UcPrisonFoto1.NewButtonVisible = False
        Me.UcPrisonFoto1.PrisonFoto = Nothing
        Me.UcPrisonFoto1.RemoveButtonEnable = False
        Me.UcPrisonFoto1.RemoveButtonVisible = False
        Me.UcPrisonFoto1.ReplaceButtonEnable = False
        Me.UcPrisonFoto1.ReplaceButtonVisible = False
        Me.UcPrisonFoto1.Size = New System.Drawing.Size(338, 150)
        Me.UcPrisonFoto1.TabIndex = 0
        '
        'UcSelectedPrison1
        '
        Me.UcSelectedPrison1.CanSelectAnotherPrison = True
        Me.UcSelectedPrison1.GroupTitle = "Vybraná osoba vězně"
        Me.UcSelectedPrison1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectedPrison1.Name = "UcSelectedPrison1"
        Me.UcSelectedPrison1.SelectedPrison = Nothing
        Me.UcSelectedPrison1.ShowButtonForSelectPrison = True
        Me.UcSelectedPrison1.Size = New System.Drawing.Size(380, 150)
        Me.UcSelectedPrison1.TabIndex = 4
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(627, 431)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 9
        Me.UcErrIcon1.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(93, 445)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "Informace"
        '
        'frmPrisonDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 465)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.btnNewPrison)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tcOuska)
        Me.Controls.Add(Me.UcPrisonFoto1)
        Me.Controls.Add(Me.UcSelectedPrison1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrisonDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detail vězně"
        Me.tcOuska.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gboxIdentifikace.ResumeLayout(False)
        Me.gboxIdentifikace.PerformLayout()
        Me.gboxPrisonMoving.ResumeLayout(False)
        Me.gboxPrisonMoving.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.gboxRelatives.ResumeLayout(False)
        Me.gboxRelatives.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcPersonName1 As VISitor.ucPersonName
    Friend WithEvents UcPersonBirthDate1 As VISitor.ucPersonBirthDate
    Friend WithEvents UcSelectedPrison1 As VISitor.ucSelectedPrison
    Friend WithEvents tcOuska As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents UcPersonTitul1 As VISitor.ucPersonTitul
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboxPrisonStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gboxIdentifikace As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtVISkod As System.Windows.Forms.TextBox
    Friend WithEvents gboxPrisonMoving As System.Windows.Forms.GroupBox
    Friend WithEvents cboxDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboxRoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPrisonTypeInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboxPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents UcPrisonFoto1 As VISitor.ucPrisonFoto
    Friend WithEvents UcMarqueOfPrisonFotos1 As VISitor.ucMarqueOfPrisonFotos
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lviewVisits As System.Windows.Forms.ListView
    Friend WithEvents btnNewVisit As System.Windows.Forms.Button
    Friend WithEvents btnRemoveRelativePerson As System.Windows.Forms.Button
    Friend WithEvents btnAddNewRelativePerson As System.Windows.Forms.Button
    Friend WithEvents gboxRelatives As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboxAdressType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboxRelationShip As System.Windows.Forms.ComboBox
    Friend WithEvents UcPersonAdress1 As VISitor.ucPersonAdress
    Friend WithEvents lboxRelatives As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNewPrison As System.Windows.Forms.Button
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents lblInfo As Label
End Class
