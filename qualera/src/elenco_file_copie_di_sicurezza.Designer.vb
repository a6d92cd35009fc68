<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class elenco_file_copie_di_sicurezza
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(elenco_file_copie_di_sicurezza))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselezionaRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnsalva})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(422, 55)
        Me.ToolStrip1.TabIndex = 35
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnsalva
        '
        Me.btnsalva.Image = Global.qualera.My.Resources.Resources.chiudi
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(102, 52)
        Me.btnsalva.Text = "Home"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sel, Me.codice})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(422, 291)
        Me.dtgrid.TabIndex = 36
        '
        'sel
        '
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'codice
        '
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelezionaTuttoToolStripMenuItem, Me.DeselezionaTuttoToolStripMenuItem, Me.SelezionaRigheSelezionateToolStripMenuItem, Me.DeselezionaRigheSelezionateToolStripMenuItem, Me.EliminaFileToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(228, 114)
        '
        'SelezionaTuttoToolStripMenuItem
        '
        Me.SelezionaTuttoToolStripMenuItem.Name = "SelezionaTuttoToolStripMenuItem"
        Me.SelezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SelezionaTuttoToolStripMenuItem.Text = "Seleziona tutto"
        '
        'DeselezionaTuttoToolStripMenuItem
        '
        Me.DeselezionaTuttoToolStripMenuItem.Name = "DeselezionaTuttoToolStripMenuItem"
        Me.DeselezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeselezionaTuttoToolStripMenuItem.Text = "Deseleziona tutto"
        '
        'SelezionaRigheSelezionateToolStripMenuItem
        '
        Me.SelezionaRigheSelezionateToolStripMenuItem.Name = "SelezionaRigheSelezionateToolStripMenuItem"
        Me.SelezionaRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SelezionaRigheSelezionateToolStripMenuItem.Text = "Seleziona righe selezionate"
        '
        'DeselezionaRigheSelezionateToolStripMenuItem
        '
        Me.DeselezionaRigheSelezionateToolStripMenuItem.Name = "DeselezionaRigheSelezionateToolStripMenuItem"
        Me.DeselezionaRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeselezionaRigheSelezionateToolStripMenuItem.Text = "Deseleziona righe selezionate"
        '
        'EliminaFileToolStripMenuItem
        '
        Me.EliminaFileToolStripMenuItem.Name = "EliminaFileToolStripMenuItem"
        Me.EliminaFileToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.EliminaFileToolStripMenuItem.Text = "Elimina file"
        '
        'elenco_file_copie_di_sicurezza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 346)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "elenco_file_copie_di_sicurezza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log File"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtgrid As System.Windows.Forms.DataGridView
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelezionaTuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselezionaTuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelezionaRigheSelezionateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselezionaRigheSelezionateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
