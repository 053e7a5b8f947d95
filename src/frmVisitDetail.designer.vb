<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisitDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisitDetail))
        Me.gboxVisitDateTimeInfo = New System.Windows.Forms.GroupBox()
        Me.lblVisitDayName = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPrintReport = New System.Windows.Forms.Label()
        Me.label485 = New System.Windows.Forms.Label()
        Me.lblVisitsStatus = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblVisitsRoom = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblBox = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblVisitsLen = New System.Windows.Forms.Label()
        Me.lblVisitsEndTime = New System.Windows.Forms.Label()
        Me.lblVisitsStartTime = New System.Windows.Forms.Label()
        Me.lblDayOfVisitDay = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gboxInvitation = New System.Windows.Forms.GroupBox()
        Me.lboxInvitations = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrintVisitReport = New System.Windows.Forms.Button()
        Me.btnChangeVisitsStatus = New System.Windows.Forms.Button()
        Me.cmenuVisitStatus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UcSelectedPrison1 = New VISitor.ucSelectedPrison()
        Me.gboxVisitDateTimeInfo.SuspendLayout()
        Me.gboxInvitation.SuspendLayout()
        Me.cmenuVisitStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxVisitDateTimeInfo
        '
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitDayName)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label9)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblPrintReport)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.label485)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitsStatus)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label7)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitsRoom)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label8)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblBox)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label6)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitsLen)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitsEndTime)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblVisitsStartTime)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.lblDayOfVisitDay)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label4)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label3)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label2)
        Me.gboxVisitDateTimeInfo.Controls.Add(Me.Label1)
        Me.gboxVisitDateTimeInfo.Location = New System.Drawing.Point(12, 137)
        Me.gboxVisitDateTimeInfo.Name = "gboxVisitDateTimeInfo"
        Me.gboxVisitDateTimeInfo.Size = New System.Drawing.Size(534, 138)
        Me.gboxVisitDateTimeInfo.TabIndex = 1
        Me.gboxVisitDateTimeInfo.TabStop = False
        Me.gboxVisitDateTimeInfo.Text = "Návštěva"
        '
        'lblVisitDayName
        '
        Me.lblVisitDayName.AutoSize = True
        Me.lblVisitDayName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitDayName.Location = New System.Drawing.Point(342, 30)
        Me.lblVisitDayName.Name = "lblVisitDayName"
        Me.lblVisitDayName.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitDayName.TabIndex = 17
        Me.lblVisitDayName.Text = "Label5"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(265, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Den návštěv:"
        '
        'lblPrintReport
        '
        Me.lblPrintReport.AutoSize = True
        Me.lblPrintReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrintReport.Location = New System.Drawing.Point(342, 114)
        Me.lblPrintReport.Name = "lblPrintReport"
        Me.lblPrintReport.Size = New System.Drawing.Size(45, 13)
        Me.lblPrintReport.TabIndex = 15
        Me.lblPrintReport.Text = "Label5"
        '
        'label485
        '
        Me.label485.AutoSize = True
        Me.label485.Location = New System.Drawing.Point(264, 114)
        Me.label485.Name = "label485"
        Me.label485.Size = New System.Drawing.Size(72, 13)
        Me.label485.TabIndex = 14
        Me.label485.Text = "Navštívenka:"
        '
        'lblVisitsStatus
        '
        Me.lblVisitsStatus.AutoSize = True
        Me.lblVisitsStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitsStatus.Location = New System.Drawing.Point(84, 114)
        Me.lblVisitsStatus.Name = "lblVisitsStatus"
        Me.lblVisitsStatus.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitsStatus.TabIndex = 13
        Me.lblVisitsStatus.Text = "Label5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(46, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Stav:"
        '
        'lblVisitsRoom
        '
        Me.lblVisitsRoom.AutoSize = True
        Me.lblVisitsRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitsRoom.Location = New System.Drawing.Point(342, 85)
        Me.lblVisitsRoom.Name = "lblVisitsRoom"
        Me.lblVisitsRoom.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitsRoom.TabIndex = 11
        Me.lblVisitsRoom.Text = "Label5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(285, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Místnost:"
        '
        'lblBox
        '
        Me.lblBox.AutoSize = True
        Me.lblBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBox.Location = New System.Drawing.Point(84, 85)
        Me.lblBox.Name = "lblBox"
        Me.lblBox.Size = New System.Drawing.Size(45, 13)
        Me.lblBox.TabIndex = 9
        Me.lblBox.Text = "Label5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Balík:"
        '
        'lblVisitsLen
        '
        Me.lblVisitsLen.AutoSize = True
        Me.lblVisitsLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitsLen.Location = New System.Drawing.Point(342, 56)
        Me.lblVisitsLen.Name = "lblVisitsLen"
        Me.lblVisitsLen.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitsLen.TabIndex = 7
        Me.lblVisitsLen.Text = "Label5"
        '
        'lblVisitsEndTime
        '
        Me.lblVisitsEndTime.AutoSize = True
        Me.lblVisitsEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitsEndTime.Location = New System.Drawing.Point(207, 56)
        Me.lblVisitsEndTime.Name = "lblVisitsEndTime"
        Me.lblVisitsEndTime.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitsEndTime.TabIndex = 6
        Me.lblVisitsEndTime.Text = "Label5"
        '
        'lblVisitsStartTime
        '
        Me.lblVisitsStartTime.AutoSize = True
        Me.lblVisitsStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVisitsStartTime.Location = New System.Drawing.Point(84, 56)
        Me.lblVisitsStartTime.Name = "lblVisitsStartTime"
        Me.lblVisitsStartTime.Size = New System.Drawing.Size(45, 13)
        Me.lblVisitsStartTime.TabIndex = 5
        Me.lblVisitsStartTime.Text = "Label5"
        '
        'lblDayOfVisitDay
        '
        Me.lblDayOfVisitDay.AutoSize = True
        Me.lblDayOfVisitDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDayOfVisitDay.Location = New System.Drawing.Point(84, 30)
        Me.lblDayOfVisitDay.Name = "lblDayOfVisitDay"
        Me.lblDayOfVisitDay.Size = New System.Drawing.Size(45, 13)
        Me.lblDayOfVisitDay.TabIndex = 4
        Me.lblDayOfVisitDay.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(298, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Délka:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Konec:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Začátek:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Datum:"
        '
        'gboxInvitation
        '
        Me.gboxInvitation.Controls.Add(Me.lboxInvitations)
        Me.gboxInvitation.Location = New System.Drawing.Point(12, 281)
        Me.gboxInvitation.Name = "gboxInvitation"
        Me.gboxInvitation.Size = New System.Drawing.Size(534, 114)
        Me.gboxInvitation.TabIndex = 2
        Me.gboxInvitation.TabStop = False
        Me.gboxInvitation.Text = "Pozbané osoby"
        '
        'lboxInvitations
        '
        Me.lboxInvitations.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lboxInvitations.FormattingEnabled = True
        Me.lboxInvitations.Location = New System.Drawing.Point(6, 19)
        Me.lboxInvitations.Name = "lboxInvitations"
        Me.lboxInvitations.Size = New System.Drawing.Size(518, 82)
        Me.lboxInvitations.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(473, 405)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrintVisitReport
        '
        Me.btnPrintVisitReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintVisitReport.Location = New System.Drawing.Point(107, 405)
        Me.btnPrintVisitReport.Name = "btnPrintVisitReport"
        Me.btnPrintVisitReport.Size = New System.Drawing.Size(106, 23)
        Me.btnPrintVisitReport.TabIndex = 4
        Me.btnPrintVisitReport.Text = "Tisk navštívenky"
        Me.btnPrintVisitReport.UseVisualStyleBackColor = True
        '
        'btnChangeVisitsStatus
        '
        Me.btnChangeVisitsStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeVisitsStatus.Location = New System.Drawing.Point(12, 405)
        Me.btnChangeVisitsStatus.Name = "btnChangeVisitsStatus"
        Me.btnChangeVisitsStatus.Size = New System.Drawing.Size(89, 23)
        Me.btnChangeVisitsStatus.TabIndex = 5
        Me.btnChangeVisitsStatus.Text = "Změna stavu"
        Me.btnChangeVisitsStatus.UseVisualStyleBackColor = True
        '
        'cmenuVisitStatus
        '
        Me.cmenuVisitStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem})
        Me.cmenuVisitStatus.Name = "cmenuVisitStatus"
        Me.cmenuVisitStatus.Size = New System.Drawing.Size(153, 48)
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TestToolStripMenuItem.Text = "test"
        '
        'UcSelectedPrison1
        '
        Me.UcSelectedPrison1.CanSelectAnotherPrison = False
        Me.UcSelectedPrison1.GroupTitle = "Osoba vězně"
        Me.UcSelectedPrison1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectedPrison1.Name = "UcSelectedPrison1"
        Me.UcSelectedPrison1.SelectedPrison = Nothing
        Me.UcSelectedPrison1.Size = New System.Drawing.Size(394, 119)
        Me.UcSelectedPrison1.TabIndex = 0
        '
        'frmVisitDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.Controls.Add(Me.btnChangeVisitsStatus)
        Me.Controls.Add(Me.btnPrintVisitReport)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gboxVisitDateTimeInfo)
        Me.Controls.Add(Me.gboxInvitation)
        Me.Controls.Add(Me.UcSelectedPrison1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVisitDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detail návštěvy"
        Me.gboxVisitDateTimeInfo.ResumeLayout(False)
        Me.gboxVisitDateTimeInfo.PerformLayout()
        Me.gboxInvitation.ResumeLayout(False)
        Me.cmenuVisitStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcSelectedPrison1 As VISitor.ucSelectedPrison
    Friend WithEvents gboxVisitDateTimeInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblVisitDayName As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPrintReport As System.Windows.Forms.Label
    Friend WithEvents label485 As System.Windows.Forms.Label
    Friend WithEvents lblVisitsStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblVisitsRoom As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblBox As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblVisitsLen As System.Windows.Forms.Label
    Friend WithEvents lblVisitsEndTime As System.Windows.Forms.Label
    Friend WithEvents lblVisitsStartTime As System.Windows.Forms.Label
    Friend WithEvents lblDayOfVisitDay As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gboxInvitation As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrintVisitReport As System.Windows.Forms.Button
    Friend WithEvents btnChangeVisitsStatus As System.Windows.Forms.Button
    Friend WithEvents cmenuVisitStatus As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lboxInvitations As System.Windows.Forms.ListBox
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
