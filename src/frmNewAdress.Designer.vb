<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewAdress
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
        Me.gboxAdresa = New System.Windows.Forms.GroupBox()
        Me.checkUseNaseptavac = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHouseNbr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPSC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.txtStreet = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.UcErrIcon1 = New VISitor.ucErrIcon()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.gboxAdresa.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxAdresa
        '
        Me.gboxAdresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboxAdresa.Controls.Add(Me.checkUseNaseptavac)
        Me.gboxAdresa.Controls.Add(Me.Label5)
        Me.gboxAdresa.Controls.Add(Me.txtHouseNbr)
        Me.gboxAdresa.Controls.Add(Me.Label4)
        Me.gboxAdresa.Controls.Add(Me.txtPSC)
        Me.gboxAdresa.Controls.Add(Me.Label3)
        Me.gboxAdresa.Controls.Add(Me.txtTown)
        Me.gboxAdresa.Controls.Add(Me.txtStreet)
        Me.gboxAdresa.Controls.Add(Me.Label2)
        Me.gboxAdresa.Location = New System.Drawing.Point(12, 12)
        Me.gboxAdresa.Name = "gboxAdresa"
        Me.gboxAdresa.Size = New System.Drawing.Size(515, 117)
        Me.gboxAdresa.TabIndex = 2
        Me.gboxAdresa.TabStop = False
        Me.gboxAdresa.Text = "Adresa"
        '
        'checkUseNaseptavac
        '
        Me.checkUseNaseptavac.AutoSize = True
        Me.checkUseNaseptavac.Location = New System.Drawing.Point(154, 80)
        Me.checkUseNaseptavac.Name = "checkUseNaseptavac"
        Me.checkUseNaseptavac.Size = New System.Drawing.Size(84, 17)
        Me.checkUseNaseptavac.TabIndex = 10
        Me.checkUseNaseptavac.Text = "Našeptávač"
        Me.checkUseNaseptavac.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(324, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Číslo domu:"
        '
        'txtHouseNbr
        '
        Me.txtHouseNbr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHouseNbr.Location = New System.Drawing.Point(393, 26)
        Me.txtHouseNbr.Name = "txtHouseNbr"
        Me.txtHouseNbr.Size = New System.Drawing.Size(69, 20)
        Me.txtHouseNbr.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "PSČ:"
        '
        'txtPSC
        '
        Me.txtPSC.Location = New System.Drawing.Point(74, 78)
        Me.txtPSC.Name = "txtPSC"
        Me.txtPSC.Size = New System.Drawing.Size(71, 20)
        Me.txtPSC.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Město:"
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(74, 52)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(238, 20)
        Me.txtTown.TabIndex = 3
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(74, 26)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(238, 20)
        Me.txtStreet.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ulice:"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(452, 137)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Uložit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(371, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'UcErrIcon1
        '
        Me.UcErrIcon1.BackColor = System.Drawing.Color.Transparent
        Me.UcErrIcon1.Location = New System.Drawing.Point(333, 135)
        Me.UcErrIcon1.Name = "UcErrIcon1"
        Me.UcErrIcon1.Size = New System.Drawing.Size(32, 32)
        Me.UcErrIcon1.TabIndex = 5
        Me.UcErrIcon1.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(12, 142)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(54, 13)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.Text = "Informace"
        '
        'frmNewAdress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 172)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.UcErrIcon1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gboxAdresa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewAdress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nová adresa"
        Me.gboxAdresa.ResumeLayout(False)
        Me.gboxAdresa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboxAdresa As System.Windows.Forms.GroupBox
    Friend WithEvents checkUseNaseptavac As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHouseNbr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPSC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTown As System.Windows.Forms.TextBox
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents UcErrIcon1 As ucErrIcon
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
