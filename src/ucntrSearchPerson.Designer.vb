<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucntrSearchPerson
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
        Me.txtPrijmeni = New System.Windows.Forms.TextBox()
        Me.dtpDatumNarozeni = New System.Windows.Forms.DateTimePicker()
        Me.btnSearchNow = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtJmeno = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gboxSex = New System.Windows.Forms.GroupBox()
        Me.rbtnPersonIsMale = New System.Windows.Forms.RadioButton()
        Me.rbtnPersonIsFemale = New System.Windows.Forms.RadioButton()
        Me.rbtnPersonIsAnySex = New System.Windows.Forms.RadioButton()
        Me.gboxBasic = New System.Windows.Forms.GroupBox()
        Me.gboxPrison = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboxPrisonStatus = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrisonRoom = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboxSubPrisonType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboxMainPrisonType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrisonHouseSection = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVISid = New System.Windows.Forms.TextBox()
        Me.gboxEmployee = New System.Windows.Forms.GroupBox()
        Me.checkIsArmed = New System.Windows.Forms.CheckBox()
        Me.checkIsCivil = New System.Windows.Forms.CheckBox()
        Me.cboxSluzebniHodnost = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboxEmplClass = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboxHodnost = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmployKod = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.gboxValidity = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.gboxUser = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboxUserType = New System.Windows.Forms.ComboBox()
        Me.btnClearAllControls = New System.Windows.Forms.Button()
        Me.btnLoadPreviousParam = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnLoadNextParam = New System.Windows.Forms.Button()
        Me.gboxSex.SuspendLayout()
        Me.gboxBasic.SuspendLayout()
        Me.gboxPrison.SuspendLayout()
        Me.gboxEmployee.SuspendLayout()
        Me.gboxValidity.SuspendLayout()
        Me.gboxUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPrijmeni
        '
        Me.txtPrijmeni.Location = New System.Drawing.Point(93, 21)
        Me.txtPrijmeni.Name = "txtPrijmeni"
        Me.txtPrijmeni.Size = New System.Drawing.Size(115, 20)
        Me.txtPrijmeni.TabIndex = 0
        '
        'dtpDatumNarozeni
        '
        Me.dtpDatumNarozeni.Checked = False
        Me.dtpDatumNarozeni.Location = New System.Drawing.Point(561, 17)
        Me.dtpDatumNarozeni.Name = "dtpDatumNarozeni"
        Me.dtpDatumNarozeni.ShowCheckBox = True
        Me.dtpDatumNarozeni.Size = New System.Drawing.Size(121, 20)
        Me.dtpDatumNarozeni.TabIndex = 1
        '
        'btnSearchNow
        '
        Me.btnSearchNow.Location = New System.Drawing.Point(697, 21)
        Me.btnSearchNow.Name = "btnSearchNow"
        Me.btnSearchNow.Size = New System.Drawing.Size(75, 49)
        Me.btnSearchNow.TabIndex = 2
        Me.btnSearchNow.Text = "Hledat"
        Me.btnSearchNow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Příjmení:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Jméno:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJmeno
        '
        Me.txtJmeno.Location = New System.Drawing.Point(322, 21)
        Me.txtJmeno.Name = "txtJmeno"
        Me.txtJmeno.Size = New System.Drawing.Size(121, 20)
        Me.txtJmeno.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(469, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Datum narození:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gboxSex
        '
        Me.gboxSex.Controls.Add(Me.rbtnPersonIsMale)
        Me.gboxSex.Controls.Add(Me.rbtnPersonIsFemale)
        Me.gboxSex.Controls.Add(Me.rbtnPersonIsAnySex)
        Me.gboxSex.Location = New System.Drawing.Point(3, 79)
        Me.gboxSex.Name = "gboxSex"
        Me.gboxSex.Size = New System.Drawing.Size(688, 47)
        Me.gboxSex.TabIndex = 2
        Me.gboxSex.TabStop = False
        Me.gboxSex.Tag = "PANEL4SEARCH"
        Me.gboxSex.Text = "Pohlaví"
        '
        'rbtnPersonIsMale
        '
        Me.rbtnPersonIsMale.AutoSize = True
        Me.rbtnPersonIsMale.Location = New System.Drawing.Point(198, 19)
        Me.rbtnPersonIsMale.Name = "rbtnPersonIsMale"
        Me.rbtnPersonIsMale.Size = New System.Drawing.Size(44, 17)
        Me.rbtnPersonIsMale.TabIndex = 2
        Me.rbtnPersonIsMale.TabStop = True
        Me.rbtnPersonIsMale.Text = "muž"
        Me.rbtnPersonIsMale.UseVisualStyleBackColor = True
        '
        'rbtnPersonIsFemale
        '
        Me.rbtnPersonIsFemale.AutoSize = True
        Me.rbtnPersonIsFemale.Location = New System.Drawing.Point(285, 19)
        Me.rbtnPersonIsFemale.Name = "rbtnPersonIsFemale"
        Me.rbtnPersonIsFemale.Size = New System.Drawing.Size(48, 17)
        Me.rbtnPersonIsFemale.TabIndex = 1
        Me.rbtnPersonIsFemale.TabStop = True
        Me.rbtnPersonIsFemale.Text = "žena"
        Me.rbtnPersonIsFemale.UseVisualStyleBackColor = True
        '
        'rbtnPersonIsAnySex
        '
        Me.rbtnPersonIsAnySex.AutoSize = True
        Me.rbtnPersonIsAnySex.Location = New System.Drawing.Point(71, 19)
        Me.rbtnPersonIsAnySex.Name = "rbtnPersonIsAnySex"
        Me.rbtnPersonIsAnySex.Size = New System.Drawing.Size(85, 17)
        Me.rbtnPersonIsAnySex.TabIndex = 0
        Me.rbtnPersonIsAnySex.TabStop = True
        Me.rbtnPersonIsAnySex.Text = "Nerozhoduje"
        Me.rbtnPersonIsAnySex.UseVisualStyleBackColor = True
        '
        'gboxBasic
        '
        Me.gboxBasic.Controls.Add(Me.Label1)
        Me.gboxBasic.Controls.Add(Me.txtPrijmeni)
        Me.gboxBasic.Controls.Add(Me.dtpDatumNarozeni)
        Me.gboxBasic.Controls.Add(Me.Label2)
        Me.gboxBasic.Controls.Add(Me.Label3)
        Me.gboxBasic.Controls.Add(Me.txtJmeno)
        Me.gboxBasic.Location = New System.Drawing.Point(3, 14)
        Me.gboxBasic.Name = "gboxBasic"
        Me.gboxBasic.Size = New System.Drawing.Size(688, 59)
        Me.gboxBasic.TabIndex = 1
        Me.gboxBasic.TabStop = False
        Me.gboxBasic.Tag = "PANEL4SEARCH"
        Me.gboxBasic.Text = "Základní údaje"
        '
        'gboxPrison
        '
        Me.gboxPrison.Controls.Add(Me.Label10)
        Me.gboxPrison.Controls.Add(Me.cboxPrisonStatus)
        Me.gboxPrison.Controls.Add(Me.Label8)
        Me.gboxPrison.Controls.Add(Me.txtPrisonRoom)
        Me.gboxPrison.Controls.Add(Me.Label7)
        Me.gboxPrison.Controls.Add(Me.cboxSubPrisonType)
        Me.gboxPrison.Controls.Add(Me.Label6)
        Me.gboxPrison.Controls.Add(Me.cboxMainPrisonType)
        Me.gboxPrison.Controls.Add(Me.Label5)
        Me.gboxPrison.Controls.Add(Me.txtPrisonHouseSection)
        Me.gboxPrison.Controls.Add(Me.Label4)
        Me.gboxPrison.Controls.Add(Me.txtVISid)
        Me.gboxPrison.Location = New System.Drawing.Point(3, 132)
        Me.gboxPrison.Name = "gboxPrison"
        Me.gboxPrison.Size = New System.Drawing.Size(688, 79)
        Me.gboxPrison.TabIndex = 11
        Me.gboxPrison.TabStop = False
        Me.gboxPrison.Tag = "PANEL4SEARCH"
        Me.gboxPrison.Text = "Vězeň"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Stav záznamu:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxPrisonStatus
        '
        Me.cboxPrisonStatus.FormattingEnabled = True
        Me.cboxPrisonStatus.Location = New System.Drawing.Point(93, 45)
        Me.cboxPrisonStatus.Name = "cboxPrisonStatus"
        Me.cboxPrisonStatus.Size = New System.Drawing.Size(115, 21)
        Me.cboxPrisonStatus.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(483, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Ložnice/cela:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrisonRoom
        '
        Me.txtPrisonRoom.Location = New System.Drawing.Point(561, 45)
        Me.txtPrisonRoom.Name = "txtPrisonRoom"
        Me.txtPrisonRoom.Size = New System.Drawing.Size(121, 20)
        Me.txtPrisonRoom.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(485, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Typ věznění:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxSubPrisonType
        '
        Me.cboxSubPrisonType.FormattingEnabled = True
        Me.cboxSubPrisonType.Location = New System.Drawing.Point(561, 18)
        Me.cboxSubPrisonType.Name = "cboxSubPrisonType"
        Me.cboxSubPrisonType.Size = New System.Drawing.Size(121, 21)
        Me.cboxSubPrisonType.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(225, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Důvod věznění:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxMainPrisonType
        '
        Me.cboxMainPrisonType.FormattingEnabled = True
        Me.cboxMainPrisonType.Location = New System.Drawing.Point(322, 18)
        Me.cboxMainPrisonType.Name = "cboxMainPrisonType"
        Me.cboxMainPrisonType.Size = New System.Drawing.Size(121, 21)
        Me.cboxMainPrisonType.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(255, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Oddělení:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrisonHouseSection
        '
        Me.txtPrisonHouseSection.Location = New System.Drawing.Point(322, 45)
        Me.txtPrisonHouseSection.Name = "txtPrisonHouseSection"
        Me.txtPrisonHouseSection.Size = New System.Drawing.Size(121, 20)
        Me.txtPrisonHouseSection.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "VIS kód:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVISid
        '
        Me.txtVISid.Location = New System.Drawing.Point(93, 19)
        Me.txtVISid.Name = "txtVISid"
        Me.txtVISid.Size = New System.Drawing.Size(115, 20)
        Me.txtVISid.TabIndex = 1
        '
        'gboxEmployee
        '
        Me.gboxEmployee.Controls.Add(Me.checkIsArmed)
        Me.gboxEmployee.Controls.Add(Me.checkIsCivil)
        Me.gboxEmployee.Controls.Add(Me.cboxSluzebniHodnost)
        Me.gboxEmployee.Controls.Add(Me.Label9)
        Me.gboxEmployee.Controls.Add(Me.cboxEmplClass)
        Me.gboxEmployee.Controls.Add(Me.Label11)
        Me.gboxEmployee.Controls.Add(Me.cboxHodnost)
        Me.gboxEmployee.Controls.Add(Me.Label12)
        Me.gboxEmployee.Controls.Add(Me.Label13)
        Me.gboxEmployee.Controls.Add(Me.txtEmployKod)
        Me.gboxEmployee.Location = New System.Drawing.Point(3, 217)
        Me.gboxEmployee.Name = "gboxEmployee"
        Me.gboxEmployee.Size = New System.Drawing.Size(688, 78)
        Me.gboxEmployee.TabIndex = 13
        Me.gboxEmployee.TabStop = False
        Me.gboxEmployee.Tag = "PANEL4SEARCH"
        Me.gboxEmployee.Text = "Zaměstnanec"
        '
        'checkIsArmed
        '
        Me.checkIsArmed.AutoSize = True
        Me.checkIsArmed.Location = New System.Drawing.Point(561, 49)
        Me.checkIsArmed.Name = "checkIsArmed"
        Me.checkIsArmed.Size = New System.Drawing.Size(110, 17)
        Me.checkIsArmed.TabIndex = 13
        Me.checkIsArmed.Text = "Příslušník VS ČR"
        Me.checkIsArmed.UseVisualStyleBackColor = True
        '
        'checkIsCivil
        '
        Me.checkIsCivil.AutoSize = True
        Me.checkIsCivil.Location = New System.Drawing.Point(322, 49)
        Me.checkIsCivil.Name = "checkIsCivil"
        Me.checkIsCivil.Size = New System.Drawing.Size(121, 17)
        Me.checkIsCivil.TabIndex = 12
        Me.checkIsCivil.Text = "Civilní zaměstnanec"
        Me.checkIsCivil.UseVisualStyleBackColor = True
        '
        'cboxSluzebniHodnost
        '
        Me.cboxSluzebniHodnost.FormattingEnabled = True
        Me.cboxSluzebniHodnost.Location = New System.Drawing.Point(561, 19)
        Me.cboxSluzebniHodnost.Name = "cboxSluzebniHodnost"
        Me.cboxSluzebniHodnost.Size = New System.Drawing.Size(121, 21)
        Me.cboxSluzebniHodnost.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(464, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Služební hodnost:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxEmplClass
        '
        Me.cboxEmplClass.FormattingEnabled = True
        Me.cboxEmplClass.Location = New System.Drawing.Point(93, 45)
        Me.cboxEmplClass.Name = "cboxEmplClass"
        Me.cboxEmplClass.Size = New System.Drawing.Size(115, 21)
        Me.cboxEmplClass.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Zařazení:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboxHodnost
        '
        Me.cboxHodnost.FormattingEnabled = True
        Me.cboxHodnost.Location = New System.Drawing.Point(322, 19)
        Me.cboxHodnost.Name = "cboxHodnost"
        Me.cboxHodnost.Size = New System.Drawing.Size(121, 21)
        Me.cboxHodnost.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(259, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Hodnost:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(58, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Kód:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmployKod
        '
        Me.txtEmployKod.Location = New System.Drawing.Point(93, 19)
        Me.txtEmployKod.Name = "txtEmployKod"
        Me.txtEmployKod.Size = New System.Drawing.Size(115, 20)
        Me.txtEmployKod.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(93, 23)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Platný"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'gboxValidity
        '
        Me.gboxValidity.Controls.Add(Me.DateTimePicker2)
        Me.gboxValidity.Controls.Add(Me.Label15)
        Me.gboxValidity.Controls.Add(Me.Label14)
        Me.gboxValidity.Controls.Add(Me.DateTimePicker1)
        Me.gboxValidity.Controls.Add(Me.CheckBox2)
        Me.gboxValidity.Controls.Add(Me.CheckBox1)
        Me.gboxValidity.Location = New System.Drawing.Point(3, 351)
        Me.gboxValidity.Name = "gboxValidity"
        Me.gboxValidity.Size = New System.Drawing.Size(688, 82)
        Me.gboxValidity.TabIndex = 14
        Me.gboxValidity.TabStop = False
        Me.gboxValidity.Tag = "PANEL4SEARCH"
        Me.gboxValidity.Text = "Platnost"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(322, 45)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowCheckBox = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(134, 20)
        Me.DateTimePicker2.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(255, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Platnost do:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(262, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Platný od:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(322, 19)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(134, 20)
        Me.DateTimePicker1.TabIndex = 15
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(93, 46)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "Stále platný"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'gboxUser
        '
        Me.gboxUser.Controls.Add(Me.Label16)
        Me.gboxUser.Controls.Add(Me.cboxUserType)
        Me.gboxUser.Location = New System.Drawing.Point(3, 439)
        Me.gboxUser.Name = "gboxUser"
        Me.gboxUser.Size = New System.Drawing.Size(688, 55)
        Me.gboxUser.TabIndex = 15
        Me.gboxUser.TabStop = False
        Me.gboxUser.Tag = "PANEL4SEARCH"
        Me.gboxUser.Text = "Uživatel"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Typ uživatele:"
        '
        'cboxUserType
        '
        Me.cboxUserType.FormattingEnabled = True
        Me.cboxUserType.Location = New System.Drawing.Point(93, 19)
        Me.cboxUserType.Name = "cboxUserType"
        Me.cboxUserType.Size = New System.Drawing.Size(115, 21)
        Me.cboxUserType.TabIndex = 0
        '
        'btnClearAllControls
        '
        Me.btnClearAllControls.Location = New System.Drawing.Point(697, 79)
        Me.btnClearAllControls.Name = "btnClearAllControls"
        Me.btnClearAllControls.Size = New System.Drawing.Size(75, 21)
        Me.btnClearAllControls.TabIndex = 16
        Me.btnClearAllControls.Text = "Vyčistit"
        Me.btnClearAllControls.UseVisualStyleBackColor = True
        '
        'btnLoadPreviousParam
        '
        Me.btnLoadPreviousParam.Location = New System.Drawing.Point(697, 106)
        Me.btnLoadPreviousParam.Name = "btnLoadPreviousParam"
        Me.btnLoadPreviousParam.Size = New System.Drawing.Size(75, 23)
        Me.btnLoadPreviousParam.TabIndex = 17
        Me.btnLoadPreviousParam.Text = "Předchozí"
        Me.btnLoadPreviousParam.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(3, 497)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(45, 13)
        Me.lblInfo.TabIndex = 18
        Me.lblInfo.Text = "Label10"
        '
        'btnLoadNextParam
        '
        Me.btnLoadNextParam.Location = New System.Drawing.Point(697, 135)
        Me.btnLoadNextParam.Name = "btnLoadNextParam"
        Me.btnLoadNextParam.Size = New System.Drawing.Size(75, 23)
        Me.btnLoadNextParam.TabIndex = 19
        Me.btnLoadNextParam.Text = "Následující"
        Me.btnLoadNextParam.UseVisualStyleBackColor = True
        '
        'ucntrSearchPerson
        '
        Me.AccessibleName = "ucntrSearchPerson"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnLoadNextParam)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnLoadPreviousParam)
        Me.Controls.Add(Me.btnClearAllControls)
        Me.Controls.Add(Me.gboxUser)
        Me.Controls.Add(Me.gboxValidity)
        Me.Controls.Add(Me.gboxEmployee)
        Me.Controls.Add(Me.gboxPrison)
        Me.Controls.Add(Me.gboxBasic)
        Me.Controls.Add(Me.gboxSex)
        Me.Controls.Add(Me.btnSearchNow)
        Me.Name = "ucntrSearchPerson"
        Me.Size = New System.Drawing.Size(784, 272)
        Me.gboxSex.ResumeLayout(False)
        Me.gboxSex.PerformLayout()
        Me.gboxBasic.ResumeLayout(False)
        Me.gboxBasic.PerformLayout()
        Me.gboxPrison.ResumeLayout(False)
        Me.gboxPrison.PerformLayout()
        Me.gboxEmployee.ResumeLayout(False)
        Me.gboxEmployee.PerformLayout()
        Me.gboxValidity.ResumeLayout(False)
        Me.gboxValidity.PerformLayout()
        Me.gboxUser.ResumeLayout(False)
        Me.gboxUser.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPrijmeni As System.Windows.Forms.TextBox
    Friend WithEvents dtpDatumNarozeni As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearchNow As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtJmeno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gboxSex As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPersonIsMale As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPersonIsFemale As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPersonIsAnySex As System.Windows.Forms.RadioButton
    Friend WithEvents gboxBasic As System.Windows.Forms.GroupBox
    Friend WithEvents gboxPrison As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPrisonRoom As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboxSubPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboxMainPrisonType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrisonHouseSection As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVISid As System.Windows.Forms.TextBox
    Friend WithEvents gboxEmployee As System.Windows.Forms.GroupBox
    Friend WithEvents cboxEmplClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboxHodnost As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmployKod As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents gboxValidity As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents gboxUser As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboxUserType As System.Windows.Forms.ComboBox
    Friend WithEvents btnClearAllControls As System.Windows.Forms.Button
    Friend WithEvents cboxSluzebniHodnost As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents checkIsArmed As System.Windows.Forms.CheckBox
    Friend WithEvents checkIsCivil As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoadPreviousParam As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnLoadNextParam As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboxPrisonStatus As System.Windows.Forms.ComboBox

End Class
