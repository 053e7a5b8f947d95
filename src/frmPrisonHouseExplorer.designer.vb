<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrisonHouseExplorer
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
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("xx", 1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrisonHouseExplorer))
        Me.tviewPrisonHouse = New System.Windows.Forms.TreeView()
        Me.cmsTreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsitemDepartmentSeznam = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemDepartmentReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemRenameRoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemChangeRoomsType = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemAppendRoomsToDepartment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemShowPrisonDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemNewVisit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemMovingPrison = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeznamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemChangePrisonStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemChangePrisonType = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemNewPrison = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemNewDepartment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemNewRoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitRemoveDepartment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitmRemoveRoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsitemExpandAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsitemCollapsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageListStateIcons16x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.lviewDetail = New System.Windows.Forms.ListView()
        Me.ImageListBigForListView48x48 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListPersonFoto = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cmsTreeView.SuspendLayout()
        Me.SuspendLayout()
        '
        'tviewPrisonHouse
        '
        Me.tviewPrisonHouse.AllowDrop = True
        Me.tviewPrisonHouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tviewPrisonHouse.ContextMenuStrip = Me.cmsTreeView
        Me.tviewPrisonHouse.LabelEdit = True
        Me.tviewPrisonHouse.Location = New System.Drawing.Point(9, 25)
        Me.tviewPrisonHouse.Name = "tviewPrisonHouse"
        Me.tviewPrisonHouse.Size = New System.Drawing.Size(197, 396)
        Me.tviewPrisonHouse.TabIndex = 0
        '
        'cmsTreeView
        '
        Me.cmsTreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsitemDepartmentSeznam, Me.cmsitemDepartmentReport, Me.cmsitemRenameRoom, Me.cmsitemChangeRoomsType, Me.cmsitemAppendRoomsToDepartment, Me.cmsitemShowPrisonDetail, Me.cmsitemNewVisit, Me.cmsitemMovingPrison, Me.cmsitemChangePrisonStatus, Me.cmsitemChangePrisonType, Me.cmsitemNewPrison, Me.cmsitemNewDepartment, Me.cmsitemNewRoom, Me.cmsitRemoveDepartment, Me.cmsitmRemoveRoom, Me.ToolStripSeparator1, Me.cmsitemExpandAll, Me.cmsitemCollapsAll, Me.ToolStripMenuItem1})
        Me.cmsTreeView.Name = "cmsTreeView"
        Me.cmsTreeView.Size = New System.Drawing.Size(211, 428)
        '
        'cmsitemDepartmentSeznam
        '
        Me.cmsitemDepartmentSeznam.Image = CType(resources.GetObject("cmsitemDepartmentSeznam.Image"), System.Drawing.Image)
        Me.cmsitemDepartmentSeznam.Name = "cmsitemDepartmentSeznam"
        Me.cmsitemDepartmentSeznam.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemDepartmentSeznam.Text = "Tisk seznamu oddělení"
        '
        'cmsitemDepartmentReport
        '
        Me.cmsitemDepartmentReport.Image = CType(resources.GetObject("cmsitemDepartmentReport.Image"), System.Drawing.Image)
        Me.cmsitemDepartmentReport.Name = "cmsitemDepartmentReport"
        Me.cmsitemDepartmentReport.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemDepartmentReport.Text = "Sestava ubytovaných"
        '
        'cmsitemRenameRoom
        '
        Me.cmsitemRenameRoom.Name = "cmsitemRenameRoom"
        Me.cmsitemRenameRoom.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemRenameRoom.Text = "Přejmenovat místnost"
        '
        'cmsitemChangeRoomsType
        '
        Me.cmsitemChangeRoomsType.Name = "cmsitemChangeRoomsType"
        Me.cmsitemChangeRoomsType.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemChangeRoomsType.Text = "Změnit typ místnosti"
        '
        'cmsitemAppendRoomsToDepartment
        '
        Me.cmsitemAppendRoomsToDepartment.Name = "cmsitemAppendRoomsToDepartment"
        Me.cmsitemAppendRoomsToDepartment.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemAppendRoomsToDepartment.Text = "Přiřadit místnost oddělení"
        '
        'cmsitemShowPrisonDetail
        '
        Me.cmsitemShowPrisonDetail.Image = CType(resources.GetObject("cmsitemShowPrisonDetail.Image"), System.Drawing.Image)
        Me.cmsitemShowPrisonDetail.Name = "cmsitemShowPrisonDetail"
        Me.cmsitemShowPrisonDetail.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemShowPrisonDetail.Text = "Zobrazit detail vězně"
        '
        'cmsitemNewVisit
        '
        Me.cmsitemNewVisit.Image = CType(resources.GetObject("cmsitemNewVisit.Image"), System.Drawing.Image)
        Me.cmsitemNewVisit.Name = "cmsitemNewVisit"
        Me.cmsitemNewVisit.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemNewVisit.Text = "Naplánovat návštěvu"
        '
        'cmsitemMovingPrison
        '
        Me.cmsitemMovingPrison.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeznamToolStripMenuItem})
        Me.cmsitemMovingPrison.Image = CType(resources.GetObject("cmsitemMovingPrison.Image"), System.Drawing.Image)
        Me.cmsitemMovingPrison.Name = "cmsitemMovingPrison"
        Me.cmsitemMovingPrison.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemMovingPrison.Text = "Přestěhovat osobu"
        '
        'SeznamToolStripMenuItem
        '
        Me.SeznamToolStripMenuItem.Name = "SeznamToolStripMenuItem"
        Me.SeznamToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SeznamToolStripMenuItem.Text = "Čekej prosím ..."
        '
        'cmsitemChangePrisonStatus
        '
        Me.cmsitemChangePrisonStatus.Name = "cmsitemChangePrisonStatus"
        Me.cmsitemChangePrisonStatus.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemChangePrisonStatus.Text = "Změnit stav vězně"
        '
        'cmsitemChangePrisonType
        '
        Me.cmsitemChangePrisonType.Name = "cmsitemChangePrisonType"
        Me.cmsitemChangePrisonType.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemChangePrisonType.Text = "Změnit typ vězně"
        '
        'cmsitemNewPrison
        '
        Me.cmsitemNewPrison.Image = CType(resources.GetObject("cmsitemNewPrison.Image"), System.Drawing.Image)
        Me.cmsitemNewPrison.Name = "cmsitemNewPrison"
        Me.cmsitemNewPrison.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemNewPrison.Text = "Nový vězeň"
        '
        'cmsitemNewDepartment
        '
        Me.cmsitemNewDepartment.Image = CType(resources.GetObject("cmsitemNewDepartment.Image"), System.Drawing.Image)
        Me.cmsitemNewDepartment.Name = "cmsitemNewDepartment"
        Me.cmsitemNewDepartment.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemNewDepartment.Text = "Nové oddělení"
        '
        'cmsitemNewRoom
        '
        Me.cmsitemNewRoom.Image = CType(resources.GetObject("cmsitemNewRoom.Image"), System.Drawing.Image)
        Me.cmsitemNewRoom.Name = "cmsitemNewRoom"
        Me.cmsitemNewRoom.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemNewRoom.Text = "Nová místnost"
        '
        'cmsitRemoveDepartment
        '
        Me.cmsitRemoveDepartment.Image = CType(resources.GetObject("cmsitRemoveDepartment.Image"), System.Drawing.Image)
        Me.cmsitRemoveDepartment.Name = "cmsitRemoveDepartment"
        Me.cmsitRemoveDepartment.Size = New System.Drawing.Size(210, 22)
        Me.cmsitRemoveDepartment.Text = "Odstranit oddělení"
        '
        'cmsitmRemoveRoom
        '
        Me.cmsitmRemoveRoom.Image = CType(resources.GetObject("cmsitmRemoveRoom.Image"), System.Drawing.Image)
        Me.cmsitmRemoveRoom.Name = "cmsitmRemoveRoom"
        Me.cmsitmRemoveRoom.Size = New System.Drawing.Size(210, 22)
        Me.cmsitmRemoveRoom.Text = "Odstranit místnost"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(207, 6)
        '
        'cmsitemExpandAll
        '
        Me.cmsitemExpandAll.Name = "cmsitemExpandAll"
        Me.cmsitemExpandAll.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemExpandAll.Text = "Rozbalit vše"
        '
        'cmsitemCollapsAll
        '
        Me.cmsitemCollapsAll.Name = "cmsitemCollapsAll"
        Me.cmsitemCollapsAll.Size = New System.Drawing.Size(210, 22)
        Me.cmsitemCollapsAll.Text = "Sbalit vše"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Strom"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(212, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Náhled položky stromu"
        '
        'ImageListStateIcons16x16
        '
        Me.ImageListStateIcons16x16.ImageStream = CType(resources.GetObject("ImageListStateIcons16x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListStateIcons16x16.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListStateIcons16x16.Images.SetKeyName(0, "prisonhouse")
        Me.ImageListStateIcons16x16.Images.SetKeyName(1, "department")
        Me.ImageListStateIcons16x16.Images.SetKeyName(2, "room")
        Me.ImageListStateIcons16x16.Images.SetKeyName(3, "prison")
        '
        'lviewDetail
        '
        Me.lviewDetail.ContextMenuStrip = Me.cmsTreeView
        Me.lviewDetail.FullRowSelect = True
        Me.lviewDetail.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem13})
        Me.lviewDetail.LargeImageList = Me.ImageListBigForListView48x48
        Me.lviewDetail.Location = New System.Drawing.Point(215, 25)
        Me.lviewDetail.Name = "lviewDetail"
        Me.lviewDetail.Size = New System.Drawing.Size(588, 396)
        Me.lviewDetail.SmallImageList = Me.ImageListStateIcons16x16
        Me.lviewDetail.TabIndex = 4
        Me.lviewDetail.UseCompatibleStateImageBehavior = False
        '
        'ImageListBigForListView48x48
        '
        Me.ImageListBigForListView48x48.ImageStream = CType(resources.GetObject("ImageListBigForListView48x48.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBigForListView48x48.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListBigForListView48x48.Images.SetKeyName(0, "home_48.png")
        Me.ImageListBigForListView48x48.Images.SetKeyName(1, "user group.png")
        Me.ImageListBigForListView48x48.Images.SetKeyName(2, "folder.png")
        Me.ImageListBigForListView48x48.Images.SetKeyName(3, "user_48.png")
        '
        'imgListPersonFoto
        '
        Me.imgListPersonFoto.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgListPersonFoto.ImageSize = New System.Drawing.Size(48, 48)
        Me.imgListPersonFoto.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(728, 427)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmPrisonHouseExplorer
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 462)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lviewDetail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tviewPrisonHouse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrisonHouseExplorer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Průzkumník věznice"
        Me.cmsTreeView.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tviewPrisonHouse As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageListStateIcons16x16 As System.Windows.Forms.ImageList
    Friend WithEvents lviewDetail As System.Windows.Forms.ListView
    Public WithEvents ImageListBigForListView48x48 As System.Windows.Forms.ImageList
    Friend WithEvents imgListPersonFoto As System.Windows.Forms.ImageList
    Friend WithEvents cmsTreeView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsitemDepartmentSeznam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemDepartmentReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemNewDepartment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemRenameRoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemNewRoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemChangeRoomsType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemAppendRoomsToDepartment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemMovingPrison As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemNewVisit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemChangePrisonStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemChangePrisonType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemShowPrisonDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemCollapsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitemNewPrison As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitRemoveDepartment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsitmRemoveRoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeznamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
