<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployers))
        Me.tviewEmploy = New System.Windows.Forms.TreeView()
        Me.ImageListEmploy = New System.Windows.Forms.ImageList(Me.components)
        Me.lviewDetail = New System.Windows.Forms.ListView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnNewEmploy = New System.Windows.Forms.Button()
        Me.btnRemoveEmployee = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnEmployDetail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tviewEmploy
        '
        Me.tviewEmploy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tviewEmploy.ImageIndex = 0
        Me.tviewEmploy.ImageList = Me.ImageListEmploy
        Me.tviewEmploy.Location = New System.Drawing.Point(12, 12)
        Me.tviewEmploy.Name = "tviewEmploy"
        Me.tviewEmploy.SelectedImageIndex = 0
        Me.tviewEmploy.Size = New System.Drawing.Size(187, 430)
        Me.tviewEmploy.TabIndex = 0
        '
        'ImageListEmploy
        '
        Me.ImageListEmploy.ImageStream = CType(resources.GetObject("ImageListEmploy.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListEmploy.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListEmploy.Images.SetKeyName(0, "next.png")
        Me.ImageListEmploy.Images.SetKeyName(1, "Box_Green.png")
        Me.ImageListEmploy.Images.SetKeyName(2, "Box_Orange.png")
        Me.ImageListEmploy.Images.SetKeyName(3, "Box_Blue.png")
        '
        'lviewDetail
        '
        Me.lviewDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lviewDetail.FullRowSelect = True
        Me.lviewDetail.Location = New System.Drawing.Point(205, 12)
        Me.lviewDetail.MultiSelect = False
        Me.lviewDetail.Name = "lviewDetail"
        Me.lviewDetail.Size = New System.Drawing.Size(784, 430)
        Me.lviewDetail.SmallImageList = Me.ImageListEmploy
        Me.lviewDetail.TabIndex = 1
        Me.lviewDetail.UseCompatibleStateImageBehavior = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(914, 448)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNewEmploy
        '
        Me.btnNewEmploy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewEmploy.Location = New System.Drawing.Point(467, 448)
        Me.btnNewEmploy.Name = "btnNewEmploy"
        Me.btnNewEmploy.Size = New System.Drawing.Size(75, 23)
        Me.btnNewEmploy.TabIndex = 3
        Me.btnNewEmploy.Text = "Nový"
        Me.btnNewEmploy.UseVisualStyleBackColor = True
        '
        'btnRemoveEmployee
        '
        Me.btnRemoveEmployee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveEmployee.Enabled = False
        Me.btnRemoveEmployee.Location = New System.Drawing.Point(550, 448)
        Me.btnRemoveEmployee.Name = "btnRemoveEmployee"
        Me.btnRemoveEmployee.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveEmployee.TabIndex = 4
        Me.btnRemoveEmployee.Text = "Odstranit"
        Me.btnRemoveEmployee.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 453)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 5
        Me.lblInfo.Text = "Informace"
        '
        'btnEmployDetail
        '
        Me.btnEmployDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmployDetail.Enabled = False
        Me.btnEmployDetail.Location = New System.Drawing.Point(631, 448)
        Me.btnEmployDetail.Name = "btnEmployDetail"
        Me.btnEmployDetail.Size = New System.Drawing.Size(75, 23)
        Me.btnEmployDetail.TabIndex = 6
        Me.btnEmployDetail.Text = "Detail"
        Me.btnEmployDetail.UseVisualStyleBackColor = True
        '
        'frmEmployers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 483)
        Me.Controls.Add(Me.btnEmployDetail)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnRemoveEmployee)
        Me.Controls.Add(Me.btnNewEmploy)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lviewDetail)
        Me.Controls.Add(Me.tviewEmploy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmployers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zaměstnanci"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tviewEmploy As System.Windows.Forms.TreeView
    Friend WithEvents lviewDetail As System.Windows.Forms.ListView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNewEmploy As System.Windows.Forms.Button
    Friend WithEvents btnRemoveEmployee As System.Windows.Forms.Button
    Friend WithEvents ImageListEmploy As System.Windows.Forms.ImageList
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnEmployDetail As System.Windows.Forms.Button
End Class
