<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMarqueOfPrisonFotos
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
        Me.panelFotos = New System.Windows.Forms.Panel
        Me.btnToTheLeft = New System.Windows.Forms.Button
        Me.btnToTheRight = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'panelFotos
        '
        Me.panelFotos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFotos.AutoScroll = True
        Me.panelFotos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelFotos.Location = New System.Drawing.Point(38, 3)
        Me.panelFotos.Name = "panelFotos"
        Me.panelFotos.Size = New System.Drawing.Size(381, 194)
        Me.panelFotos.TabIndex = 0
        '
        'btnToTheLeft
        '
        Me.btnToTheLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnToTheLeft.Location = New System.Drawing.Point(3, 6)
        Me.btnToTheLeft.Name = "btnToTheLeft"
        Me.btnToTheLeft.Size = New System.Drawing.Size(29, 187)
        Me.btnToTheLeft.TabIndex = 1
        Me.btnToTheLeft.Text = "<<"
        Me.btnToTheLeft.UseVisualStyleBackColor = True
        '
        'btnToTheRight
        '
        Me.btnToTheRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnToTheRight.Location = New System.Drawing.Point(425, 3)
        Me.btnToTheRight.Name = "btnToTheRight"
        Me.btnToTheRight.Size = New System.Drawing.Size(29, 187)
        Me.btnToTheRight.TabIndex = 2
        Me.btnToTheRight.Text = ">>"
        Me.btnToTheRight.UseVisualStyleBackColor = True
        '
        'ucMarqueOfPrisonFotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnToTheRight)
        Me.Controls.Add(Me.btnToTheLeft)
        Me.Controls.Add(Me.panelFotos)
        Me.Name = "ucMarqueOfPrisonFotos"
        Me.Size = New System.Drawing.Size(457, 199)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelFotos As System.Windows.Forms.Panel
    Friend WithEvents btnToTheLeft As System.Windows.Forms.Button
    Friend WithEvents btnToTheRight As System.Windows.Forms.Button

End Class
