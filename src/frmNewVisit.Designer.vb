<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewVisit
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
        Me.cboxVisitDay = New System.Windows.Forms.ComboBox()
        Me.gboxVisitDay = New System.Windows.Forms.GroupBox()
        Me.lblVisitDayInfo = New System.Windows.Forms.Label()
        Me.btnNewVisitDay = New System.Windows.Forms.Button()
        Me.lblSelectedVisitDay = New System.Windows.Forms.Label()
        Me.gboxNewVisit = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboxVisitRoom = New System.Windows.Forms.ComboBox()
        Me.checkBox = New System.Windows.Forms.CheckBox()
        Me.cboxVisitLen = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboxVisitEnd = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboxVistiStart = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSaveAndPrint = New System.Windows.Forms.Button()
        Me.gboxInvitation = New System.Windows.Forms.GroupBox()
        Me.lboxRelatives = New System.Windows.Forms.ListBox()
        Me.lblInvitationMsg = New System.Windows.Forms.Label()
        Me.lblInvitationsInfo = New System.Windows.Forms.Label()
        Me.btnAddNewRelationShip = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.UcSelectedPrison1 = New VISitor.ucSelectedPrison()
        Me.UcFotkaVezne = New VISitor.ucFotka()
        Me.gboxVisitDay.SuspendLayout()
        Me.gboxNewVisit.SuspendLayout()
        Me.gboxInvitation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboxVisitDay
        '
        Me.cboxVisitDay.FormattingEnabled = True
        Me.cboxVisitDay.Location = New System.Drawing.Point(132, 19)
        Me.cboxVisitDay.Name = "cboxVisitDay"
        Me.cboxVisitDay.Size = New System.Drawing.Size(229, 21)
        Me.cboxVisitDay.TabIndex = 0
        '
        'gboxVisitDay
        '
        Me.gboxVisitDay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxVisitDay.Controls.Add(Me.lblVisitDayInfo)
        Me.gboxVisitDay.Controls.Add(Me.btnNewVisitDay)
        Me.gboxVisitDay.Controls.Add(Me.lblSelectedVisitDay)
        Me.gboxVisitDay.Controls.Add(Me.cboxVisitDay)
        Me.gboxVisitDay.Location = New System.Drawing.Point(12, 137)
        Me.gboxVisitDay.Name = "gboxVisitDay"
        Me.gboxVisitDay.Size = New System.Drawing.Size(456, 78)
        Me.gboxVisitDay.TabIndex = 1
        Me.gboxVisitDay.TabStop = False
        Me.gboxVisitDay.Text = "Návštěvní den"
        '
        'lblVisitDayInfo
        '
        Me.lblVisitDayInfo.AutoSize = True
        Me.lblVisitDayInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblVisitDayInfo.Location = New System.Drawing.Point(3, 54)
        Me.lblVisitDayInfo.Name = "lblVisitDayInfo"
        Me.lblVisitDayInfo.Size = New System.Drawing.Size(69, 13)
        Me.lblVisitDayInfo.TabIndex = 4
        Me.lblVisitDayInfo.Text = "Typ návštěv:"
        '
        'btnNewVisitDay
        '
        Me.btnNewVisitDay.Location = New System.Drawing.Point(375, 17)
        Me.btnNewVisitDay.Name = "btnNewVisitDay"
        Me.btnNewVisitDay.Size = New System.Drawing.Size(75, 23)
        Me.btnNewVisitDay.TabIndex = 2
        Me.btnNewVisitDay.Text = "Nový"
        Me.btnNewVisitDay.UseVisualStyleBackColor = True
        '
        'lblSelectedVisitDay
        '
        Me.lblSelectedVisitDay.AutoSize = True
        Me.lblSelectedVisitDay.Location = New System.Drawing.Point(6, 22)
        Me.lblSelectedVisitDay.Name = "lblSelectedVisitDay"
        Me.lblSelectedVisitDay.Size = New System.Drawing.Size(120, 13)
        Me.lblSelectedVisitDay.TabIndex = 1
        Me.lblSelectedVisitDay.Text = "Vybraný návštěvní den:"
        '
        'gboxNewVisit
        '
        Me.gboxNewVisit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxNewVisit.Controls.Add(Me.Label2)
        Me.gboxNewVisit.Controls.Add(Me.Label8)
        Me.gboxNewVisit.Controls.Add(Me.cboxVisitRoom)
        Me.gboxNewVisit.Controls.Add(Me.checkBox)
        Me.gboxNewVisit.Controls.Add(Me.cboxVisitLen)
        Me.gboxNewVisit.Controls.Add(Me.Label7)
        Me.gboxNewVisit.Controls.Add(Me.Label6)
        Me.gboxNewVisit.Controls.Add(Me.cboxVisitEnd)
        Me.gboxNewVisit.Controls.Add(Me.Label1)
        Me.gboxNewVisit.Controls.Add(Me.cboxVistiStart)
        Me.gboxNewVisit.Location = New System.Drawing.Point(12, 221)
        Me.gboxNewVisit.Name = "gboxNewVisit"
        Me.gboxNewVisit.Size = New System.Drawing.Size(618, 84)
        Me.gboxNewVisit.TabIndex = 3
        Me.gboxNewVisit.TabStop = False
        Me.gboxNewVisit.Text = "Návštěva"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(346, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "minut"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Návštěvní místnost:"
        '
        'cboxVisitRoom
        '
        Me.cboxVisitRoom.FormattingEnabled = True
        Me.cboxVisitRoom.Location = New System.Drawing.Point(115, 47)
        Me.cboxVisitRoom.Name = "cboxVisitRoom"
        Me.cboxVisitRoom.Size = New System.Drawing.Size(121, 21)
        Me.cboxVisitRoom.TabIndex = 7
        '
        'checkBox
        '
        Me.checkBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkBox.AutoSize = True
        Me.checkBox.Location = New System.Drawing.Point(282, 49)
        Me.checkBox.Name = "checkBox"
        Me.checkBox.Size = New System.Drawing.Size(140, 17)
        Me.checkBox.TabIndex = 6
        Me.checkBox.Text = "Povoleno přijetí balíčku"
        Me.checkBox.UseVisualStyleBackColor = True
        '
        'cboxVisitLen
        '
        Me.cboxVisitLen.FormattingEnabled = True
        Me.cboxVisitLen.Location = New System.Drawing.Point(282, 19)
        Me.cboxVisitLen.Name = "cboxVisitLen"
        Me.cboxVisitLen.Size = New System.Drawing.Size(58, 21)
        Me.cboxVisitLen.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(238, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Délka:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(406, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Čas ukončení:"
        '
        'cboxVisitEnd
        '
        Me.cboxVisitEnd.FormattingEnabled = True
        Me.cboxVisitEnd.Location = New System.Drawing.Point(489, 19)
        Me.cboxVisitEnd.Name = "cboxVisitEnd"
        Me.cboxVisitEnd.Size = New System.Drawing.Size(79, 21)
        Me.cboxVisitEnd.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Čas zahájení:"
        '
        'cboxVistiStart
        '
        Me.cboxVistiStart.FormattingEnabled = True
        Me.cboxVistiStart.Location = New System.Drawing.Point(115, 20)
        Me.cboxVistiStart.Name = "cboxVistiStart"
        Me.cboxVistiStart.Size = New System.Drawing.Size(79, 21)
        Me.cboxVistiStart.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(555, 492)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Uložit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(393, 492)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSaveAndPrint
        '
        Me.btnSaveAndPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndPrint.Location = New System.Drawing.Point(474, 492)
        Me.btnSaveAndPrint.Name = "btnSaveAndPrint"
        Me.btnSaveAndPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAndPrint.TabIndex = 6
        Me.btnSaveAndPrint.Text = "Tisk"
        Me.btnSaveAndPrint.UseVisualStyleBackColor = True
        '
        'gboxInvitation
        '
        Me.gboxInvitation.Controls.Add(Me.lboxRelatives)
        Me.gboxInvitation.Controls.Add(Me.lblInvitationMsg)
        Me.gboxInvitation.Controls.Add(Me.lblInvitationsInfo)
        Me.gboxInvitation.Controls.Add(Me.btnAddNewRelationShip)
        Me.gboxInvitation.Location = New System.Drawing.Point(12, 311)
        Me.gboxInvitation.Name = "gboxInvitation"
        Me.gboxInvitation.Size = New System.Drawing.Size(618, 166)
        Me.gboxInvitation.TabIndex = 7
        Me.gboxInvitation.TabStop = False
        Me.gboxInvitation.Text = "Pozvané osoby"
        '
        'lboxRelatives
        '
        Me.lboxRelatives.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lboxRelatives.FormattingEnabled = True
        Me.lboxRelatives.ItemHeight = 15
        Me.lboxRelatives.Location = New System.Drawing.Point(9, 32)
        Me.lboxRelatives.Name = "lboxRelatives"
        Me.lboxRelatives.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboxRelatives.Size = New System.Drawing.Size(522, 94)
        Me.lboxRelatives.TabIndex = 5
        '
        'lblInvitationMsg
        '
        Me.lblInvitationMsg.AutoSize = True
        Me.lblInvitationMsg.Location = New System.Drawing.Point(6, 145)
        Me.lblInvitationMsg.Name = "lblInvitationMsg"
        Me.lblInvitationMsg.Size = New System.Drawing.Size(139, 13)
        Me.lblInvitationMsg.TabIndex = 3
        Me.lblInvitationMsg.Text = "Žádná osoba není vybraná."
        '
        'lblInvitationsInfo
        '
        Me.lblInvitationsInfo.AutoSize = True
        Me.lblInvitationsInfo.Location = New System.Drawing.Point(6, 16)
        Me.lblInvitationsInfo.Name = "lblInvitationsInfo"
        Me.lblInvitationsInfo.Size = New System.Drawing.Size(257, 13)
        Me.lblInvitationsInfo.TabIndex = 2
        Me.lblInvitationsInfo.Text = "Seznam osob v definovaném vztahu s osobou vězně"
        '
        'btnAddNewRelationShip
        '
        Me.btnAddNewRelationShip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNewRelationShip.Location = New System.Drawing.Point(537, 32)
        Me.btnAddNewRelationShip.Name = "btnAddNewRelationShip"
        Me.btnAddNewRelationShip.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNewRelationShip.TabIndex = 1
        Me.btnAddNewRelationShip.Text = "Nová"
        Me.btnAddNewRelationShip.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(13, 501)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "Informace"
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(355, 483)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 9
        Me.UcErrIcon1.Visible = False
        '
        'UcSelectedPrison1
        '
        Me.UcSelectedPrison1.CanSelectAnotherPrison = True
        Me.UcSelectedPrison1.GroupTitle = "Osoba vězně"
        Me.UcSelectedPrison1.Location = New System.Drawing.Point(12, 12)
        Me.UcSelectedPrison1.Name = "UcSelectedPrison1"
        Me.UcSelectedPrison1.SelectedPrison = Nothing
        Me.UcSelectedPrison1.ShowButtonForSelectPrison = True
        Me.UcSelectedPrison1.Size = New System.Drawing.Size(456, 119)
        Me.UcSelectedPrison1.TabIndex = 8
        '
        'UcFotkaVezne
        '
        Me.UcFotkaVezne.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFotkaVezne.AppUser = Nothing
        Me.UcFotkaVezne.Employee = Nothing
        Me.UcFotkaVezne.Location = New System.Drawing.Point(474, 12)
        Me.UcFotkaVezne.Name = "UcFotkaVezne"
        Me.UcFotkaVezne.OperationButtonVisiblity = False
        Me.UcFotkaVezne.Person = Nothing
        Me.UcFotkaVezne.Prison = Nothing
        Me.UcFotkaVezne.Size = New System.Drawing.Size(156, 203)
        Me.UcFotkaVezne.TabIndex = 0
        '
        'frmNewVisit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 527)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.UcSelectedPrison1)
        Me.Controls.Add(Me.gboxInvitation)
        Me.Controls.Add(Me.btnSaveAndPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UcFotkaVezne)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gboxNewVisit)
        Me.Controls.Add(Me.gboxVisitDay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewVisit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nová návštěva"
        Me.gboxVisitDay.ResumeLayout(False)
        Me.gboxVisitDay.PerformLayout()
        Me.gboxNewVisit.ResumeLayout(False)
        Me.gboxNewVisit.PerformLayout()
        Me.gboxInvitation.ResumeLayout(False)
        Me.gboxInvitation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboxVisitDay As System.Windows.Forms.ComboBox
    Friend WithEvents gboxVisitDay As System.Windows.Forms.GroupBox
    Friend WithEvents lblVisitDayInfo As System.Windows.Forms.Label
    Friend WithEvents btnNewVisitDay As System.Windows.Forms.Button
    Friend WithEvents lblSelectedVisitDay As System.Windows.Forms.Label
    Friend WithEvents UcFotkaVezne As VISitor.ucFotka
    Friend WithEvents gboxNewVisit As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboxVisitLen As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboxVisitEnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboxVistiStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboxVisitRoom As System.Windows.Forms.ComboBox
    Friend WithEvents checkBox As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveAndPrint As System.Windows.Forms.Button
    Friend WithEvents gboxInvitation As System.Windows.Forms.GroupBox
    Friend WithEvents UcSelectedPrison1 As VISitor.ucSelectedPrison
    Friend WithEvents btnAddNewRelationShip As System.Windows.Forms.Button
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblInvitationsInfo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblInvitationMsg As System.Windows.Forms.Label
    Friend WithEvents lboxRelatives As System.Windows.Forms.ListBox
End Class
