<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPerson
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView_Result = New System.Windows.Forms.DataGridView()
        Me.dgColumnJmenoOsoby = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgColumnPrijmeniOsoby = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgColumnDatNarOsoby = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgColumnFree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnNewPerson = New System.Windows.Forms.Button()
        Me.PanelHledani = New VISitor.ucntrSearchPerson()
        CType(Me.DataGridView_Result, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Result
        '
        Me.DataGridView_Result.AllowUserToAddRows = False
        Me.DataGridView_Result.AllowUserToDeleteRows = False
        Me.DataGridView_Result.AllowUserToResizeRows = False
        Me.DataGridView_Result.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Result.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Result.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Result.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Result.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgColumnJmenoOsoby, Me.dgColumnPrijmeniOsoby, Me.dgColumnDatNarOsoby, Me.dgColumnFree})
        Me.DataGridView_Result.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_Result.Location = New System.Drawing.Point(12, 194)
        Me.DataGridView_Result.MultiSelect = False
        Me.DataGridView_Result.Name = "DataGridView_Result"
        Me.DataGridView_Result.ReadOnly = True
        Me.DataGridView_Result.RowHeadersWidth = 21
        Me.DataGridView_Result.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Result.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Result.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Result.ShowEditingIcon = False
        Me.DataGridView_Result.Size = New System.Drawing.Size(775, 276)
        Me.DataGridView_Result.TabIndex = 1
        '
        'dgColumnJmenoOsoby
        '
        Me.dgColumnJmenoOsoby.HeaderText = "Jméno"
        Me.dgColumnJmenoOsoby.Name = "dgColumnJmenoOsoby"
        Me.dgColumnJmenoOsoby.ReadOnly = True
        '
        'dgColumnPrijmeniOsoby
        '
        Me.dgColumnPrijmeniOsoby.HeaderText = "Příjmení"
        Me.dgColumnPrijmeniOsoby.Name = "dgColumnPrijmeniOsoby"
        Me.dgColumnPrijmeniOsoby.ReadOnly = True
        '
        'dgColumnDatNarOsoby
        '
        Me.dgColumnDatNarOsoby.HeaderText = "Datum narození"
        Me.dgColumnDatNarOsoby.Name = "dgColumnDatNarOsoby"
        Me.dgColumnDatNarOsoby.ReadOnly = True
        '
        'dgColumnFree
        '
        Me.dgColumnFree.HeaderText = "Celé jméno"
        Me.dgColumnFree.Name = "dgColumnFree"
        Me.dgColumnFree.ReadOnly = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(712, 476)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Vybrat"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(631, 476)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 3
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnNewPerson
        '
        Me.btnNewPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewPerson.Location = New System.Drawing.Point(12, 476)
        Me.btnNewPerson.Name = "btnNewPerson"
        Me.btnNewPerson.Size = New System.Drawing.Size(93, 23)
        Me.btnNewPerson.TabIndex = 4
        Me.btnNewPerson.Text = "Nová  osoba"
        Me.btnNewPerson.UseVisualStyleBackColor = True
        '
        'PanelHledani
        '
        Me.PanelHledani.AccessibleName = "ucntrSearchPerson"
        Me.PanelHledani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelHledani.Location = New System.Drawing.Point(12, 12)
        Me.PanelHledani.Name = "PanelHledani"
        Me.PanelHledani.Size = New System.Drawing.Size(784, 176)
        Me.PanelHledani.TabIndex = 0
        '
        'frmSelectPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 511)
        Me.Controls.Add(Me.btnNewPerson)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.DataGridView_Result)
        Me.Controls.Add(Me.PanelHledani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPerson"
        Me.Text = "Výběr osoby"
        CType(Me.DataGridView_Result, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHledani As VISitor.ucntrSearchPerson
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Private WithEvents DataGridView_Result As System.Windows.Forms.DataGridView
    Friend WithEvents dgColumnJmenoOsoby As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgColumnPrijmeniOsoby As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgColumnDatNarOsoby As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgColumnFree As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNewPerson As System.Windows.Forms.Button
End Class
