<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditEmployee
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditEmployee))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.UcFotka1 = New VISitor.ucFotka()
        Me.UcPersonTitul1 = New VISitor.ucPersonTitul()
        Me.UcEmpCls1 = New VISitor.ucEmpCls()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.UcPersonBirthDate1 = New VISitor.ucPersonBirthDate()
        Me.UcPersonName1 = New VISitor.ucPersonName()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(416, 400)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 410)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(39, 13)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Label1"
        '
        'UcFotka1
        '
        Me.UcFotka1.AppUser = Nothing
        Me.UcFotka1.Employee = Nothing
        Me.UcFotka1.Location = New System.Drawing.Point(348, 201)
        Me.UcFotka1.Name = "UcFotka1"
        Me.UcFotka1.OperationButtonVisiblity = True
        Me.UcFotka1.Person = Nothing
        Me.UcFotka1.Prison = Nothing
        Me.UcFotka1.Size = New System.Drawing.Size(144, 186)
        Me.UcFotka1.TabIndex = 9
        Me.UcFotka1.ZobrazenyObrazek = CType(resources.GetObject("UcFotka1.ZobrazenyObrazek"), System.Drawing.Image)
        '
        'UcPersonTitul1
        '
        Me.UcPersonTitul1.GroupBoxCaption = "Více informací"
        Me.UcPersonTitul1.Location = New System.Drawing.Point(248, 117)
        Me.UcPersonTitul1.Name = "UcPersonTitul1"
        Me.UcPersonTitul1.Person = Nothing
        Me.UcPersonTitul1.Size = New System.Drawing.Size(242, 78)
        Me.UcPersonTitul1.TabIndex = 8
        '
        'UcEmpCls1
        '
        Me.UcEmpCls1.Employee = Nothing
        Me.UcEmpCls1.EnableOfCheckActivePerson = True
        Me.UcEmpCls1.EnableOfCheckHeadMasterOfVisitDAy = True
        Me.UcEmpCls1.EnableOfCheckVirtualPerson = True
        Me.UcEmpCls1.GroupBoxCaption = "Informace o zaměstnanci"
        Me.UcEmpCls1.Location = New System.Drawing.Point(15, 201)
        Me.UcEmpCls1.Name = "UcEmpCls1"
        Me.UcEmpCls1.Size = New System.Drawing.Size(327, 186)
        Me.UcEmpCls1.TabIndex = 7
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(378, 391)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 3
        Me.UcErrIcon1.Visible = False
        '
        'UcPersonBirthDate1
        '
        Me.UcPersonBirthDate1.GroupBoxLabel = "Datum narození"
        Me.UcPersonBirthDate1.Location = New System.Drawing.Point(12, 117)
        Me.UcPersonBirthDate1.Name = "UcPersonBirthDate1"
        Me.UcPersonBirthDate1.Person = Nothing
        Me.UcPersonBirthDate1.Size = New System.Drawing.Size(230, 78)
        Me.UcPersonBirthDate1.TabIndex = 2
        '
        'UcPersonName1
        '
        Me.UcPersonName1.GroupBoxLabel = "Jméno osoby"
        Me.UcPersonName1.Location = New System.Drawing.Point(12, 12)
        Me.UcPersonName1.Name = "UcPersonName1"
        Me.UcPersonName1.Person = Nothing
        Me.UcPersonName1.Size = New System.Drawing.Size(328, 96)
        Me.UcPersonName1.TabIndex = 1
        '
        'frmEditEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 435)
        Me.Controls.Add(Me.UcFotka1)
        Me.Controls.Add(Me.UcPersonTitul1)
        Me.Controls.Add(Me.UcEmpCls1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.UcPersonBirthDate1)
        Me.Controls.Add(Me.UcPersonName1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditEmployee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detail zaměstnance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents UcPersonName1 As VISitor.ucPersonName
    Friend WithEvents UcPersonBirthDate1 As VISitor.ucPersonBirthDate
    Friend WithEvents UcErrIcon1 As VISitor.ucErrIcon
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents UcEmpCls1 As VISitor.ucEmpCls
    Friend WithEvents UcPersonTitul1 As VISitor.ucPersonTitul
    Friend WithEvents UcFotka1 As VISitor.ucFotka
End Class
