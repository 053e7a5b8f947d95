<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPersonAdress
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
        Me.gboxAdress = New System.Windows.Forms.GroupBox()
        Me.btnAddNewAdress = New System.Windows.Forms.Button()
        Me.cboxAdresses = New System.Windows.Forms.ComboBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTown = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gboxAdress.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxAdress
        '
        Me.gboxAdress.Controls.Add(Me.btnAddNewAdress)
        Me.gboxAdress.Controls.Add(Me.cboxAdresses)
        Me.gboxAdress.Controls.Add(Me.lblCountry)
        Me.gboxAdress.Controls.Add(Me.Label3)
        Me.gboxAdress.Controls.Add(Me.lblTown)
        Me.gboxAdress.Controls.Add(Me.Label2)
        Me.gboxAdress.Controls.Add(Me.lblStreet)
        Me.gboxAdress.Controls.Add(Me.Label1)
        Me.gboxAdress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboxAdress.Location = New System.Drawing.Point(0, 0)
        Me.gboxAdress.Margin = New System.Windows.Forms.Padding(0)
        Me.gboxAdress.Name = "gboxAdress"
        Me.gboxAdress.Size = New System.Drawing.Size(424, 91)
        Me.gboxAdress.TabIndex = 0
        Me.gboxAdress.TabStop = False
        Me.gboxAdress.Text = "Adresa"
        '
        'btnAddNewAdress
        '
        Me.btnAddNewAdress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNewAdress.Location = New System.Drawing.Point(331, 45)
        Me.btnAddNewAdress.Name = "btnAddNewAdress"
        Me.btnAddNewAdress.Size = New System.Drawing.Size(87, 23)
        Me.btnAddNewAdress.TabIndex = 1
        Me.btnAddNewAdress.Text = "Nová adresa"
        Me.btnAddNewAdress.UseVisualStyleBackColor = True
        Me.btnAddNewAdress.Visible = False
        '
        'cboxAdresses
        '
        Me.cboxAdresses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboxAdresses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxAdresses.DropDownWidth = 300
        Me.cboxAdresses.FormattingEnabled = True
        Me.cboxAdresses.Location = New System.Drawing.Point(268, 18)
        Me.cboxAdresses.Name = "cboxAdresses"
        Me.cboxAdresses.Size = New System.Drawing.Size(150, 21)
        Me.cboxAdresses.TabIndex = 0
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(62, 62)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(200, 22)
        Me.lblCountry.TabIndex = 7
        Me.lblCountry.Text = "--"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "stát:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTown
        '
        Me.lblTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTown.Location = New System.Drawing.Point(62, 40)
        Me.lblTown.Name = "lblTown"
        Me.lblTown.Size = New System.Drawing.Size(200, 22)
        Me.lblTown.TabIndex = 5
        Me.lblTown.Text = "--"
        Me.lblTown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 22)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "obec:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStreet
        '
        Me.lblStreet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStreet.Location = New System.Drawing.Point(62, 18)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(200, 22)
        Me.lblStreet.TabIndex = 3
        Me.lblStreet.Text = "--"
        Me.lblStreet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ulice:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucPersonAdress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboxAdress)
        Me.Name = "ucPersonAdress"
        Me.Size = New System.Drawing.Size(424, 91)
        Me.gboxAdress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxAdress As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddNewAdress As System.Windows.Forms.Button
    Friend WithEvents cboxAdresses As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTown As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
