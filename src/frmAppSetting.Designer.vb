<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppSetting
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnAddNewAdres = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboxPrisonHouseHeadMaster = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrisonHouseName = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gboxUserPass = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.checkAllUserMustUsePass = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudMaxPassAttemp = New System.Windows.Forms.NumericUpDown()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.checkTurboHelp = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.checkTurboHelpCreatingMode = New System.Windows.Forms.CheckBox()
        Me.checkLoadControlsToDtb = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAppDescr = New System.Windows.Forms.TextBox()
        Me.txtAppName = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumericUpDownMaxVisitCount = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDownMaxVisitLen = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDownVisitInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePickerVisitDayEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePickerVisitDayStart = New System.Windows.Forms.DateTimePicker()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcAdresa1 = New VISitor.ucAdresa()
        Me.btnNewEmployee = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gboxUserPass.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudMaxPassAttemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumericUpDownMaxVisitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMaxVisitLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownVisitInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(502, 272)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.UcAdresa1)
        Me.TabPage1.Controls.Add(Me.btnAddNewAdres)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(494, 246)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nastavení domácí věznice"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnAddNewAdres
        '
        Me.btnAddNewAdres.Location = New System.Drawing.Point(413, 188)
        Me.btnAddNewAdres.Name = "btnAddNewAdres"
        Me.btnAddNewAdres.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNewAdres.TabIndex = 5
        Me.btnAddNewAdres.Text = "Vložit adresu"
        Me.btnAddNewAdres.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnNewEmployee)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboxPrisonHouseHeadMaster)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPrisonHouseName)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(479, 86)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Základní informace"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ředitel(ka) věznice:"
        '
        'cboxPrisonHouseHeadMaster
        '
        Me.cboxPrisonHouseHeadMaster.FormattingEnabled = True
        Me.cboxPrisonHouseHeadMaster.Location = New System.Drawing.Point(135, 51)
        Me.cboxPrisonHouseHeadMaster.Name = "cboxPrisonHouseHeadMaster"
        Me.cboxPrisonHouseHeadMaster.Size = New System.Drawing.Size(223, 21)
        Me.cboxPrisonHouseHeadMaster.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Jméno aktuální věznice:"
        '
        'txtPrisonHouseName
        '
        Me.txtPrisonHouseName.Location = New System.Drawing.Point(135, 25)
        Me.txtPrisonHouseName.Name = "txtPrisonHouseName"
        Me.txtPrisonHouseName.Size = New System.Drawing.Size(223, 20)
        Me.txtPrisonHouseName.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gboxUserPass)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(494, 246)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Zabezpečení aplikace"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gboxUserPass
        '
        Me.gboxUserPass.Controls.Add(Me.Label3)
        Me.gboxUserPass.Controls.Add(Me.checkAllUserMustUsePass)
        Me.gboxUserPass.Location = New System.Drawing.Point(6, 6)
        Me.gboxUserPass.Name = "gboxUserPass"
        Me.gboxUserPass.Size = New System.Drawing.Size(482, 97)
        Me.gboxUserPass.TabIndex = 1
        Me.gboxUserPass.TabStop = False
        Me.gboxUserPass.Text = "Vynucené zadávání uživatelského hesla"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(471, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Nastavení povinnosti všech uživatelů zadat své heslo pro jednoznačnou autentizaci " & _
            "osoby uživatele aplikace."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'checkAllUserMustUsePass
        '
        Me.checkAllUserMustUsePass.AutoSize = True
        Me.checkAllUserMustUsePass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.checkAllUserMustUsePass.Location = New System.Drawing.Point(51, 28)
        Me.checkAllUserMustUsePass.Name = "checkAllUserMustUsePass"
        Me.checkAllUserMustUsePass.Size = New System.Drawing.Size(240, 17)
        Me.checkAllUserMustUsePass.TabIndex = 0
        Me.checkAllUserMustUsePass.Text = "Všichni uživatelé MUSÍ zadávat heslo"
        Me.checkAllUserMustUsePass.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudMaxPassAttemp)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(482, 110)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Počet pokusů pro zadání hesla"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(48, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Povolený počet pokusů zadání hesla:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(470, 37)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Limitní počet neúspěšných pokusů pro zadání uživatelského hesla, po kterém bude u" & _
            "živatelský účet dočasně zablokován."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudMaxPassAttemp
        '
        Me.nudMaxPassAttemp.Location = New System.Drawing.Point(275, 27)
        Me.nudMaxPassAttemp.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudMaxPassAttemp.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMaxPassAttemp.Name = "nudMaxPassAttemp"
        Me.nudMaxPassAttemp.Size = New System.Drawing.Size(45, 20)
        Me.nudMaxPassAttemp.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.checkTurboHelp)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.txtAppDescr)
        Me.TabPage3.Controls.Add(Me.txtAppName)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(494, 246)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Nastavení programu"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'checkTurboHelp
        '
        Me.checkTurboHelp.AutoSize = True
        Me.checkTurboHelp.Location = New System.Drawing.Point(22, 110)
        Me.checkTurboHelp.Name = "checkTurboHelp"
        Me.checkTurboHelp.Size = New System.Drawing.Size(272, 17)
        Me.checkTurboHelp.TabIndex = 5
        Me.checkTurboHelp.Text = "Interaktivní nápověda ovládacích prvků (Shift + F1)"
        Me.checkTurboHelp.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.checkTurboHelpCreatingMode)
        Me.GroupBox3.Controls.Add(Me.checkLoadControlsToDtb)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(482, 71)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Parametry ladění aplikace"
        '
        'checkTurboHelpCreatingMode
        '
        Me.checkTurboHelpCreatingMode.AutoSize = True
        Me.checkTurboHelpCreatingMode.Location = New System.Drawing.Point(16, 42)
        Me.checkTurboHelpCreatingMode.Name = "checkTurboHelpCreatingMode"
        Me.checkTurboHelpCreatingMode.Size = New System.Drawing.Size(133, 17)
        Me.checkTurboHelpCreatingMode.TabIndex = 6
        Me.checkTurboHelpCreatingMode.Text = "Mód zápisu nápovědy "
        Me.checkTurboHelpCreatingMode.UseVisualStyleBackColor = True
        '
        'checkLoadControlsToDtb
        '
        Me.checkLoadControlsToDtb.AutoSize = True
        Me.checkLoadControlsToDtb.Location = New System.Drawing.Point(16, 19)
        Me.checkLoadControlsToDtb.Name = "checkLoadControlsToDtb"
        Me.checkLoadControlsToDtb.Size = New System.Drawing.Size(292, 17)
        Me.checkLoadControlsToDtb.TabIndex = 4
        Me.checkLoadControlsToDtb.Text = "Provádět zápis ovládacích prvků formulářů do databáze"
        Me.checkLoadControlsToDtb.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Popis aplikace:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Název aplikace:"
        '
        'txtAppDescr
        '
        Me.txtAppDescr.Location = New System.Drawing.Point(96, 60)
        Me.txtAppDescr.Name = "txtAppDescr"
        Me.txtAppDescr.Size = New System.Drawing.Size(336, 20)
        Me.txtAppDescr.TabIndex = 1
        '
        'txtAppName
        '
        Me.txtAppName.Location = New System.Drawing.Point(96, 26)
        Me.txtAppName.Name = "txtAppName"
        Me.txtAppName.Size = New System.Drawing.Size(144, 20)
        Me.txtAppName.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.NumericUpDownMaxVisitCount)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.NumericUpDownMaxVisitLen)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.NumericUpDownVisitInterval)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.DateTimePickerVisitDayEnd)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.DateTimePickerVisitDayStart)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(494, 246)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Nastavení návštěv"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(300, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "m"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(300, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "(v rámci jednoho intervalu)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Maximální počet naplánovaných návštěv:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownMaxVisitCount
        '
        Me.NumericUpDownMaxVisitCount.Location = New System.Drawing.Point(234, 152)
        Me.NumericUpDownMaxVisitCount.Name = "NumericUpDownMaxVisitCount"
        Me.NumericUpDownMaxVisitCount.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDownMaxVisitCount.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(95, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Maximální délka návštěvy:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownMaxVisitLen
        '
        Me.NumericUpDownMaxVisitLen.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownMaxVisitLen.Location = New System.Drawing.Point(234, 126)
        Me.NumericUpDownMaxVisitLen.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownMaxVisitLen.Name = "NumericUpDownMaxVisitLen"
        Me.NumericUpDownMaxVisitLen.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDownMaxVisitLen.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(300, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "m"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(114, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Interval pro plánování:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownVisitInterval
        '
        Me.NumericUpDownVisitInterval.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownVisitInterval.Location = New System.Drawing.Point(234, 83)
        Me.NumericUpDownVisitInterval.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDownVisitInterval.Name = "NumericUpDownVisitInterval"
        Me.NumericUpDownVisitInterval.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDownVisitInterval.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(83, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(145, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Čas konce návštěvního dne:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePickerVisitDayEnd
        '
        Me.DateTimePickerVisitDayEnd.CustomFormat = "H:mm"
        Me.DateTimePickerVisitDayEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerVisitDayEnd.Location = New System.Drawing.Point(234, 57)
        Me.DateTimePickerVisitDayEnd.Name = "DateTimePickerVisitDayEnd"
        Me.DateTimePickerVisitDayEnd.ShowUpDown = True
        Me.DateTimePickerVisitDayEnd.Size = New System.Drawing.Size(59, 20)
        Me.DateTimePickerVisitDayEnd.TabIndex = 3
        Me.DateTimePickerVisitDayEnd.Value = New Date(2011, 5, 11, 15, 30, 0, 0)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(75, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Čas začátku návštěvního dne:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePickerVisitDayStart
        '
        Me.DateTimePickerVisitDayStart.CustomFormat = "H:mm"
        Me.DateTimePickerVisitDayStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerVisitDayStart.Location = New System.Drawing.Point(234, 31)
        Me.DateTimePickerVisitDayStart.Name = "DateTimePickerVisitDayStart"
        Me.DateTimePickerVisitDayStart.ShowUpDown = True
        Me.DateTimePickerVisitDayStart.Size = New System.Drawing.Size(59, 20)
        Me.DateTimePickerVisitDayStart.TabIndex = 0
        Me.DateTimePickerVisitDayStart.Value = New Date(2011, 5, 11, 8, 0, 0, 0)
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(439, 290)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(13, 295)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "Informace"
        '
        'UcAdresa1
        '
        Me.UcAdresa1.Adress = Nothing
        Me.UcAdresa1.GroupBoxTitle = "Adresa věznice"
        Me.UcAdresa1.LabelsForeColor = System.Drawing.Color.Black
        Me.UcAdresa1.Location = New System.Drawing.Point(9, 98)
        Me.UcAdresa1.Name = "UcAdresa1"
        Me.UcAdresa1.Size = New System.Drawing.Size(479, 84)
        Me.UcAdresa1.TabIndex = 6
        '
        'btnNewEmployee
        '
        Me.btnNewEmployee.Location = New System.Drawing.Point(364, 49)
        Me.btnNewEmployee.Name = "btnNewEmployee"
        Me.btnNewEmployee.Size = New System.Drawing.Size(109, 23)
        Me.btnNewEmployee.TabIndex = 5
        Me.btnNewEmployee.Text = "Nový zaměstnanec"
        Me.btnNewEmployee.UseVisualStyleBackColor = True
        '
        'frmAppSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 325)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAppSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení aplikace"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.gboxUserPass.ResumeLayout(False)
        Me.gboxUserPass.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudMaxPassAttemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NumericUpDownMaxVisitCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMaxVisitLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownVisitInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboxPrisonHouseHeadMaster As System.Windows.Forms.ComboBox
    Friend WithEvents txtPrisonHouseName As System.Windows.Forms.TextBox
    Friend WithEvents gboxUserPass As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents checkAllUserMustUsePass As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMaxPassAttemp As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerVisitDayStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownVisitInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerVisitDayEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAppDescr As System.Windows.Forms.TextBox
    Friend WithEvents txtAppName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMaxVisitCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMaxVisitLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents checkTurboHelp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents checkTurboHelpCreatingMode As System.Windows.Forms.CheckBox
    Friend WithEvents checkLoadControlsToDtb As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnAddNewAdres As System.Windows.Forms.Button
    Friend WithEvents UcAdresa1 As VISitor.ucAdresa
    Friend WithEvents btnNewEmployee As System.Windows.Forms.Button
End Class
