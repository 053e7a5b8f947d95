<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.mnuMainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoggoffUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExitApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModules = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrmSelectModuleShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScrDtb = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCurrentUserParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeCuurentUserPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowGeneralHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAboutApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.sstripMain = New System.Windows.Forms.StatusStrip()
        Me.tsslblAppInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslHelpMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsslblDtb = New System.Windows.Forms.ToolStripStatusLabel()
        Me.imglistIkony = New System.Windows.Forms.ImageList(Me.components)
        Me.lblRightBottomCorner = New System.Windows.Forms.Label()
        Me.mnuMainMenu.SuspendLayout()
        Me.sstripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMainMenu
        '
        Me.mnuMainMenu.AutoSize = False
        Me.mnuMainMenu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuMainMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.mnuMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgram, Me.mnuModules, Me.mnuSettings, Me.mnuHelp})
        Me.mnuMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMainMenu.Name = "mnuMainMenu"
        Me.mnuMainMenu.Size = New System.Drawing.Size(759, 25)
        Me.mnuMainMenu.TabIndex = 0
        Me.mnuMainMenu.Text = "MenuStrip1"
        '
        'mnuProgram
        '
        Me.mnuProgram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoggoffUser, Me.ToolStripSeparator2, Me.mnuExitApp})
        Me.mnuProgram.Name = "mnuProgram"
        Me.mnuProgram.Size = New System.Drawing.Size(71, 21)
        Me.mnuProgram.Text = "Program"
        '
        'mnuLoggoffUser
        '
        Me.mnuLoggoffUser.Image = CType(resources.GetObject("mnuLoggoffUser.Image"), System.Drawing.Image)
        Me.mnuLoggoffUser.Name = "mnuLoggoffUser"
        Me.mnuLoggoffUser.Size = New System.Drawing.Size(137, 38)
        Me.mnuLoggoffUser.Text = "Uživatel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(134, 6)
        '
        'mnuExitApp
        '
        Me.mnuExitApp.Image = CType(resources.GetObject("mnuExitApp.Image"), System.Drawing.Image)
        Me.mnuExitApp.Name = "mnuExitApp"
        Me.mnuExitApp.Size = New System.Drawing.Size(137, 38)
        Me.mnuExitApp.Text = "Ukončit"
        '
        'mnuModules
        '
        Me.mnuModules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFrmSelectModuleShow, Me.ToolStripSeparator1})
        Me.mnuModules.Name = "mnuModules"
        Me.mnuModules.Size = New System.Drawing.Size(64, 21)
        Me.mnuModules.Text = "Moduly"
        '
        'mnuFrmSelectModuleShow
        '
        Me.mnuFrmSelectModuleShow.Name = "mnuFrmSelectModuleShow"
        Me.mnuFrmSelectModuleShow.Size = New System.Drawing.Size(160, 22)
        Me.mnuFrmSelectModuleShow.Text = "Zobrazit výběr"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScrDtb, Me.ToolStripSeparator3, Me.mnuCurrentUserParameter, Me.mnuChangeCuurentUserPassword})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(77, 21)
        Me.mnuSettings.Text = "Nastavení"
        '
        'mnuScrDtb
        '
        Me.mnuScrDtb.Name = "mnuScrDtb"
        Me.mnuScrDtb.Size = New System.Drawing.Size(230, 22)
        Me.mnuScrDtb.Text = "Zdrojová databáze"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'mnuCurrentUserParameter
        '
        Me.mnuCurrentUserParameter.Name = "mnuCurrentUserParameter"
        Me.mnuCurrentUserParameter.Size = New System.Drawing.Size(230, 22)
        Me.mnuCurrentUserParameter.Text = "Parametry uživatele"
        '
        'mnuChangeCuurentUserPassword
        '
        Me.mnuChangeCuurentUserPassword.Name = "mnuChangeCuurentUserPassword"
        Me.mnuChangeCuurentUserPassword.Size = New System.Drawing.Size(230, 22)
        Me.mnuChangeCuurentUserPassword.Text = "Změna uživatelského hesla"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowGeneralHelp, Me.mnuAboutApp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(81, 21)
        Me.mnuHelp.Text = "Nápověda"
        '
        'mnuShowGeneralHelp
        '
        Me.mnuShowGeneralHelp.Name = "mnuShowGeneralHelp"
        Me.mnuShowGeneralHelp.Size = New System.Drawing.Size(186, 22)
        Me.mnuShowGeneralHelp.Text = "Zobrazit nápovědu"
        '
        'mnuAboutApp
        '
        Me.mnuAboutApp.Name = "mnuAboutApp"
        Me.mnuAboutApp.Size = New System.Drawing.Size(186, 22)
        Me.mnuAboutApp.Text = "O aplikaci"
        '
        'sstripMain
        '
        Me.sstripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblAppInfo, Me.ToolStripStatusLabel2, Me.tsslHelpMsg, Me.ToolStripStatusLabel1, Me.tssProgressBar, Me.tsslblDtb})
        Me.sstripMain.Location = New System.Drawing.Point(0, 240)
        Me.sstripMain.Name = "sstripMain"
        Me.sstripMain.Size = New System.Drawing.Size(759, 22)
        Me.sstripMain.TabIndex = 1
        Me.sstripMain.Text = "StatusStrip1"
        '
        'tsslblAppInfo
        '
        Me.tsslblAppInfo.Name = "tsslblAppInfo"
        Me.tsslblAppInfo.Size = New System.Drawing.Size(167, 17)
        Me.tsslblAppInfo.Text = "Informace o přihlášeném uživateli"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(188, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'tsslHelpMsg
        '
        Me.tsslHelpMsg.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.tsslHelpMsg.Image = CType(resources.GetObject("tsslHelpMsg.Image"), System.Drawing.Image)
        Me.tsslHelpMsg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslHelpMsg.Name = "tsslHelpMsg"
        Me.tsslHelpMsg.Size = New System.Drawing.Size(188, 17)
        Me.tsslHelpMsg.Spring = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(188, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'tssProgressBar
        '
        Me.tssProgressBar.Name = "tssProgressBar"
        Me.tssProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.tssProgressBar.Visible = False
        '
        'tsslblDtb
        '
        Me.tsslblDtb.Name = "tsslblDtb"
        Me.tsslblDtb.Size = New System.Drawing.Size(13, 17)
        Me.tsslblDtb.Text = "0"
        '
        'imglistIkony
        '
        Me.imglistIkony.ImageStream = CType(resources.GetObject("imglistIkony.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglistIkony.TransparentColor = System.Drawing.Color.Black
        Me.imglistIkony.Images.SetKeyName(0, "Add.ico")
        Me.imglistIkony.Images.SetKeyName(1, "Briefcase.ico")
        Me.imglistIkony.Images.SetKeyName(2, "printer.ico")
        Me.imglistIkony.Images.SetKeyName(3, "Publish.ico")
        Me.imglistIkony.Images.SetKeyName(4, "Register.ico")
        Me.imglistIkony.Images.SetKeyName(5, "toolbox.ico")
        Me.imglistIkony.Images.SetKeyName(6, "User.ico")
        Me.imglistIkony.Images.SetKeyName(7, "User-Login.ico")
        Me.imglistIkony.Images.SetKeyName(8, "administrator.ico")
        Me.imglistIkony.Images.SetKeyName(9, "agt_action_fail.ico")
        Me.imglistIkony.Images.SetKeyName(10, "agt_action_success.ico")
        Me.imglistIkony.Images.SetKeyName(11, "DeleteRed.ico")
        Me.imglistIkony.Images.SetKeyName(12, "agt_back.ico")
        Me.imglistIkony.Images.SetKeyName(13, "agt_forward.ico")
        Me.imglistIkony.Images.SetKeyName(14, "block_blue.ico")
        Me.imglistIkony.Images.SetKeyName(15, "button_cancel.ico")
        Me.imglistIkony.Images.SetKeyName(16, "Close_Box_Red.ico")
        Me.imglistIkony.Images.SetKeyName(17, "comment.ico")
        Me.imglistIkony.Images.SetKeyName(18, "copy.ico")
        Me.imglistIkony.Images.SetKeyName(19, "Cut.ico")
        Me.imglistIkony.Images.SetKeyName(20, "folder_upload.png")
        Me.imglistIkony.Images.SetKeyName(21, "Add_person.png")
        Me.imglistIkony.Images.SetKeyName(22, "Add_prison.png")
        Me.imglistIkony.Images.SetKeyName(23, "Add_user.png")
        Me.imglistIkony.Images.SetKeyName(24, "add_worker.png")
        Me.imglistIkony.Images.SetKeyName(25, "edit_employ.png")
        Me.imglistIkony.Images.SetKeyName(26, "plus.png")
        Me.imglistIkony.Images.SetKeyName(27, "add_visitday.png")
        Me.imglistIkony.Images.SetKeyName(28, "Tools.png")
        Me.imglistIkony.Images.SetKeyName(29, "view_prison.png")
        Me.imglistIkony.Images.SetKeyName(30, "viewVisitsday.png")
        Me.imglistIkony.Images.SetKeyName(31, "visits.png")
        Me.imglistIkony.Images.SetKeyName(32, "view_people.png")
        Me.imglistIkony.Images.SetKeyName(33, "view_users.png")
        Me.imglistIkony.Images.SetKeyName(34, "explore_phouse.png")
        Me.imglistIkony.Images.SetKeyName(35, "explore_empl.png")
        Me.imglistIkony.Images.SetKeyName(36, "user group.png")
        Me.imglistIkony.Images.SetKeyName(37, "people.png")
        Me.imglistIkony.Images.SetKeyName(38, "empl.png")
        Me.imglistIkony.Images.SetKeyName(39, "prisoners.png")
        Me.imglistIkony.Images.SetKeyName(40, "visit.png")
        '
        'lblRightBottomCorner
        '
        Me.lblRightBottomCorner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRightBottomCorner.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblRightBottomCorner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblRightBottomCorner.Location = New System.Drawing.Point(647, 207)
        Me.lblRightBottomCorner.Name = "lblRightBottomCorner"
        Me.lblRightBottomCorner.Size = New System.Drawing.Size(100, 23)
        Me.lblRightBottomCorner.TabIndex = 2
        Me.lblRightBottomCorner.Text = "VISitor"
        Me.lblRightBottomCorner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(759, 262)
        Me.Controls.Add(Me.lblRightBottomCorner)
        Me.Controls.Add(Me.sstripMain)
        Me.Controls.Add(Me.mnuMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMainMenu
        Me.Name = "frmMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VISitor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMainMenu.ResumeLayout(False)
        Me.mnuMainMenu.PerformLayout()
        Me.sstripMain.ResumeLayout(False)
        Me.sstripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sstripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuLoggoffUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExitApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFrmSelectModuleShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsslblAppInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imglistIkony As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblRightBottomCorner As System.Windows.Forms.Label
    Friend WithEvents tssProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblDtb As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuScrDtb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCurrentUserParameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeCuurentUserPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowGeneralHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslHelpMsg As System.Windows.Forms.ToolStripStatusLabel

End Class
