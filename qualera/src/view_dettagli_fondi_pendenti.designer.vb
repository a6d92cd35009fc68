Partial Class view_dettagli_fondi_pendenti
  Inherits System.Windows.Forms.Form

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla nell'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_fondi_pendenti))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
    Me.btnsalva = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.btncerca = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
    Me.FondoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.EichetteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
    Me.btnelimina = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.dtgrid = New qualera.custom_grid()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.fkmag = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.fkimb = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.contexgriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.CercaImballoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AnnullaImballoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
    Me.CercaAnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AnnullaAnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
    Me.AssegnaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SalvaNuovoLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.tlscrealotto1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.CercaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.AnnullaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
    Me.StampaEtichetteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.lbltot = New System.Windows.Forms.Label()
    Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
    Me.btnnuovopag = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
    Me.btneliminapag = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
    Me.txttp = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.txtcod = New System.Windows.Forms.TextBox()
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.AggiornaContatoreCodiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.rbmagazzino = New System.Windows.Forms.RadioButton()
    Me.rbcampo = New System.Windows.Forms.RadioButton()
    Me.txttotqta = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtpzmd = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtlotto = New System.Windows.Forms.TextBox()
    Me.contextestata = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.GeneraLottoSalvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SalvaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.tlscrealotto = New System.Windows.Forms.ToolStripMenuItem()
    Me.AnnullaLottoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.EliminaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
    Me.CercaLottiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.chkevaso = New System.Windows.Forms.CheckBox()
    Me.chkpag = New System.Windows.Forms.CheckBox()
    Me.txtnote = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.cmbbanca = New System.Windows.Forms.ComboBox()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.cmbpagamenti = New System.Windows.Forms.ComboBox()
    Me.txtndoc = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtdatadocumento = New System.Windows.Forms.MaskedTextBox()
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
    Me.txtstima = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtvalore = New System.Windows.Forms.TextBox()
    Me.txtpart = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.cmbfondi = New System.Windows.Forms.ComboBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmbartcarico = New System.Windows.Forms.TextBox()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.txtcercaanagrafica = New System.Windows.Forms.TextBox()
    Me.txtdataacquisto = New System.Windows.Forms.MaskedTextBox()
    Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.btnlistaartcarico = New System.Windows.Forms.Button()
    Me.btncercaartcarico = New System.Windows.Forms.Button()
    Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.btnlistaanag = New System.Windows.Forms.Button()
    Me.btnagganag = New System.Windows.Forms.Button()
    Me.btnuidanag = New System.Windows.Forms.Button()
    Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
    Me.Panel8 = New System.Windows.Forms.Panel()
    Me.Panel7 = New System.Windows.Forms.Panel()
    Me.btnaggbanca = New System.Windows.Forms.Button()
    Me.btncercabanca = New System.Windows.Forms.Button()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.btnaggtppag = New System.Windows.Forms.Button()
    Me.btncercatppag = New System.Windows.Forms.Button()
    Me.txtmagazzino = New System.Windows.Forms.TextBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.btnaggmagdest = New System.Windows.Forms.Button()
    Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
    Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.rata = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.commento = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.lett = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.casse = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Pagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.Evaso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.fklotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Lotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ToolStrip1.SuspendLayout
    Me.Panel1.SuspendLayout
    CType(Me.dtgrid,System.ComponentModel.ISupportInitialize).BeginInit
    Me.contexgriglia.SuspendLayout
    Me.ToolStrip3.SuspendLayout
    Me.ContextMenuStrip1.SuspendLayout
    Me.contextestata.SuspendLayout
    Me.TableLayoutPanel1.SuspendLayout
    Me.Panel5.SuspendLayout
    Me.Panel4.SuspendLayout
    Me.TableLayoutPanel2.SuspendLayout
    Me.Panel8.SuspendLayout
    Me.Panel7.SuspendLayout
    Me.Panel6.SuspendLayout
    Me.TableLayoutPanel3.SuspendLayout
    Me.SuspendLayout
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btncerca, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.btnelimina, Me.ToolStripSeparator13, Me.ToolStripButton2, Me.ToolStripButton3})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(1060, 70)
    Me.ToolStrip1.TabIndex = 8
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btnnuovo
    '
    Me.btnnuovo.Image = CType(resources.GetObject("btnnuovo.Image"),System.Drawing.Image)
    Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnnuovo.Name = "btnnuovo"
    Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
    Me.btnnuovo.Text = "Nuovo"
    Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'btnsalva
    '
    Me.btnsalva.Image = CType(resources.GetObject("btnsalva.Image"),System.Drawing.Image)
    Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnsalva.Name = "btnsalva"
    Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.btnsalva.Size = New System.Drawing.Size(62, 67)
    Me.btnsalva.Text = "Salva"
    Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
    '
    'btncerca
    '
    Me.btncerca.Image = CType(resources.GetObject("btncerca.Image"),System.Drawing.Image)
    Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btncerca.Name = "btncerca"
    Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.btncerca.Size = New System.Drawing.Size(62, 67)
    Me.btncerca.Text = "Cerca"
    Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
    '
    'ToolStripButton1
    '
    Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FondoToolStripMenuItem, Me.EichetteToolStripMenuItem})
    Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"),System.Drawing.Image)
    Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
    Me.ToolStripButton1.Name = "ToolStripButton1"
    Me.ToolStripButton1.Size = New System.Drawing.Size(64, 67)
    Me.ToolStripButton1.Text = "Stampa"
    Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'FondoToolStripMenuItem
    '
    Me.FondoToolStripMenuItem.Name = "FondoToolStripMenuItem"
    Me.FondoToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
    Me.FondoToolStripMenuItem.Text = "Fondo"
    '
    'EichetteToolStripMenuItem
    '
    Me.EichetteToolStripMenuItem.Name = "EichetteToolStripMenuItem"
    Me.EichetteToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
    Me.EichetteToolStripMenuItem.Text = "Eichette"
    '
    'ToolStripSeparator4
    '
    Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
    Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
    '
    'btnelimina
    '
    Me.btnelimina.Image = CType(resources.GetObject("btnelimina.Image"),System.Drawing.Image)
    Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnelimina.Name = "btnelimina"
    Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.btnelimina.Size = New System.Drawing.Size(62, 67)
    Me.btnelimina.Text = "Elimina"
    Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'ToolStripSeparator13
    '
    Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
    Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 70)
    '
    'ToolStripButton2
    '
    Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"),System.Drawing.Image)
    Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton2.Name = "ToolStripButton2"
    Me.ToolStripButton2.Size = New System.Drawing.Size(52, 67)
    Me.ToolStripButton2.Text = "Chiudi"
    Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.ToolStripButton2.Visible = false
    '
    'ToolStripButton3
    '
    Me.ToolStripButton3.Image = My.Resources.Resources.giacenza1
    Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton3.Name = "ToolStripButton3"
    Me.ToolStripButton3.Size = New System.Drawing.Size(52, 67)
    Me.ToolStripButton3.Text = "Allinea "
    Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.dtgrid)
    Me.Panel1.Controls.Add(Me.lbltot)
    Me.Panel1.Controls.Add(Me.ToolStrip3)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(653, 3)
    Me.Panel1.Name = "Panel1"
    Me.TableLayoutPanel3.SetRowSpan(Me.Panel1, 2)
    Me.Panel1.Size = New System.Drawing.Size(404, 674)
    Me.Panel1.TabIndex = 9
    '
    'dtgrid
    '
    Me.dtgrid.AllowUserToAddRows = false
    Me.dtgrid.AllowUserToDeleteRows = false
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
    Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.dtgrid.BackgroundColor = System.Drawing.Color.White
    Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.fkmag, Me.fkimb, Me.Imballo, Me.annata})
    Me.dtgrid.ContextMenuStrip = Me.contexgriglia
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle6
    Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dtgrid.Location = New System.Drawing.Point(0, 70)
    Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.dtgrid.Name = "dtgrid"
    Me.dtgrid.RowHeadersVisible = false
    Me.dtgrid.RowTemplate.Height = 24
    Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.dtgrid.Size = New System.Drawing.Size(404, 560)
    Me.dtgrid.TabIndex = 220
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.HeaderText = "id"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.Visible = false
    '
    'DataGridViewTextBoxColumn2
    '
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle4.Format = "d"
    DataGridViewCellStyle4.NullValue = Nothing
    Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
    Me.DataGridViewTextBoxColumn2.FillWeight = 65!
    Me.DataGridViewTextBoxColumn2.HeaderText = "Data"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.FillWeight = 40!
    Me.DataGridViewTextBoxColumn3.HeaderText = "N.°"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    '
    'DataGridViewTextBoxColumn4
    '
    Me.DataGridViewTextBoxColumn4.FillWeight = 30!
    Me.DataGridViewTextBoxColumn4.HeaderText = "Lett."
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    '
    'DataGridViewTextBoxColumn5
    '
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
    Me.DataGridViewTextBoxColumn5.FillWeight = 50!
    Me.DataGridViewTextBoxColumn5.HeaderText = "Casse"
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    '
    'DataGridViewTextBoxColumn6
    '
    DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
    Me.DataGridViewTextBoxColumn6.FillWeight = 50!
    Me.DataGridViewTextBoxColumn6.HeaderText = "Qtà"
    Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
    '
    'DataGridViewTextBoxColumn7
    '
    DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle15
    Me.DataGridViewTextBoxColumn7.FillWeight = 50!
    Me.DataGridViewTextBoxColumn7.HeaderText = "Prezzo"
    Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
    Me.DataGridViewTextBoxColumn7.Visible = false
    '
    'DataGridViewCheckBoxColumn1
    '
    Me.DataGridViewCheckBoxColumn1.FillWeight = 55!
    Me.DataGridViewCheckBoxColumn1.HeaderText = "Pagato"
    Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
    Me.DataGridViewCheckBoxColumn1.Visible = false
    '
    'DataGridViewCheckBoxColumn2
    '
    Me.DataGridViewCheckBoxColumn2.FillWeight = 55!
    Me.DataGridViewCheckBoxColumn2.HeaderText = "Evaso"
    Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
    Me.DataGridViewCheckBoxColumn2.Visible = false
    '
    'DataGridViewTextBoxColumn8
    '
    Me.DataGridViewTextBoxColumn8.HeaderText = "fklotto"
    Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
    Me.DataGridViewTextBoxColumn8.Visible = false
    '
    'DataGridViewTextBoxColumn9
    '
    Me.DataGridViewTextBoxColumn9.FillWeight = 80!
    Me.DataGridViewTextBoxColumn9.HeaderText = "Lotto"
    Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
    Me.DataGridViewTextBoxColumn9.ReadOnly = true
    '
    'fkmag
    '
    Me.fkmag.HeaderText = "fkmag"
    Me.fkmag.Name = "fkmag"
    Me.fkmag.Visible = false
    '
    'fkimb
    '
    Me.fkimb.HeaderText = "fkimballo"
    Me.fkimb.Name = "fkimb"
    Me.fkimb.Visible = false
    '
    'Imballo
    '
    Me.Imballo.FillWeight = 80!
    Me.Imballo.HeaderText = "Imballo"
    Me.Imballo.Name = "Imballo"
    Me.Imballo.ReadOnly = true
    '
    'annata
    '
    Me.annata.FillWeight = 50!
    Me.annata.HeaderText = "Annata"
    Me.annata.Name = "annata"
    Me.annata.ReadOnly = true
    '
    'contexgriglia
    '
    Me.contexgriglia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CercaImballoToolStripMenuItem, Me.AnnullaImballoToolStripMenuItem, Me.ToolStripSeparator11, Me.CercaAnnataToolStripMenuItem, Me.AnnullaAnnataToolStripMenuItem, Me.ToolStripSeparator12, Me.AssegnaLottoToolStripMenuItem, Me.ToolStripMenuItem2, Me.SalvaNuovoLottoToolStripMenuItem, Me.tlscrealotto1, Me.CercaLottoToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem1, Me.AnnullaLottoToolStripMenuItem, Me.ToolStripSeparator9, Me.StampaEtichetteToolStripMenuItem})
    Me.contexgriglia.Name = "ContextMenuStrip1"
    Me.contexgriglia.Size = New System.Drawing.Size(199, 292)
    '
    'CercaImballoToolStripMenuItem
    '
    Me.CercaImballoToolStripMenuItem.Name = "CercaImballoToolStripMenuItem"
    Me.CercaImballoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.CercaImballoToolStripMenuItem.Text = "Cerca imballo"
    '
    'AnnullaImballoToolStripMenuItem
    '
    Me.AnnullaImballoToolStripMenuItem.Name = "AnnullaImballoToolStripMenuItem"
    Me.AnnullaImballoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.AnnullaImballoToolStripMenuItem.Text = "Annulla imballo"
    '
    'ToolStripSeparator11
    '
    Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
    Me.ToolStripSeparator11.Size = New System.Drawing.Size(195, 6)
    '
    'CercaAnnataToolStripMenuItem
    '
    Me.CercaAnnataToolStripMenuItem.Name = "CercaAnnataToolStripMenuItem"
    Me.CercaAnnataToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.CercaAnnataToolStripMenuItem.Text = "Cerca annata"
    '
    'AnnullaAnnataToolStripMenuItem
    '
    Me.AnnullaAnnataToolStripMenuItem.Name = "AnnullaAnnataToolStripMenuItem"
    Me.AnnullaAnnataToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.AnnullaAnnataToolStripMenuItem.Text = "Annulla annata"
    '
    'ToolStripSeparator12
    '
    Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
    Me.ToolStripSeparator12.Size = New System.Drawing.Size(195, 6)
    '
    'AssegnaLottoToolStripMenuItem
    '
    Me.AssegnaLottoToolStripMenuItem.Name = "AssegnaLottoToolStripMenuItem"
    Me.AssegnaLottoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.AssegnaLottoToolStripMenuItem.Text = "Genera lotto/Salva"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(198, 22)
    Me.ToolStripMenuItem2.Text = "Assegna lotto contratto"
    '
    'SalvaNuovoLottoToolStripMenuItem
    '
    Me.SalvaNuovoLottoToolStripMenuItem.Name = "SalvaNuovoLottoToolStripMenuItem"
    Me.SalvaNuovoLottoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.SalvaNuovoLottoToolStripMenuItem.Text = "Assegna nuovo lotto"
    '
    'tlscrealotto1
    '
    Me.tlscrealotto1.Name = "tlscrealotto1"
    Me.tlscrealotto1.Size = New System.Drawing.Size(198, 22)
    Me.tlscrealotto1.Text = "Crea lotto"
    '
    'CercaLottoToolStripMenuItem
    '
    Me.CercaLottoToolStripMenuItem.Name = "CercaLottoToolStripMenuItem"
    Me.CercaLottoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.CercaLottoToolStripMenuItem.Text = "Cerca lotto"
    '
    'ToolStripSeparator7
    '
    Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
    Me.ToolStripSeparator7.Size = New System.Drawing.Size(195, 6)
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
    Me.ToolStripMenuItem1.Text = "Elimina lotto"
    '
    'AnnullaLottoToolStripMenuItem
    '
    Me.AnnullaLottoToolStripMenuItem.Name = "AnnullaLottoToolStripMenuItem"
    Me.AnnullaLottoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.AnnullaLottoToolStripMenuItem.Text = "Annulla lotto"
    '
    'ToolStripSeparator9
    '
    Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
    Me.ToolStripSeparator9.Size = New System.Drawing.Size(195, 6)
    '
    'StampaEtichetteToolStripMenuItem
    '
    Me.StampaEtichetteToolStripMenuItem.Name = "StampaEtichetteToolStripMenuItem"
    Me.StampaEtichetteToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
    Me.StampaEtichetteToolStripMenuItem.Text = "Stampa etichette"
    '
    'lbltot
    '
    Me.lbltot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
    Me.lbltot.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbltot.Location = New System.Drawing.Point(0, 630)
    Me.lbltot.Name = "lbltot"
    Me.lbltot.Size = New System.Drawing.Size(404, 44)
    Me.lbltot.TabIndex = 0
    Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ToolStrip3
    '
    Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovopag, Me.ToolStripSeparator5, Me.btneliminapag, Me.ToolStripSeparator6, Me.ToolStripButton4, Me.ToolStripSeparator8})
    Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip3.Name = "ToolStrip3"
    Me.ToolStrip3.Size = New System.Drawing.Size(404, 70)
    Me.ToolStrip3.TabIndex = 219
    Me.ToolStrip3.Text = "ToolStrip3"
    '
    'btnnuovopag
    '
    Me.btnnuovopag.Image = CType(resources.GetObject("btnnuovopag.Image"),System.Drawing.Image)
    Me.btnnuovopag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnnuovopag.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnnuovopag.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
    Me.btnnuovopag.Name = "btnnuovopag"
    Me.btnnuovopag.Size = New System.Drawing.Size(52, 67)
    Me.btnnuovopag.Text = "Nuovo"
    Me.btnnuovopag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'ToolStripSeparator5
    '
    Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
    Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
    '
    'btneliminapag
    '
    Me.btneliminapag.Image = CType(resources.GetObject("btneliminapag.Image"),System.Drawing.Image)
    Me.btneliminapag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btneliminapag.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btneliminapag.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
    Me.btneliminapag.Name = "btneliminapag"
    Me.btneliminapag.Size = New System.Drawing.Size(52, 67)
    Me.btneliminapag.Text = "Elimina"
    Me.btneliminapag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'ToolStripSeparator6
    '
    Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
    Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
    '
    'ToolStripButton4
    '
    Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"),System.Drawing.Image)
    Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton4.Name = "ToolStripButton4"
    Me.ToolStripButton4.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.ToolStripButton4.Size = New System.Drawing.Size(67, 67)
    Me.ToolStripButton4.Text = "Etichette"
    Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.ToolStripButton4.Visible = false
    '
    'ToolStripSeparator8
    '
    Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
    Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 70)
    Me.ToolStripSeparator8.Visible = false
    '
    'txttp
    '
    Me.TableLayoutPanel1.SetColumnSpan(Me.txttp, 2)
    Me.txttp.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txttp.Location = New System.Drawing.Point(218, 156)
    Me.txttp.Name = "txttp"
    Me.txttp.ReadOnly = true
    Me.txttp.Size = New System.Drawing.Size(194, 21)
    Me.txttp.TabIndex = 237
    '
    'Label12
    '
    Me.Label12.AutoSize = true
    Me.TableLayoutPanel1.SetColumnSpan(Me.Label12, 2)
    Me.Label12.Location = New System.Drawing.Point(218, 138)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(58, 15)
    Me.Label12.TabIndex = 238
    Me.Label12.Text = "Tipologia"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtcod
    '
    Me.txtcod.ContextMenuStrip = Me.ContextMenuStrip1
    Me.txtcod.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtcod.Location = New System.Drawing.Point(3, 18)
    Me.txtcod.Name = "txtcod"
    Me.txtcod.Size = New System.Drawing.Size(59, 21)
    Me.txtcod.TabIndex = 0
    Me.txtcod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiornaContatoreCodiceToolStripMenuItem})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 26)
    '
    'AggiornaContatoreCodiceToolStripMenuItem
    '
    Me.AggiornaContatoreCodiceToolStripMenuItem.Name = "AggiornaContatoreCodiceToolStripMenuItem"
    Me.AggiornaContatoreCodiceToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
    Me.AggiornaContatoreCodiceToolStripMenuItem.Text = "Aggiorna contatore codice"
    '
    'rbmagazzino
    '
    Me.rbmagazzino.AutoSize = true
    Me.rbmagazzino.Font = New System.Drawing.Font("Microsoft Sans Serif", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rbmagazzino.Location = New System.Drawing.Point(307, 3)
    Me.rbmagazzino.Name = "rbmagazzino"
    Me.rbmagazzino.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
    Me.rbmagazzino.Size = New System.Drawing.Size(60, 18)
    Me.rbmagazzino.TabIndex = 235
    Me.rbmagazzino.TabStop = true
    Me.rbmagazzino.Text = "Magazzino"
    Me.rbmagazzino.UseVisualStyleBackColor = true
    Me.rbmagazzino.Visible = false
    '
    'rbcampo
    '
    Me.rbcampo.AutoSize = true
    Me.rbcampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rbcampo.Location = New System.Drawing.Point(307, 18)
    Me.rbcampo.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
    Me.rbcampo.Name = "rbcampo"
    Me.rbcampo.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
    Me.rbcampo.Size = New System.Drawing.Size(48, 18)
    Me.rbcampo.TabIndex = 234
    Me.rbcampo.TabStop = true
    Me.rbcampo.Text = "Campo"
    Me.rbcampo.UseVisualStyleBackColor = true
    Me.rbcampo.Visible = false
    '
    'txttotqta
    '
    Me.txttotqta.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txttotqta.Location = New System.Drawing.Point(321, 18)
    Me.txttotqta.Name = "txttotqta"
    Me.txttotqta.Size = New System.Drawing.Size(100, 21)
    Me.txttotqta.TabIndex = 5
    Me.txttotqta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label9
    '
    Me.Label9.AutoSize = true
    Me.Label9.Location = New System.Drawing.Point(321, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(63, 15)
    Me.Label9.TabIndex = 232
    Me.Label9.Text = "Totale Qtà"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtpzmd
    '
    Me.txtpzmd.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtpzmd.Location = New System.Drawing.Point(215, 18)
    Me.txtpzmd.Name = "txtpzmd"
    Me.txtpzmd.ReadOnly = true
    Me.txtpzmd.Size = New System.Drawing.Size(100, 21)
    Me.txtpzmd.TabIndex = 4
    Me.txtpzmd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label8
    '
    Me.Label8.AutoSize = true
    Me.Label8.Location = New System.Drawing.Point(215, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(76, 15)
    Me.Label8.TabIndex = 229
    Me.Label8.Text = "Prezzo Med."
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label7
    '
    Me.Label7.AutoSize = true
    Me.TableLayoutPanel1.SetColumnSpan(Me.Label7, 2)
    Me.Label7.Location = New System.Drawing.Point(136, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(56, 15)
    Me.Label7.TabIndex = 228
    Me.Label7.Text = "Soggetto"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtlotto
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.txtlotto, 2)
    Me.txtlotto.ContextMenuStrip = Me.contextestata
    Me.txtlotto.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtlotto.Location = New System.Drawing.Point(3, 310)
    Me.txtlotto.Margin = New System.Windows.Forms.Padding(3, 13, 3, 3)
    Me.txtlotto.Name = "txtlotto"
    Me.txtlotto.ReadOnly = true
    Me.txtlotto.Size = New System.Drawing.Size(206, 21)
    Me.txtlotto.TabIndex = 223
    '
    'contextestata
    '
    Me.contextestata.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraLottoSalvaToolStripMenuItem, Me.SalvaLottoToolStripMenuItem, Me.tlscrealotto, Me.AnnullaLottoToolStripMenuItem1, Me.EliminaLottoToolStripMenuItem, Me.ToolStripSeparator10, Me.CercaLottiToolStripMenuItem})
    Me.contextestata.Name = "ContextMenuStrip2"
    Me.contextestata.Size = New System.Drawing.Size(187, 142)
    '
    'GeneraLottoSalvaToolStripMenuItem
    '
    Me.GeneraLottoSalvaToolStripMenuItem.Name = "GeneraLottoSalvaToolStripMenuItem"
    Me.GeneraLottoSalvaToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.GeneraLottoSalvaToolStripMenuItem.Text = "Genera lotto/Salva"
    '
    'SalvaLottoToolStripMenuItem
    '
    Me.SalvaLottoToolStripMenuItem.Name = "SalvaLottoToolStripMenuItem"
    Me.SalvaLottoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.SalvaLottoToolStripMenuItem.Text = "Assegna nuovo lotto "
    '
    'tlscrealotto
    '
    Me.tlscrealotto.Name = "tlscrealotto"
    Me.tlscrealotto.Size = New System.Drawing.Size(186, 22)
    Me.tlscrealotto.Text = "Crea lotto"
    '
    'AnnullaLottoToolStripMenuItem1
    '
    Me.AnnullaLottoToolStripMenuItem1.Name = "AnnullaLottoToolStripMenuItem1"
    Me.AnnullaLottoToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
    Me.AnnullaLottoToolStripMenuItem1.Text = "Annulla lotto"
    '
    'EliminaLottoToolStripMenuItem
    '
    Me.EliminaLottoToolStripMenuItem.Name = "EliminaLottoToolStripMenuItem"
    Me.EliminaLottoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.EliminaLottoToolStripMenuItem.Text = "Elimina lotto"
    '
    'ToolStripSeparator10
    '
    Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
    Me.ToolStripSeparator10.Size = New System.Drawing.Size(183, 6)
    '
    'CercaLottiToolStripMenuItem
    '
    Me.CercaLottiToolStripMenuItem.Name = "CercaLottiToolStripMenuItem"
    Me.CercaLottiToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
    Me.CercaLottiToolStripMenuItem.Text = "Cerca lotti"
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.TableLayoutPanel2.SetColumnSpan(Me.Label4, 7)
    Me.Label4.Location = New System.Drawing.Point(3, 282)
    Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(397, 15)
    Me.Label4.TabIndex = 222
    Me.Label4.Text = "Lotto (Posizionarsi sul campo lotto  e premere il tasto destro del mouse)"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'chkevaso
    '
    Me.chkevaso.AutoSize = true
    Me.chkevaso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkevaso.Location = New System.Drawing.Point(109, 245)
    Me.chkevaso.Name = "chkevaso"
    Me.chkevaso.Size = New System.Drawing.Size(64, 19)
    Me.chkevaso.TabIndex = 218
    Me.chkevaso.Text = "Evaso"
    Me.chkevaso.UseVisualStyleBackColor = true
    '
    'chkpag
    '
    Me.chkpag.AutoSize = true
    Me.chkpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkpag.Location = New System.Drawing.Point(3, 245)
    Me.chkpag.Name = "chkpag"
    Me.chkpag.Size = New System.Drawing.Size(71, 19)
    Me.chkpag.TabIndex = 217
    Me.chkpag.Text = "Pagato"
    Me.chkpag.UseVisualStyleBackColor = true
    '
    'txtnote
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.txtnote, 6)
    Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtnote.Location = New System.Drawing.Point(3, 187)
    Me.txtnote.MaxLength = 250
    Me.txtnote.Multiline = true
    Me.txtnote.Name = "txtnote"
    Me.txtnote.Size = New System.Drawing.Size(638, 52)
    Me.txtnote.TabIndex = 216
    '
    'Label6
    '
    Me.Label6.AutoSize = true
    Me.Label6.Location = New System.Drawing.Point(3, 169)
    Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(33, 15)
    Me.Label6.TabIndex = 215
    Me.Label6.Text = "Note"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbbanca
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.cmbbanca, 3)
    Me.cmbbanca.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbbanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbbanca.FormattingEnabled = true
    Me.cmbbanca.Location = New System.Drawing.Point(3, 130)
    Me.cmbbanca.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
    Me.cmbbanca.Name = "cmbbanca"
    Me.cmbbanca.Size = New System.Drawing.Size(312, 23)
    Me.cmbbanca.TabIndex = 212
    '
    'Label25
    '
    Me.Label25.AutoSize = true
    Me.Label25.Location = New System.Drawing.Point(3, 109)
    Me.Label25.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(42, 15)
    Me.Label25.TabIndex = 211
    Me.Label25.Text = "Banca"
    Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.Location = New System.Drawing.Point(3, 50)
    Me.Label5.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(67, 15)
    Me.Label5.TabIndex = 207
    Me.Label5.Text = "Pagamenti"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbpagamenti
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.cmbpagamenti, 3)
    Me.cmbpagamenti.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbpagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbpagamenti.FormattingEnabled = true
    Me.cmbpagamenti.Location = New System.Drawing.Point(3, 71)
    Me.cmbpagamenti.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
    Me.cmbpagamenti.Name = "cmbpagamenti"
    Me.cmbpagamenti.Size = New System.Drawing.Size(312, 23)
    Me.cmbpagamenti.TabIndex = 208
    '
    'txtndoc
    '
    Me.txtndoc.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtndoc.Location = New System.Drawing.Point(514, 18)
    Me.txtndoc.Name = "txtndoc"
    Me.txtndoc.Size = New System.Drawing.Size(127, 21)
    Me.txtndoc.TabIndex = 204
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Location = New System.Drawing.Point(514, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(50, 15)
    Me.Label3.TabIndex = 203
    Me.Label3.Text = "N.° doc."
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtdatadocumento
    '
    Me.txtdatadocumento.BackColor = System.Drawing.Color.White
    Me.txtdatadocumento.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtdatadocumento.Location = New System.Drawing.Point(427, 18)
    Me.txtdatadocumento.Mask = "00/00/0000"
    Me.txtdatadocumento.Name = "txtdatadocumento"
    Me.txtdatadocumento.Size = New System.Drawing.Size(81, 21)
    Me.txtdatadocumento.TabIndex = 202
    Me.txtdatadocumento.ValidatingType = GetType(Date)
    '
    'LinkLabel1
    '
    Me.LinkLabel1.AutoSize = true
    Me.LinkLabel1.Location = New System.Drawing.Point(427, 0)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(61, 15)
    Me.LinkLabel1.TabIndex = 201
    Me.LinkLabel1.TabStop = true
    Me.LinkLabel1.Text = "Data Doc."
    '
    'txtstima
    '
    Me.txtstima.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtstima.Location = New System.Drawing.Point(109, 18)
    Me.txtstima.Name = "txtstima"
    Me.txtstima.Size = New System.Drawing.Size(100, 21)
    Me.txtstima.TabIndex = 3
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Location = New System.Drawing.Point(109, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(71, 15)
    Me.Label2.TabIndex = 199
    Me.Label2.Text = "Qtà Stimata"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtvalore
    '
    Me.txtvalore.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtvalore.Location = New System.Drawing.Point(3, 18)
    Me.txtvalore.Name = "txtvalore"
    Me.txtvalore.Size = New System.Drawing.Size(100, 21)
    Me.txtvalore.TabIndex = 2
    '
    'txtpart
    '
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtpart, 4)
    Me.txtpart.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtpart.Location = New System.Drawing.Point(136, 92)
    Me.txtpart.Multiline = true
    Me.txtpart.Name = "txtpart"
    Me.txtpart.ReadOnly = true
    Me.txtpart.Size = New System.Drawing.Size(505, 43)
    Me.txtpart.TabIndex = 196
    '
    'Label17
    '
    Me.Label17.AutoSize = true
    Me.TableLayoutPanel1.SetColumnSpan(Me.Label17, 3)
    Me.Label17.Location = New System.Drawing.Point(136, 74)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(102, 15)
    Me.Label17.TabIndex = 197
    Me.Label17.Text = "Denominaz./Part."
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbfondi
    '
    Me.TableLayoutPanel1.SetColumnSpan(Me.cmbfondi, 2)
    Me.cmbfondi.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbfondi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbfondi.FormattingEnabled = true
    Me.cmbfondi.Location = New System.Drawing.Point(3, 92)
    Me.cmbfondi.Name = "cmbfondi"
    Me.cmbfondi.Size = New System.Drawing.Size(127, 23)
    Me.cmbfondi.TabIndex = 195
    '
    'Label10
    '
    Me.Label10.AutoSize = true
    Me.Label10.Location = New System.Drawing.Point(3, 74)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(38, 15)
    Me.Label10.TabIndex = 194
    Me.Label10.Text = "Fondi"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Location = New System.Drawing.Point(3, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(71, 15)
    Me.Label1.TabIndex = 193
    Me.Label1.Text = "Valore Euro"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbartcarico
    '
    Me.cmbartcarico.BackColor = System.Drawing.Color.WhiteSmoke
    Me.TableLayoutPanel1.SetColumnSpan(Me.cmbartcarico, 3)
    Me.cmbartcarico.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbartcarico.Location = New System.Drawing.Point(3, 156)
    Me.cmbartcarico.Multiline = true
    Me.cmbartcarico.Name = "cmbartcarico"
    Me.cmbartcarico.ReadOnly = true
    Me.cmbartcarico.Size = New System.Drawing.Size(209, 46)
    Me.cmbartcarico.TabIndex = 187
    '
    'Label21
    '
    Me.Label21.AutoSize = true
    Me.Label21.Location = New System.Drawing.Point(3, 138)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(53, 15)
    Me.Label21.TabIndex = 189
    Me.Label21.Text = "Prodotto"
    Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtcercaanagrafica
    '
    Me.txtcercaanagrafica.BackColor = System.Drawing.Color.WhiteSmoke
    Me.TableLayoutPanel1.SetColumnSpan(Me.txtcercaanagrafica, 3)
    Me.txtcercaanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtcercaanagrafica.Location = New System.Drawing.Point(136, 18)
    Me.txtcercaanagrafica.Multiline = true
    Me.txtcercaanagrafica.Name = "txtcercaanagrafica"
    Me.txtcercaanagrafica.ReadOnly = true
    Me.txtcercaanagrafica.Size = New System.Drawing.Size(276, 53)
    Me.txtcercaanagrafica.TabIndex = 182
    '
    'txtdataacquisto
    '
    Me.txtdataacquisto.BackColor = System.Drawing.Color.White
    Me.txtdataacquisto.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtdataacquisto.Location = New System.Drawing.Point(68, 18)
    Me.txtdataacquisto.Mask = "00/00/0000"
    Me.txtdataacquisto.Name = "txtdataacquisto"
    Me.txtdataacquisto.Size = New System.Drawing.Size(62, 21)
    Me.txtdataacquisto.TabIndex = 1
    Me.txtdataacquisto.ValidatingType = GetType(Date)
    '
    'LinkLabel2
    '
    Me.LinkLabel2.AutoSize = true
    Me.LinkLabel2.Location = New System.Drawing.Point(68, 0)
    Me.LinkLabel2.Name = "LinkLabel2"
    Me.LinkLabel2.Size = New System.Drawing.Size(55, 15)
    Me.LinkLabel2.TabIndex = 57
    Me.LinkLabel2.TabStop = true
    Me.LinkLabel2.Text = "Data Op."
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.ColumnCount = 6
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.67901!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.08696!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.4578!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 101!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 228!))
    Me.TableLayoutPanel1.Controls.Add(Me.txtcod, 0, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel2, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.txtcercaanagrafica, 2, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.txtdataacquisto, 1, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.cmbfondi, 0, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.Label17, 2, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.txtpart, 2, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.Label21, 0, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.cmbartcarico, 0, 5)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 5, 5)
    Me.TableLayoutPanel1.Controls.Add(Me.txttp, 3, 5)
    Me.TableLayoutPanel1.Controls.Add(Me.Label12, 3, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 5, 1)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 7
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(644, 224)
    Me.TableLayoutPanel1.TabIndex = 10
    '
    'Panel5
    '
    Me.Panel5.Controls.Add(Me.btnlistaartcarico)
    Me.Panel5.Controls.Add(Me.btncercaartcarico)
    Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel5.Location = New System.Drawing.Point(418, 156)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(223, 46)
    Me.Panel5.TabIndex = 236
    '
    'btnlistaartcarico
    '
    Me.btnlistaartcarico.Image = CType(resources.GetObject("btnlistaartcarico.Image"),System.Drawing.Image)
    Me.btnlistaartcarico.Location = New System.Drawing.Point(1, 0)
    Me.btnlistaartcarico.Name = "btnlistaartcarico"
    Me.btnlistaartcarico.Size = New System.Drawing.Size(42, 35)
    Me.btnlistaartcarico.TabIndex = 190
    Me.btnlistaartcarico.TabStop = false
    Me.btnlistaartcarico.UseVisualStyleBackColor = true
    '
    'btncercaartcarico
    '
    Me.btncercaartcarico.Image = CType(resources.GetObject("btncercaartcarico.Image"),System.Drawing.Image)
    Me.btncercaartcarico.Location = New System.Drawing.Point(43, 0)
    Me.btncercaartcarico.Name = "btncercaartcarico"
    Me.btncercaartcarico.Size = New System.Drawing.Size(42, 35)
    Me.btncercaartcarico.TabIndex = 191
    Me.btncercaartcarico.TabStop = false
    Me.btncercaartcarico.UseVisualStyleBackColor = true
    '
    'LinkLabel3
    '
    Me.LinkLabel3.AutoSize = true
    Me.LinkLabel3.Location = New System.Drawing.Point(3, 0)
    Me.LinkLabel3.Name = "LinkLabel3"
    Me.LinkLabel3.Size = New System.Drawing.Size(45, 15)
    Me.LinkLabel3.TabIndex = 239
    Me.LinkLabel3.TabStop = true
    Me.LinkLabel3.Text = "Codice"
    '
    'Panel4
    '
    Me.Panel4.Controls.Add(Me.btnlistaanag)
    Me.Panel4.Controls.Add(Me.btnagganag)
    Me.Panel4.Controls.Add(Me.btnuidanag)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel4.Location = New System.Drawing.Point(418, 18)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(223, 53)
    Me.Panel4.TabIndex = 11
    '
    'btnlistaanag
    '
    Me.btnlistaanag.Image = CType(resources.GetObject("btnlistaanag.Image"),System.Drawing.Image)
    Me.btnlistaanag.Location = New System.Drawing.Point(0, 0)
    Me.btnlistaanag.Name = "btnlistaanag"
    Me.btnlistaanag.Size = New System.Drawing.Size(42, 35)
    Me.btnlistaanag.TabIndex = 183
    Me.btnlistaanag.TabStop = false
    Me.btnlistaanag.UseVisualStyleBackColor = true
    '
    'btnagganag
    '
    Me.btnagganag.Image = CType(resources.GetObject("btnagganag.Image"),System.Drawing.Image)
    Me.btnagganag.Location = New System.Drawing.Point(42, 0)
    Me.btnagganag.Name = "btnagganag"
    Me.btnagganag.Size = New System.Drawing.Size(42, 35)
    Me.btnagganag.TabIndex = 184
    Me.btnagganag.TabStop = false
    Me.btnagganag.UseVisualStyleBackColor = true
    '
    'btnuidanag
    '
    Me.btnuidanag.Image = CType(resources.GetObject("btnuidanag.Image"),System.Drawing.Image)
    Me.btnuidanag.Location = New System.Drawing.Point(85, 0)
    Me.btnuidanag.Name = "btnuidanag"
    Me.btnuidanag.Size = New System.Drawing.Size(42, 35)
    Me.btnuidanag.TabIndex = 185
    Me.btnuidanag.TabStop = false
    Me.btnuidanag.UseVisualStyleBackColor = true
    Me.btnuidanag.Visible = false
    '
    'TableLayoutPanel2
    '
    Me.TableLayoutPanel2.ColumnCount = 6
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.55173!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.55172!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.55172!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.55172!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.62069!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.17241!))
    Me.TableLayoutPanel2.Controls.Add(Me.Panel8, 2, 10)
    Me.TableLayoutPanel2.Controls.Add(Me.Panel7, 3, 5)
    Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.txtvalore, 0, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.txtstima, 1, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.txtpzmd, 2, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.Label9, 3, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.txttotqta, 3, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel1, 4, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 9)
    Me.TableLayoutPanel2.Controls.Add(Me.txtdatadocumento, 4, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.Label3, 5, 0)
    Me.TableLayoutPanel2.Controls.Add(Me.chkevaso, 1, 8)
    Me.TableLayoutPanel2.Controls.Add(Me.txtndoc, 5, 1)
    Me.TableLayoutPanel2.Controls.Add(Me.chkpag, 0, 8)
    Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 2)
    Me.TableLayoutPanel2.Controls.Add(Me.txtnote, 0, 7)
    Me.TableLayoutPanel2.Controls.Add(Me.cmbpagamenti, 0, 3)
    Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 6)
    Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 3, 3)
    Me.TableLayoutPanel2.Controls.Add(Me.Label25, 0, 4)
    Me.TableLayoutPanel2.Controls.Add(Me.cmbbanca, 0, 5)
    Me.TableLayoutPanel2.Controls.Add(Me.txtlotto, 0, 10)
    Me.TableLayoutPanel2.Controls.Add(Me.txtmagazzino, 3, 8)
    Me.TableLayoutPanel2.Controls.Add(Me.Label11, 2, 8)
    Me.TableLayoutPanel2.Controls.Add(Me.btnaggmagdest, 5, 8)
    Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 233)
    Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
    Me.TableLayoutPanel2.RowCount = 12
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8!))
    Me.TableLayoutPanel2.Size = New System.Drawing.Size(644, 444)
    Me.TableLayoutPanel2.TabIndex = 236
    '
    'Panel8
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.Panel8, 4)
    Me.Panel8.Controls.Add(Me.rbcampo)
    Me.Panel8.Controls.Add(Me.rbmagazzino)
    Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel8.Location = New System.Drawing.Point(215, 300)
    Me.Panel8.Name = "Panel8"
    Me.Panel8.Size = New System.Drawing.Size(426, 53)
    Me.Panel8.TabIndex = 237
    '
    'Panel7
    '
    Me.Panel7.Controls.Add(Me.btnaggbanca)
    Me.Panel7.Controls.Add(Me.btncercabanca)
    Me.Panel7.Location = New System.Drawing.Point(321, 127)
    Me.Panel7.Name = "Panel7"
    Me.Panel7.Size = New System.Drawing.Size(85, 31)
    Me.Panel7.TabIndex = 237
    '
    'btnaggbanca
    '
    Me.btnaggbanca.Image = CType(resources.GetObject("btnaggbanca.Image"),System.Drawing.Image)
    Me.btnaggbanca.Location = New System.Drawing.Point(0, 0)
    Me.btnaggbanca.Name = "btnaggbanca"
    Me.btnaggbanca.Size = New System.Drawing.Size(42, 30)
    Me.btnaggbanca.TabIndex = 213
    Me.btnaggbanca.UseVisualStyleBackColor = true
    '
    'btncercabanca
    '
    Me.btncercabanca.Image = CType(resources.GetObject("btncercabanca.Image"),System.Drawing.Image)
    Me.btncercabanca.Location = New System.Drawing.Point(43, 0)
    Me.btncercabanca.Name = "btncercabanca"
    Me.btncercabanca.Size = New System.Drawing.Size(42, 30)
    Me.btncercabanca.TabIndex = 214
    Me.btncercabanca.UseVisualStyleBackColor = true
    Me.btncercabanca.Visible = false
    '
    'Panel6
    '
    Me.Panel6.Controls.Add(Me.btnaggtppag)
    Me.Panel6.Controls.Add(Me.btncercatppag)
    Me.Panel6.Location = New System.Drawing.Point(321, 68)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(87, 32)
    Me.Panel6.TabIndex = 237
    '
    'btnaggtppag
    '
    Me.btnaggtppag.Image = CType(resources.GetObject("btnaggtppag.Image"),System.Drawing.Image)
    Me.btnaggtppag.Location = New System.Drawing.Point(0, 0)
    Me.btnaggtppag.Name = "btnaggtppag"
    Me.btnaggtppag.Size = New System.Drawing.Size(42, 30)
    Me.btnaggtppag.TabIndex = 209
    Me.btnaggtppag.UseVisualStyleBackColor = true
    '
    'btncercatppag
    '
    Me.btncercatppag.Image = CType(resources.GetObject("btncercatppag.Image"),System.Drawing.Image)
    Me.btncercatppag.Location = New System.Drawing.Point(43, 0)
    Me.btncercatppag.Name = "btncercatppag"
    Me.btncercatppag.Size = New System.Drawing.Size(42, 30)
    Me.btncercatppag.TabIndex = 210
    Me.btncercatppag.UseVisualStyleBackColor = true
    Me.btncercatppag.Visible = false
    '
    'txtmagazzino
    '
    Me.TableLayoutPanel2.SetColumnSpan(Me.txtmagazzino, 2)
    Me.txtmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtmagazzino.Location = New System.Drawing.Point(321, 245)
    Me.txtmagazzino.Name = "txtmagazzino"
    Me.txtmagazzino.ReadOnly = true
    Me.txtmagazzino.Size = New System.Drawing.Size(187, 21)
    Me.txtmagazzino.TabIndex = 239
    '
    'Label11
    '
    Me.Label11.AutoSize = true
    Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
    Me.Label11.Location = New System.Drawing.Point(247, 242)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(68, 34)
    Me.Label11.TabIndex = 240
    Me.Label11.Text = "Magazzino"
    '
    'btnaggmagdest
    '
    Me.btnaggmagdest.Image = CType(resources.GetObject("btnaggmagdest.Image"),System.Drawing.Image)
    Me.btnaggmagdest.Location = New System.Drawing.Point(513, 244)
    Me.btnaggmagdest.Margin = New System.Windows.Forms.Padding(2)
    Me.btnaggmagdest.Name = "btnaggmagdest"
    Me.btnaggmagdest.Size = New System.Drawing.Size(42, 30)
    Me.btnaggmagdest.TabIndex = 238
    Me.btnaggmagdest.TabStop = false
    Me.btnaggmagdest.UseVisualStyleBackColor = true
    '
    'TableLayoutPanel3
    '
    Me.TableLayoutPanel3.ColumnCount = 2
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.32076!))
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.67924!))
    Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 1, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 1)
    Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 70)
    Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
    Me.TableLayoutPanel3.RowCount = 2
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.Size = New System.Drawing.Size(1060, 672)
    Me.TableLayoutPanel3.TabIndex = 237
    '
    'id
    '
    Me.id.HeaderText = "id"
    Me.id.Name = "id"
    Me.id.Visible = false
    '
    'rata
    '
    DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle17.Format = "d"
    DataGridViewCellStyle17.NullValue = Nothing
    Me.rata.DefaultCellStyle = DataGridViewCellStyle17
    Me.rata.FillWeight = 65!
    Me.rata.HeaderText = "Data"
    Me.rata.Name = "rata"
    '
    'commento
    '
    Me.commento.FillWeight = 40!
    Me.commento.HeaderText = "N.°"
    Me.commento.Name = "commento"
    '
    'lett
    '
    Me.lett.FillWeight = 30!
    Me.lett.HeaderText = "Lett."
    Me.lett.Name = "lett"
    '
    'casse
    '
    DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.casse.DefaultCellStyle = DataGridViewCellStyle18
    Me.casse.FillWeight = 50!
    Me.casse.HeaderText = "Casse"
    Me.casse.Name = "casse"
    '
    'qta
    '
    DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.qta.DefaultCellStyle = DataGridViewCellStyle19
    Me.qta.FillWeight = 50!
    Me.qta.HeaderText = "Qtà"
    Me.qta.Name = "qta"
    '
    'prezzo
    '
    DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.prezzo.DefaultCellStyle = DataGridViewCellStyle16
    Me.prezzo.FillWeight = 50!
    Me.prezzo.HeaderText = "Prezzo"
    Me.prezzo.Name = "prezzo"
    Me.prezzo.Visible = false
    '
    'Pagato
    '
    Me.Pagato.FillWeight = 55!
    Me.Pagato.HeaderText = "Pagato"
    Me.Pagato.Name = "Pagato"
    Me.Pagato.Visible = false
    '
    'Evaso
    '
    Me.Evaso.FillWeight = 55!
    Me.Evaso.HeaderText = "Evaso"
    Me.Evaso.Name = "Evaso"
    Me.Evaso.Visible = false
    '
    'fklotto
    '
    Me.fklotto.HeaderText = "fklotto"
    Me.fklotto.Name = "fklotto"
    Me.fklotto.Visible = false
    '
    'Lotto
    '
    Me.Lotto.FillWeight = 80!
    Me.Lotto.HeaderText = "Lotto"
    Me.Lotto.Name = "Lotto"
    Me.Lotto.ReadOnly = true
    '
    'view_dettagli_fondi_pendenti
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1060, 742)
    Me.Controls.Add(Me.TableLayoutPanel3)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.KeyPreview = true
    Me.Name = "view_dettagli_fondi_pendenti"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Frutti pendenti"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.ToolStrip1.ResumeLayout(false)
    Me.ToolStrip1.PerformLayout
    Me.Panel1.ResumeLayout(false)
    Me.Panel1.PerformLayout
    CType(Me.dtgrid,System.ComponentModel.ISupportInitialize).EndInit
    Me.contexgriglia.ResumeLayout(false)
    Me.ToolStrip3.ResumeLayout(false)
    Me.ToolStrip3.PerformLayout
    Me.ContextMenuStrip1.ResumeLayout(false)
    Me.contextestata.ResumeLayout(false)
    Me.TableLayoutPanel1.ResumeLayout(false)
    Me.TableLayoutPanel1.PerformLayout
    Me.Panel5.ResumeLayout(false)
    Me.Panel4.ResumeLayout(false)
    Me.TableLayoutPanel2.ResumeLayout(false)
    Me.TableLayoutPanel2.PerformLayout
    Me.Panel8.ResumeLayout(false)
    Me.Panel8.PerformLayout
    Me.Panel7.ResumeLayout(false)
    Me.Panel6.ResumeLayout(false)
    Me.TableLayoutPanel3.ResumeLayout(false)
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
End Class
