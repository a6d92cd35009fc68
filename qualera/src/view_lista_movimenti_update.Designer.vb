<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_movimenti_update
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
	'Non modificarla mediante l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_movimenti_update))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tlssalva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.dtgrid = New qualera.custom_grid
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.orario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nopsian = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nopnom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bil = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nopbil = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Autofattura = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ricevuta = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Fattura = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.idopprec = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.blocca = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlssalva, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(853, 55)
        Me.ToolStrip2.TabIndex = 33
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlssalva
        '
        Me.tlssalva.Image = Global.qualera.My.Resources.Resources.salva
        Me.tlssalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlssalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlssalva.Name = "tlssalva"
        Me.tlssalva.Size = New System.Drawing.Size(86, 52)
        Me.tlssalva.Text = "Salva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.qualera.My.Resources.Resources.documenti1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(159, 52)
        Me.ToolStripButton1.Text = "Allinea N°. Causale"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.qualera.My.Resources.Resources.documenti1
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(147, 52)
        Me.ToolStripButton2.Text = "Allinea N°. Anno"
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.anno, Me.data, Me.orario, Me.nop, Me.nopsian, Me.nopnom, Me.bil, Me.nopbil, Me.descrizione, Me.Autofattura, Me.Ricevuta, Me.Fattura, Me.idopprec, Me.blocca})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(853, 395)
        Me.dtgrid.TabIndex = 32
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.Visible = False
        '
        'data
        '
        DataGridViewCellStyle3.Format = "g"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle3
        Me.data.FillWeight = 40.0!
        Me.data.HeaderText = "Data Opz."
        Me.data.Name = "data"
        '
        'orario
        '
        Me.orario.FillWeight = 30.0!
        Me.orario.HeaderText = "Orario"
        Me.orario.Name = "orario"
        Me.orario.ReadOnly = True
        Me.orario.Visible = False
        '
        'nop
        '
        Me.nop.FillWeight = 30.0!
        Me.nop.HeaderText = "N.Op"
        Me.nop.Name = "nop"
        '
        'nopsian
        '
        Me.nopsian.FillWeight = 30.0!
        Me.nopsian.HeaderText = "N.Op.Sian"
        Me.nopsian.Name = "nopsian"
        Me.nopsian.Visible = False
        '
        'nopnom
        '
        Me.nopnom.FillWeight = 30.0!
        Me.nopnom.HeaderText = "N.Op.Caus."
        Me.nopnom.Name = "nopnom"
        '
        'bil
        '
        Me.bil.FillWeight = 20.0!
        Me.bil.HeaderText = "Bil."
        Me.bil.Name = "bil"
        '
        'nopbil
        '
        Me.nopbil.FillWeight = 30.0!
        Me.nopbil.HeaderText = "N.Op.Bil"
        Me.nopbil.Name = "nopbil"
        '
        'descrizione
        '
        Me.descrizione.HeaderText = "Descrizione"
        Me.descrizione.Name = "descrizione"
        Me.descrizione.ReadOnly = True
        '
        'Autofattura
        '
        Me.Autofattura.FillWeight = 40.0!
        Me.Autofattura.HeaderText = "Autofattura"
        Me.Autofattura.Name = "Autofattura"
        '
        'Ricevuta
        '
        Me.Ricevuta.FillWeight = 40.0!
        Me.Ricevuta.HeaderText = "Ricevuta"
        Me.Ricevuta.Name = "Ricevuta"
        '
        'Fattura
        '
        Me.Fattura.FillWeight = 40.0!
        Me.Fattura.HeaderText = "Fattura"
        Me.Fattura.Name = "Fattura"
        '
        'idopprec
        '
        Me.idopprec.HeaderText = "idopprec"
        Me.idopprec.Name = "idopprec"
        Me.idopprec.Visible = False
        '
        'blocca
        '
        Me.blocca.HeaderText = "blocca"
        Me.blocca.Name = "blocca"
        Me.blocca.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.blocca.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.blocca.Visible = False
        '
        'view_lista_movimenti_update
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 450)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_movimenti_update"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aggiorna numero operazioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlssalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nopsian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nopnom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nopbil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Autofattura As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ricevuta As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Fattura As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idopprec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents blocca As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
