<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgSelectPrison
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
        Me.ListViewGroups = New System.Windows.Forms.ListView()
        Me.ListViewItems = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.UcFotka1 = New VISitor.ucFotka()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSelectedPersonName = New System.Windows.Forms.Label()
        Me.lblSelectedPersonVIScode = New System.Windows.Forms.Label()
        Me.lblSelectedPersonBDate = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSelectedPersonLiving = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListViewGroups
        '
        Me.ListViewGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListViewGroups.Location = New System.Drawing.Point(12, 25)
        Me.ListViewGroups.Name = "ListViewGroups"
        Me.ListViewGroups.Size = New System.Drawing.Size(129, 298)
        Me.ListViewGroups.TabIndex = 0
        Me.ListViewGroups.UseCompatibleStateImageBehavior = False
        '
        'ListViewItems
        '
        Me.ListViewItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewItems.Location = New System.Drawing.Point(147, 24)
        Me.ListViewItems.Name = "ListViewItems"
        Me.ListViewItems.Size = New System.Drawing.Size(333, 299)
        Me.ListViewItems.TabIndex = 1
        Me.ListViewItems.UseCompatibleStateImageBehavior = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Skupina vězněných osob"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(147, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Osoby ve skupině:"
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Location = New System.Drawing.Point(544, 329)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "Vybrat"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'UcFotka1
        '
        Me.UcFotka1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFotka1.AppUser = Nothing
        Me.UcFotka1.Employee = Nothing
        Me.UcFotka1.Location = New System.Drawing.Point(489, 38)
        Me.UcFotka1.Name = "UcFotka1"
        Me.UcFotka1.OperationButtonVisiblity = True
        Me.UcFotka1.Person = Nothing
        Me.UcFotka1.Prison = Nothing
        Me.UcFotka1.Size = New System.Drawing.Size(130, 154)
        Me.UcFotka1.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(463, 329)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblSelectedPersonName
        '
        Me.lblSelectedPersonName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedPersonName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSelectedPersonName.ForeColor = System.Drawing.Color.Blue
        Me.lblSelectedPersonName.Location = New System.Drawing.Point(486, 195)
        Me.lblSelectedPersonName.Name = "lblSelectedPersonName"
        Me.lblSelectedPersonName.Size = New System.Drawing.Size(136, 23)
        Me.lblSelectedPersonName.TabIndex = 7
        Me.lblSelectedPersonName.Text = "Jméno vybrané osoby"
        Me.lblSelectedPersonName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSelectedPersonVIScode
        '
        Me.lblSelectedPersonVIScode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedPersonVIScode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSelectedPersonVIScode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectedPersonVIScode.Location = New System.Drawing.Point(486, 218)
        Me.lblSelectedPersonVIScode.Name = "lblSelectedPersonVIScode"
        Me.lblSelectedPersonVIScode.Size = New System.Drawing.Size(136, 23)
        Me.lblSelectedPersonVIScode.TabIndex = 8
        Me.lblSelectedPersonVIScode.Text = "Jméno vybrané osoby"
        Me.lblSelectedPersonVIScode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSelectedPersonBDate
        '
        Me.lblSelectedPersonBDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedPersonBDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSelectedPersonBDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectedPersonBDate.Location = New System.Drawing.Point(486, 241)
        Me.lblSelectedPersonBDate.Name = "lblSelectedPersonBDate"
        Me.lblSelectedPersonBDate.Size = New System.Drawing.Size(136, 23)
        Me.lblSelectedPersonBDate.TabIndex = 9
        Me.lblSelectedPersonBDate.Text = "Jméno vybrané osoby"
        Me.lblSelectedPersonBDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 334)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 10
        Me.lblInfo.Text = "Informace"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(509, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Vybraná osoba"
        '
        'lblSelectedPersonLiving
        '
        Me.lblSelectedPersonLiving.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedPersonLiving.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSelectedPersonLiving.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectedPersonLiving.Location = New System.Drawing.Point(486, 264)
        Me.lblSelectedPersonLiving.Name = "lblSelectedPersonLiving"
        Me.lblSelectedPersonLiving.Size = New System.Drawing.Size(136, 23)
        Me.lblSelectedPersonLiving.TabIndex = 12
        Me.lblSelectedPersonLiving.Text = "Jméno vybrané osoby"
        Me.lblSelectedPersonLiving.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDlgSelectPrison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 364)
        Me.Controls.Add(Me.lblSelectedPersonLiving)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblSelectedPersonBDate)
        Me.Controls.Add(Me.lblSelectedPersonVIScode)
        Me.Controls.Add(Me.lblSelectedPersonName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.UcFotka1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListViewItems)
        Me.Controls.Add(Me.ListViewGroups)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(840, 580)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(580, 28)
        Me.Name = "frmDlgSelectPrison"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výběr osoby vězně"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListViewGroups As System.Windows.Forms.ListView
    Friend WithEvents ListViewItems As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UcFotka1 As VISitor.ucFotka
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSelectedPersonName As System.Windows.Forms.Label
    Friend WithEvents lblSelectedPersonVIScode As System.Windows.Forms.Label
    Friend WithEvents lblSelectedPersonBDate As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSelectedPersonLiving As System.Windows.Forms.Label
End Class
