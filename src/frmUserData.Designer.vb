<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserData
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnChangeUserPassWord = New System.Windows.Forms.Button()
        Me.UcEmpCls1 = New VISitor.ucEmpCls()
        Me.UcPersonBirthDate1 = New VISitor.ucPersonBirthDate()
        Me.UcPersonTitul1 = New VISitor.ucPersonTitul()
        Me.UcPersonName1 = New VISitor.ucPersonName()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.UcFotka1 = New VISitor.ucFotka()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(473, 370)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(93, 380)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "Informace"
        '
        'btnChangeUserPassWord
        '
        Me.btnChangeUserPassWord.Location = New System.Drawing.Point(12, 375)
        Me.btnChangeUserPassWord.Name = "btnChangeUserPassWord"
        Me.btnChangeUserPassWord.Size = New System.Drawing.Size(75, 23)
        Me.btnChangeUserPassWord.TabIndex = 9
        Me.btnChangeUserPassWord.Text = "Změnit heslo"
        Me.btnChangeUserPassWord.UseVisualStyleBackColor = True
        '
        'UcEmpCls1
        '
        Me.UcEmpCls1.Employee = Nothing
        Me.UcEmpCls1.EnableOfCheckActivePerson = False
        Me.UcEmpCls1.EnableOfCheckHeadMasterOfVisitDAy = True
        Me.UcEmpCls1.EnableOfCheckVirtualPerson = False
        Me.UcEmpCls1.GroupBoxCaption = "Informace o zaměstnanci"
        Me.UcEmpCls1.Location = New System.Drawing.Point(12, 176)
        Me.UcEmpCls1.Name = "UcEmpCls1"
        Me.UcEmpCls1.Size = New System.Drawing.Size(285, 185)
        Me.UcEmpCls1.TabIndex = 7
        '
        'UcPersonBirthDate1
        '
        Me.UcPersonBirthDate1.GroupBoxLabel = "Datum narození"
        Me.UcPersonBirthDate1.Location = New System.Drawing.Point(303, 176)
        Me.UcPersonBirthDate1.Name = "UcPersonBirthDate1"
        Me.UcPersonBirthDate1.Person = Nothing
        Me.UcPersonBirthDate1.Size = New System.Drawing.Size(246, 78)
        Me.UcPersonBirthDate1.TabIndex = 6
        '
        'UcPersonTitul1
        '
        Me.UcPersonTitul1.GroupBoxCaption = "Vzdělání"
        Me.UcPersonTitul1.Location = New System.Drawing.Point(303, 260)
        Me.UcPersonTitul1.Name = "UcPersonTitul1"
        Me.UcPersonTitul1.Person = Nothing
        Me.UcPersonTitul1.Size = New System.Drawing.Size(246, 101)
        Me.UcPersonTitul1.TabIndex = 5
        '
        'UcPersonName1
        '
        Me.UcPersonName1.GroupBoxLabel = "Jméno osoby"
        Me.UcPersonName1.Location = New System.Drawing.Point(139, 12)
        Me.UcPersonName1.Name = "UcPersonName1"
        Me.UcPersonName1.Person = Nothing
        Me.UcPersonName1.Size = New System.Drawing.Size(410, 90)
        Me.UcPersonName1.TabIndex = 4
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(149, 125)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 1
        Me.UcErrIcon1.Visible = False
        '
        'UcFotka1
        '
        Me.UcFotka1.AppUser = Nothing
        Me.UcFotka1.Employee = Nothing
        Me.UcFotka1.Location = New System.Drawing.Point(12, 12)
        Me.UcFotka1.Name = "UcFotka1"
        Me.UcFotka1.OperationButtonVisiblity = False
        Me.UcFotka1.Person = Nothing
        Me.UcFotka1.Prison = Nothing
        Me.UcFotka1.Size = New System.Drawing.Size(121, 158)
        Me.UcFotka1.TabIndex = 0
        Me.UcFotka1.ZobrazenyObrazek = Nothing
        '
        'frmUserData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 405)
        Me.Controls.Add(Me.btnChangeUserPassWord)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcEmpCls1)
        Me.Controls.Add(Me.UcPersonBirthDate1)
        Me.Controls.Add(Me.UcPersonTitul1)
        Me.Controls.Add(Me.UcPersonName1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.UcFotka1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserData"
        Me.ShowInTaskbar = False
        Me.Text = "Profil uživatele"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcFotka1 As VISitor.ucFotka
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents UcPersonName1 As VISitor.ucPersonName
    Friend WithEvents UcPersonTitul1 As VISitor.ucPersonTitul
    Friend WithEvents UcPersonBirthDate1 As VISitor.ucPersonBirthDate
    Friend WithEvents UcEmpCls1 As VISitor.ucEmpCls
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnChangeUserPassWord As System.Windows.Forms.Button
End Class
