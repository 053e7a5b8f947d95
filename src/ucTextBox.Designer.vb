<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTextBox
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
        Me.components = New System.ComponentModel.Container()
        Me.lblPopisek = New System.Windows.Forms.Label()
        Me.txtTextBox = New System.Windows.Forms.TextBox()
        Me.btnButton = New System.Windows.Forms.Button()
        Me.ToolTipForucTextBox = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblPopisek
        '
        Me.lblPopisek.Location = New System.Drawing.Point(3, 3)
        Me.lblPopisek.Name = "lblPopisek"
        Me.lblPopisek.Size = New System.Drawing.Size(77, 23)
        Me.lblPopisek.TabIndex = 0
        Me.lblPopisek.Text = "Popisek:"
        Me.lblPopisek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTextBox
        '
        Me.txtTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTextBox.Location = New System.Drawing.Point(86, 5)
        Me.txtTextBox.Name = "txtTextBox"
        Me.txtTextBox.Size = New System.Drawing.Size(140, 20)
        Me.txtTextBox.TabIndex = 1
        '
        'btnButton
        '
        Me.btnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnButton.Location = New System.Drawing.Point(232, 3)
        Me.btnButton.Name = "btnButton"
        Me.btnButton.Size = New System.Drawing.Size(74, 23)
        Me.btnButton.TabIndex = 2
        Me.btnButton.Text = ".."
        Me.btnButton.UseVisualStyleBackColor = True
        '
        'ucTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnButton)
        Me.Controls.Add(Me.txtTextBox)
        Me.Controls.Add(Me.lblPopisek)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucTextBox"
        Me.Size = New System.Drawing.Size(309, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPopisek As System.Windows.Forms.Label
    Friend WithEvents txtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipForucTextBox As System.Windows.Forms.ToolTip

End Class
