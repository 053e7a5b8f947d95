<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucErrIcon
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
        Me.imgErr = New System.Windows.Forms.PictureBox()
        CType(Me.imgErr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgErr
        '
        Me.imgErr.Image = Global.VISitor.My.Resources.Resources.ErrorCircle
        Me.imgErr.Location = New System.Drawing.Point(3, 3)
        Me.imgErr.Name = "imgErr"
        Me.imgErr.Size = New System.Drawing.Size(26, 26)
        Me.imgErr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgErr.TabIndex = 12
        Me.imgErr.TabStop = False
        '
        'ucErrIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.imgErr)
        Me.Name = "ucErrIcon"
        Me.Size = New System.Drawing.Size(32, 32)
        CType(Me.imgErr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgErr As System.Windows.Forms.PictureBox

End Class
