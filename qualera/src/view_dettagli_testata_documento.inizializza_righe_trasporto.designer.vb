Partial Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_testata_documento))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Righe documento"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idrigo, Me.codice, Me.barcode, Me.Column3, Me.fklotto, Me.dsimballo, Me.fkimballo, Me.imballo, Me.fkimb, Me.Column2, Me.um, Me.fkart, Me.fkregistro, Me.annt, Me.pd, Me.colli1, Me.totcolli, Me.peso_lrd, Me.psnt, Me.pz, Me.prezzoivato, Me.sc, Me.importo, Me.iva, Me.fkiva, Me.iv, Me.descrizione_iva, Me.imposta, Me.nota, Me.sian, Me.fknom, Me.contcolli, Me.pzacq, Me.pzord, Me.utl, Me.utilpercrg, Me.ntrg, Me.importoAcq, Me.psntca, Me.pslrdcas, Me.poszn, Me.targa, Me.fktestataddt, Me.rigoddt, Me.annoddt, Me.ltrec, Me.giacenzatemp, Me.fkped, Me.tipoped, Me.colore, Me.taglia, Me.confz, Me.fksottoimballo, Me.lottorec})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkGray
        Me.DataGridView1.Location = New System.Drawing.Point(3, 43)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1193, 328)
        Me.DataGridView1.TabIndex = 2
        '
        'idrigo
        '
        Me.idrigo.HeaderText = "id"
        Me.idrigo.Name = "idrigo"
        Me.idrigo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.idrigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idrigo.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 30.0!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        '
        'barcode
        '
        Me.barcode.HeaderText = "barcode"
        Me.barcode.Name = "barcode"
        Me.barcode.Visible = False
        '
        'Column3
        '
        Me.Column3.FillWeight = 50.0!
        Me.Column3.HeaderText = "Lotto"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fklotto
        '
        Me.fklotto.FillWeight = 20.0!
        Me.fklotto.HeaderText = "fklotto"
        Me.fklotto.Name = "fklotto"
        Me.fklotto.Visible = False
        '
        'dsimballo
        '
        Me.dsimballo.FillWeight = 50.0!
        Me.dsimballo.HeaderText = "Imbl."
        Me.dsimballo.Name = "dsimballo"
        Me.dsimballo.ReadOnly = True
        '
        'fkimballo
        '
        Me.fkimballo.HeaderText = "fkimballo"
        Me.fkimballo.Name = "fkimballo"
        Me.fkimballo.Visible = False
        '
        'imballo
        '
        Me.imballo.FillWeight = 30.0!
        Me.imballo.HeaderText = "Rec."
        Me.imballo.Name = "imballo"
        Me.imballo.ReadOnly = True
        Me.imballo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imballo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkimb
        '
        Me.fkimb.HeaderText = "fkrecipiente"
        Me.fkimb.Name = "fkimb"
        Me.fkimb.Visible = False
        '
        'Column2
        '
        Me.Column2.FillWeight = 110.0!
        Me.Column2.HeaderText = "Descrizione"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.um.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkarticolo"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'fkregistro
        '
        Me.fkregistro.HeaderText = "fkregistro"
        Me.fkregistro.Name = "fkregistro"
        Me.fkregistro.Visible = False
        '
        'annt
        '
        Me.annt.FillWeight = 30.0!
        Me.annt.HeaderText = "Annata"
        Me.annt.Name = "annt"
        '
        'pd
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pd.DefaultCellStyle = DataGridViewCellStyle2
        Me.pd.FillWeight = 30.0!
        Me.pd.HeaderText = "Ped."
        Me.pd.Name = "pd"
        '
        'colli1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colli1.DefaultCellStyle = DataGridViewCellStyle3
        Me.colli1.FillWeight = 40.0!
        Me.colli1.HeaderText = "Colli"
        Me.colli1.Name = "colli1"
        '
        'totcolli
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.totcolli.DefaultCellStyle = DataGridViewCellStyle4
        Me.totcolli.FillWeight = 40.0!
        Me.totcolli.HeaderText = "T.Colli"
        Me.totcolli.Name = "totcolli"
        Me.totcolli.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.totcolli.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'peso_lrd
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.peso_lrd.DefaultCellStyle = DataGridViewCellStyle5
        Me.peso_lrd.FillWeight = 40.0!
        Me.peso_lrd.HeaderText = "Qtà. Lrd."
        Me.peso_lrd.Name = "peso_lrd"
        Me.peso_lrd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.peso_lrd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'psnt
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.psnt.DefaultCellStyle = DataGridViewCellStyle6
        Me.psnt.FillWeight = 40.0!
        Me.psnt.HeaderText = "Qtà. Net."
        Me.psnt.Name = "psnt"
        Me.psnt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.psnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pz
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle7
        Me.pz.FillWeight = 50.0!
        Me.pz.HeaderText = "Prezzo Net."
        Me.pz.Name = "pz"
        Me.pz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'prezzoivato
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.prezzoivato.DefaultCellStyle = DataGridViewCellStyle8
        Me.prezzoivato.FillWeight = 50.0!
        Me.prezzoivato.HeaderText = "Prezzo Iv."
        Me.prezzoivato.Name = "prezzoivato"
        '
        'sc
        '
        Me.sc.FillWeight = 25.0!
        Me.sc.HeaderText = "Sc."
        Me.sc.Name = "sc"
        Me.sc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'importo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.importo.DefaultCellStyle = DataGridViewCellStyle9
        Me.importo.FillWeight = 60.0!
        Me.importo.HeaderText = "Importo Net."
        Me.importo.Name = "importo"
        Me.importo.ReadOnly = True
        '
        'iva
        '
        Me.iva.FillWeight = 30.0!
        Me.iva.HeaderText = "Iva"
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkiva
        '
        Me.fkiva.HeaderText = "Fkiva"
        Me.fkiva.Name = "fkiva"
        Me.fkiva.Visible = False
        '
        'iv
        '
        Me.iv.HeaderText = "iva"
        Me.iv.Name = "iv"
        Me.iv.Visible = False
        '
        'descrizione_iva
        '
        Me.descrizione_iva.HeaderText = "Descrizione iva"
        Me.descrizione_iva.Name = "descrizione_iva"
        Me.descrizione_iva.Visible = False
        '
        'imposta
        '
        DataGridViewCellStyle11.Format = "N2"
        Me.imposta.DefaultCellStyle = DataGridViewCellStyle11
        Me.imposta.HeaderText = "Imposta"
        Me.imposta.Name = "imposta"
        Me.imposta.Visible = False
        '
        'nota
        '
        Me.nota.FillWeight = 35.0!
        Me.nota.HeaderText = "Note"
        Me.nota.Name = "nota"
        Me.nota.ReadOnly = True
        Me.nota.Visible = False
        '
        'sian
        '
        Me.sian.FillWeight = 30.0!
        Me.sian.HeaderText = "Caus."
        Me.sian.Name = "sian"
        Me.sian.ReadOnly = True
        '
        'fknom
        '
        Me.fknom.HeaderText = "fknom"
        Me.fknom.Name = "fknom"
        Me.fknom.Visible = False
        '
        'contcolli
        '
        Me.contcolli.FillWeight = 20.0!
        Me.contcolli.HeaderText = "CL."
        Me.contcolli.Name = "contcolli"
        '
        'pzacq
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pzacq.DefaultCellStyle = DataGridViewCellStyle12
        Me.pzacq.FillWeight = 50.0!
        Me.pzacq.HeaderText = "Pz.Acq"
        Me.pzacq.Name = "pzacq"
        Me.pzacq.Visible = False
        '
        'pzord
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pzord.DefaultCellStyle = DataGridViewCellStyle13
        Me.pzord.FillWeight = 50.0!
        Me.pzord.HeaderText = "Pz.Ord"
        Me.pzord.Name = "pzord"
        Me.pzord.Visible = False
        '
        'utl
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.utl.DefaultCellStyle = DataGridViewCellStyle14
        Me.utl.FillWeight = 50.0!
        Me.utl.HeaderText = "Utile"
        Me.utl.Name = "utl"
        Me.utl.ReadOnly = True
        Me.utl.Visible = False
        '
        'utilpercrg
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        Me.utilpercrg.DefaultCellStyle = DataGridViewCellStyle15
        Me.utilpercrg.FillWeight = 30.0!
        Me.utilpercrg.HeaderText = "Ut.%"
        Me.utilpercrg.Name = "utilpercrg"
        Me.utilpercrg.Visible = False
        '
        'ntrg
        '
        Me.ntrg.FillWeight = 20.0!
        Me.ntrg.HeaderText = "N"
        Me.ntrg.Name = "ntrg"
        Me.ntrg.Visible = False
        '
        'importoAcq
        '
        Me.importoAcq.HeaderText = "importoAcq"
        Me.importoAcq.Name = "importoAcq"
        Me.importoAcq.Visible = False
        '
        'psntca
        '
        Me.psntca.HeaderText = "psntcas"
        Me.psntca.Name = "psntca"
        Me.psntca.Visible = False
        '
        'pslrdcas
        '
        Me.pslrdcas.HeaderText = "pslrdcas"
        Me.pslrdcas.Name = "pslrdcas"
        Me.pslrdcas.Visible = False
        '
        'poszn
        '
        Me.poszn.FillWeight = 40.0!
        Me.poszn.HeaderText = "Posizione"
        Me.poszn.Name = "poszn"
        '
        'targa
        '
        Me.targa.HeaderText = "targa"
        Me.targa.Name = "targa"
        Me.targa.Visible = False
        '
        'fktestataddt
        '
        Me.fktestataddt.FillWeight = 20.0!
        Me.fktestataddt.HeaderText = "fktestataddt"
        Me.fktestataddt.Name = "fktestataddt"
        Me.fktestataddt.Visible = False
        '
        'rigoddt
        '
        Me.rigoddt.FillWeight = 20.0!
        Me.rigoddt.HeaderText = "rigoddt"
        Me.rigoddt.Name = "rigoddt"
        Me.rigoddt.Visible = False
        '
        'annoddt
        '
        Me.annoddt.FillWeight = 30.0!
        Me.annoddt.HeaderText = "annoddt"
        Me.annoddt.Name = "annoddt"
        Me.annoddt.Visible = False
        '
        'ltrec
        '
        Me.ltrec.HeaderText = "ltrec"
        Me.ltrec.Name = "ltrec"
        Me.ltrec.Visible = False
        '
        'giacenzatemp
        '
        Me.giacenzatemp.HeaderText = "giacenzatemp"
        Me.giacenzatemp.Name = "giacenzatemp"
        Me.giacenzatemp.Visible = False
        '
        'fkped
        '
        Me.fkped.HeaderText = "fkped"
        Me.fkped.Name = "fkped"
        Me.fkped.Visible = False
        '
        'tipoped
        '
        Me.tipoped.FillWeight = 40.0!
        Me.tipoped.HeaderText = "Tipo.Ped"
        Me.tipoped.Name = "tipoped"
        '
        'colore
        '
        Me.colore.HeaderText = "colore"
        Me.colore.Name = "colore"
        Me.colore.Visible = False
        '
        'taglia
        '
        Me.taglia.HeaderText = "taglia"
        Me.taglia.Name = "taglia"
        Me.taglia.Visible = False
        '
        'confz
        '
        Me.confz.FillWeight = 25.0!
        Me.confz.HeaderText = "Cfz."
        Me.confz.Name = "confz"
        '
        'fksottoimballo
        '
        Me.fksottoimballo.HeaderText = "fksottoimballo"
        Me.fksottoimballo.Name = "fksottoimballo"
        Me.fksottoimballo.Visible = False
        '
        'lottorec
        '
        Me.lottorec.HeaderText = "lottorec"
        Me.lottorec.Name = "lottorec"
        Me.lottorec.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NacsodiColonneToolStripMenuItem, Me.DuplicaRigoToolStripMenuItem, Me.SalvaLottoToolStripMenuItem, Me.CreaNuovoLottoToolStripMenuItem, Me.CreaNuovoImballoToolStripMenuItem, Me.CreaNuovoArticoloToolStripMenuItem, Me.CaricavariantiToolStripMenuItem, Me.GeneraNumeroDiPosizioneToolStripMenuItem, Me.StampaCertificatoToolStripMenuItem, Me.ToolStripSeparator8, Me.SottoimballoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 230)
        '
        'NacsodiColonneToolStripMenuItem
        '
        Me.NacsodiColonneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LottoToolStripMenuItem1, Me.RecipienteToolStripMenuItem, Me.tlsnascum, Me.tlsnasccolli, Me.PesoLordoToolStripMenuItem, Me.ConteggioPerColliToolStripMenuItem, Me.AnnataToolStripMenuItem, Me.CausaleToolStripMenuItem, Me.ImballoToolStripMenuItem1, Me.PedaneToolStripMenuItem, Me.PrezzoAcqToolStripMenuItem, Me.PrezzoOrdToolStripMenuItem, Me.UtileToolStripMenuItem, Me.UtileToolStripMenuItem1, Me.NoteToolStripMenuItem, Me.NoteRigoToolStripMenuItem, Me.PosizioniToolStripMenuItem, Me.nasccodice})
        Me.NacsodiColonneToolStripMenuItem.Name = "NacsodiColonneToolStripMenuItem"
        Me.NacsodiColonneToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.NacsodiColonneToolStripMenuItem.Text = "Nascondi colonne"
        '
        'LottoToolStripMenuItem1
        '
        Me.LottoToolStripMenuItem1.Name = "LottoToolStripMenuItem1"
        Me.LottoToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.LottoToolStripMenuItem1.Text = "Lotto"
        '
        'RecipienteToolStripMenuItem
        '
        Me.RecipienteToolStripMenuItem.Name = "RecipienteToolStripMenuItem"
        Me.RecipienteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.RecipienteToolStripMenuItem.Text = "Recipiente"
        '
        'tlsnascum
        '
        Me.tlsnascum.Name = "tlsnascum"
        Me.tlsnascum.Size = New System.Drawing.Size(175, 22)
        Me.tlsnascum.Text = "Um"
        '
        'tlsnasccolli
        '
        Me.tlsnasccolli.Name = "tlsnasccolli"
        Me.tlsnasccolli.Size = New System.Drawing.Size(175, 22)
        Me.tlsnasccolli.Text = "Colli"
        '
        'PesoLordoToolStripMenuItem
        '
        Me.PesoLordoToolStripMenuItem.Name = "PesoLordoToolStripMenuItem"
        Me.PesoLordoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PesoLordoToolStripMenuItem.Text = "Peso lordo"
        '
        'ConteggioPerColliToolStripMenuItem
        '
        Me.ConteggioPerColliToolStripMenuItem.Name = "ConteggioPerColliToolStripMenuItem"
        Me.ConteggioPerColliToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ConteggioPerColliToolStripMenuItem.Text = "Conteggio per colli"
        '
        'AnnataToolStripMenuItem
        '
        Me.AnnataToolStripMenuItem.Name = "AnnataToolStripMenuItem"
        Me.AnnataToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AnnataToolStripMenuItem.Text = "Annata"
        '
        'CausaleToolStripMenuItem
        '
        Me.CausaleToolStripMenuItem.Name = "CausaleToolStripMenuItem"
        Me.CausaleToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CausaleToolStripMenuItem.Text = "Causale"
        '
        'ImballoToolStripMenuItem1
        '
        Me.ImballoToolStripMenuItem1.Name = "ImballoToolStripMenuItem1"
        Me.ImballoToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.ImballoToolStripMenuItem1.Text = "Imballo"
        '
        'PedaneToolStripMenuItem
        '
        Me.PedaneToolStripMenuItem.Name = "PedaneToolStripMenuItem"
        Me.PedaneToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PedaneToolStripMenuItem.Text = "Pedane"
        '
        'PrezzoAcqToolStripMenuItem
        '
        Me.PrezzoAcqToolStripMenuItem.Name = "PrezzoAcqToolStripMenuItem"
        Me.PrezzoAcqToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PrezzoAcqToolStripMenuItem.Text = "Prezzo Acq."
        '
        'PrezzoOrdToolStripMenuItem
        '
        Me.PrezzoOrdToolStripMenuItem.Name = "PrezzoOrdToolStripMenuItem"
        Me.PrezzoOrdToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PrezzoOrdToolStripMenuItem.Text = "Prezzo Ord."
        '
        'UtileToolStripMenuItem
        '
        Me.UtileToolStripMenuItem.Name = "UtileToolStripMenuItem"
        Me.UtileToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UtileToolStripMenuItem.Text = "Utile"
        '
        'UtileToolStripMenuItem1
        '
        Me.UtileToolStripMenuItem1.Name = "UtileToolStripMenuItem1"
        Me.UtileToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.UtileToolStripMenuItem1.Text = "Utile%"
        '
        'NoteToolStripMenuItem
        '
        Me.NoteToolStripMenuItem.Name = "NoteToolStripMenuItem"
        Me.NoteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.NoteToolStripMenuItem.Text = "Note Listino"
        '
        'NoteRigoToolStripMenuItem
        '
        Me.NoteRigoToolStripMenuItem.Name = "NoteRigoToolStripMenuItem"
        Me.NoteRigoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.NoteRigoToolStripMenuItem.Text = "Note rigo"
        '
        'PosizioniToolStripMenuItem
        '
        Me.PosizioniToolStripMenuItem.Name = "PosizioniToolStripMenuItem"
        Me.PosizioniToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PosizioniToolStripMenuItem.Text = "Posizioni"
        '
        'nasccodice
        '
        Me.nasccodice.Name = "nasccodice"
        Me.nasccodice.Size = New System.Drawing.Size(175, 22)
        Me.nasccodice.Text = "Confezione"
        '
        'DuplicaRigoToolStripMenuItem
        '
        Me.DuplicaRigoToolStripMenuItem.Name = "DuplicaRigoToolStripMenuItem"
        Me.DuplicaRigoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DuplicaRigoToolStripMenuItem.Text = "Duplica rigo"
        '
        'SalvaLottoToolStripMenuItem
        '
        Me.SalvaLottoToolStripMenuItem.Name = "SalvaLottoToolStripMenuItem"
        Me.SalvaLottoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SalvaLottoToolStripMenuItem.Text = "Assegna  lotto"
        '
        'CreaNuovoLottoToolStripMenuItem
        '
        Me.CreaNuovoLottoToolStripMenuItem.Name = "CreaNuovoLottoToolStripMenuItem"
        Me.CreaNuovoLottoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CreaNuovoLottoToolStripMenuItem.Text = "Crea nuovo lotto"
        '
        'CreaNuovoImballoToolStripMenuItem
        '
        Me.CreaNuovoImballoToolStripMenuItem.Name = "CreaNuovoImballoToolStripMenuItem"
        Me.CreaNuovoImballoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CreaNuovoImballoToolStripMenuItem.Text = "Crea nuovo imballo"
        '
        'CreaNuovoArticoloToolStripMenuItem
        '
        Me.CreaNuovoArticoloToolStripMenuItem.Name = "CreaNuovoArticoloToolStripMenuItem"
        Me.CreaNuovoArticoloToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CreaNuovoArticoloToolStripMenuItem.Text = "Crea nuovo articolo"
        '
        'CaricavariantiToolStripMenuItem
        '
        Me.CaricavariantiToolStripMenuItem.Name = "CaricavariantiToolStripMenuItem"
        Me.CaricavariantiToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CaricavariantiToolStripMenuItem.Text = "Varianti"
        '
        'GeneraNumeroDiPosizioneToolStripMenuItem
        '
        Me.GeneraNumeroDiPosizioneToolStripMenuItem.Name = "GeneraNumeroDiPosizioneToolStripMenuItem"
        Me.GeneraNumeroDiPosizioneToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.GeneraNumeroDiPosizioneToolStripMenuItem.Text = "Genera Code"
        '
        'StampaCertificatoToolStripMenuItem
        '
        Me.StampaCertificatoToolStripMenuItem.Name = "StampaCertificatoToolStripMenuItem"
        Me.StampaCertificatoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.StampaCertificatoToolStripMenuItem.Text = "Stampa certificato"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(175, 6)
        '
        'SottoimballoToolStripMenuItem
        '
        Me.SottoimballoToolStripMenuItem.Name = "SottoimballoToolStripMenuItem"
        Me.SottoimballoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SottoimballoToolStripMenuItem.Text = "Sottoimballo"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.chkopp)
        Me.Panel5.Controls.Add(Me.chkvarianti)
        Me.Panel5.Controls.Add(Me.chklotti)
        Me.Panel5.Controls.Add(Me.txtbarcode)
        Me.Panel5.Controls.Add(Me.Label73)
        Me.Panel5.Controls.Add(Me.chknoimballi)
        Me.Panel5.Controls.Add(Me.chknolotti)
        Me.Panel5.Controls.Add(Me.chkcolli)
        Me.Panel5.Controls.Add(Me.chkpziv)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1193, 40)
        Me.Panel5.TabIndex = 50
        '
        'chkopp
        '
        Me.chkopp.AutoSize = True
        Me.chkopp.Location = New System.Drawing.Point(586, 7)
        Me.chkopp.Name = "chkopp"
        Me.chkopp.Size = New System.Drawing.Size(121, 19)
        Me.chkopp.TabIndex = 58
        Me.chkopp.Text = "Opportunità attiva"
        Me.chkopp.UseVisualStyleBackColor = True
        '
        'chkvarianti
        '
        Me.chkvarianti.AutoSize = True
        Me.chkvarianti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvarianti.Location = New System.Drawing.Point(232, 20)
        Me.chkvarianti.Name = "chkvarianti"
        Me.chkvarianti.Size = New System.Drawing.Size(50, 14)
        Me.chkvarianti.TabIndex = 57
        Me.chkvarianti.Text = "Varianti"
        Me.chkvarianti.UseVisualStyleBackColor = True
        '
        'chklotti
        '
        Me.chklotti.AutoSize = True
        Me.chklotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklotti.Location = New System.Drawing.Point(232, 3)
        Me.chklotti.Name = "chklotti"
        Me.chklotti.Size = New System.Drawing.Size(38, 14)
        Me.chklotti.TabIndex = 56
        Me.chklotti.Text = "Lotti"
        Me.chklotti.UseVisualStyleBackColor = True
        '
        'txtbarcode
        '
        Me.txtbarcode.Location = New System.Drawing.Point(64, 8)
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(162, 21)
        Me.txtbarcode.TabIndex = 55
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(5, 8)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 15)
        Me.Label73.TabIndex = 54
        Me.Label73.Text = "Barcode"
        '
        'chknoimballi
        '
        Me.chknoimballi.AutoSize = True
        Me.chknoimballi.Location = New System.Drawing.Point(432, 8)
        Me.chknoimballi.Name = "chknoimballi"
        Me.chknoimballi.Size = New System.Drawing.Size(144, 19)
        Me.chknoimballi.TabIndex = 53
        Me.chknoimballi.Text = "Non stampare imballi"
        Me.chknoimballi.UseVisualStyleBackColor = True
        '
        'chknolotti
        '
        Me.chknolotti.AutoSize = True
        Me.chknolotti.Location = New System.Drawing.Point(300, 8)
        Me.chknolotti.Name = "chknolotti"
        Me.chknolotti.Size = New System.Drawing.Size(126, 19)
        Me.chknolotti.TabIndex = 52
        Me.chknolotti.Text = "Non stampare lotti"
        Me.chknolotti.UseVisualStyleBackColor = True
        '
        'chkcolli
        '
        Me.chkcolli.AutoSize = True
        Me.chkcolli.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkcolli.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcolli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkcolli.Location = New System.Drawing.Point(900, 0)
        Me.chkcolli.Name = "chkcolli"
        Me.chkcolli.Size = New System.Drawing.Size(177, 40)
        Me.chkcolli.TabIndex = 51
        Me.chkcolli.Text = "Conteggio per colli"
        Me.chkcolli.UseVisualStyleBackColor = True
        Me.chkcolli.Visible = False
        '
        'chkpziv
        '
        Me.chkpziv.AutoSize = True
        Me.chkpziv.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkpziv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpziv.ForeColor = System.Drawing.Color.Red
        Me.chkpziv.Location = New System.Drawing.Point(1077, 0)
        Me.chkpziv.Name = "chkpziv"
        Me.chkpziv.Size = New System.Drawing.Size(116, 40)
        Me.chkpziv.TabIndex = 50
        Me.chkpziv.Text = "Prezzi Ivati"
        Me.chkpziv.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Trasporto"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 552.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel8, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.txttrasportatore, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel20, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label75, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.txttrasp2, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel24, 1, 3)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 135)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 5
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.15311!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.84689!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(1193, 272)
        Me.TableLayoutPanel11.TabIndex = 53
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 6)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 15)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Dati trasportatore"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.btncercaanag, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnagganag, 0, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(539, 24)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(99, 37)
        Me.TableLayoutPanel8.TabIndex = 52
        '
        'btncercaanag
        '
        Me.btncercaanag.Image = CType(resources.GetObject("btncercaanag.Image"), System.Drawing.Image)
        Me.btncercaanag.Location = New System.Drawing.Point(51, 3)
        Me.btncercaanag.Name = "btncercaanag"
        Me.btncercaanag.Size = New System.Drawing.Size(42, 30)
        Me.btncercaanag.TabIndex = 36
        Me.btncercaanag.UseVisualStyleBackColor = True
        '
        'btnagganag
        '
        Me.btnagganag.Image = CType(resources.GetObject("btnagganag.Image"), System.Drawing.Image)
        Me.btnagganag.Location = New System.Drawing.Point(3, 3)
        Me.btnagganag.Name = "btnagganag"
        Me.btnagganag.Size = New System.Drawing.Size(42, 30)
        Me.btnagganag.TabIndex = 34
        Me.btnagganag.UseVisualStyleBackColor = True
        '
        'txttrasportatore
        '
        Me.txttrasportatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasportatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttrasportatore.Location = New System.Drawing.Point(3, 24)
        Me.txttrasportatore.Multiline = True
        Me.txttrasportatore.Name = "txttrasportatore"
        Me.txttrasportatore.Size = New System.Drawing.Size(530, 103)
        Me.txttrasportatore.TabIndex = 51
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 5
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.Label61, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label67, 2, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.txtpedanedate, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.txtpedanerese, 3, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Button10, 4, 0)
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(644, 24)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 1
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(440, 37)
        Me.TableLayoutPanel20.TabIndex = 53
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 6)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(77, 15)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Pedane date"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(156, 6)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(77, 15)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "Pedane rese"
        '
        'txtpedanedate
        '
        Me.txtpedanedate.Location = New System.Drawing.Point(86, 6)
        Me.txtpedanedate.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtpedanedate.Name = "txtpedanedate"
        Me.txtpedanedate.Size = New System.Drawing.Size(64, 21)
        Me.txtpedanedate.TabIndex = 2
        '
        'txtpedanerese
        '
        Me.txtpedanerese.Location = New System.Drawing.Point(239, 6)
        Me.txtpedanerese.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtpedanerese.Name = "txtpedanerese"
        Me.txtpedanerese.Size = New System.Drawing.Size(73, 21)
        Me.txtpedanerese.TabIndex = 3
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(337, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(68, 31)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Aggiorna "
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 136)
        Me.Label75.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(203, 15)
        Me.Label75.TabIndex = 54
        Me.Label75.Text = "Dati secondo trasportatore per CMR"
        '
        'txttrasp2
        '
        Me.txttrasp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasp2.Location = New System.Drawing.Point(3, 154)
        Me.txttrasp2.Multiline = True
        Me.txttrasp2.Name = "txttrasp2"
        Me.txttrasp2.Size = New System.Drawing.Size(530, 94)
        Me.txttrasp2.TabIndex = 55
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel24.Controls.Add(Me.Button15, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Button16, 0, 0)
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(539, 154)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(99, 37)
        Me.TableLayoutPanel24.TabIndex = 56
        '
        'Button15
        '
        Me.Button15.Image = CType(resources.GetObject("Button15.Image"), System.Drawing.Image)
        Me.Button15.Location = New System.Drawing.Point(51, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(42, 30)
        Me.Button15.TabIndex = 36
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.Button16.Location = New System.Drawing.Point(3, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(42, 30)
        Me.Button16.TabIndex = 34
        Me.Button16.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.93289!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.28859!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.77852!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbaspetto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbcausale, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbporto, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbtrasporto, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel9, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btntotcoliipeso, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1193, 132)
        Me.TableLayoutPanel1.TabIndex = 49
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.btndataora, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtdataora, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(442, 46)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(221, 44)
        Me.TableLayoutPanel7.TabIndex = 52
        '
        'btndataora
        '
        Me.btndataora.Image = CType(resources.GetObject("btndataora.Image"), System.Drawing.Image)
        Me.btndataora.Location = New System.Drawing.Point(176, 3)
        Me.btndataora.Name = "btndataora"
        Me.btndataora.Size = New System.Drawing.Size(42, 30)
        Me.btndataora.TabIndex = 52
        Me.btndataora.UseVisualStyleBackColor = True
        '
        'txtdataora
        '
        Me.txtdataora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdataora.Location = New System.Drawing.Point(3, 7)
        Me.txtdataora.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.txtdataora.Name = "txtdataora"
        Me.txtdataora.Size = New System.Drawing.Size(167, 21)
        Me.txtdataora.TabIndex = 51
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.txtcolli, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtpeso, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(61, 96)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(198, 33)
        Me.TableLayoutPanel6.TabIndex = 50
        '
        'txtcolli
        '
        Me.txtcolli.Location = New System.Drawing.Point(3, 3)
        Me.txtcolli.Name = "txtcolli"
        Me.txtcolli.Size = New System.Drawing.Size(56, 21)
        Me.txtcolli.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Location = New System.Drawing.Point(81, 7)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 26)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Peso"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtpeso
        '
        Me.txtpeso.Location = New System.Drawing.Point(122, 3)
        Me.txtpeso.Name = "txtpeso"
        Me.txtpeso.Size = New System.Drawing.Size(57, 21)
        Me.txtpeso.TabIndex = 2
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.Button1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnaggtrasporto, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(1090, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(99, 37)
        Me.TableLayoutPanel4.TabIndex = 48
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(51, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 30)
        Me.Button1.TabIndex = 36
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnaggtrasporto
        '
        Me.btnaggtrasporto.Image = CType(resources.GetObject("btnaggtrasporto.Image"), System.Drawing.Image)
        Me.btnaggtrasporto.Location = New System.Drawing.Point(3, 3)
        Me.btnaggtrasporto.Name = "btnaggtrasporto"
        Me.btnaggtrasporto.Size = New System.Drawing.Size(42, 30)
        Me.btnaggtrasporto.TabIndex = 34
        Me.btnaggtrasporto.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Button7, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnaggporto, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(669, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(99, 37)
        Me.TableLayoutPanel3.TabIndex = 41
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(51, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(42, 30)
        Me.Button7.TabIndex = 36
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'btnaggporto
        '
        Me.btnaggporto.Image = CType(resources.GetObject("btnaggporto.Image"), System.Drawing.Image)
        Me.btnaggporto.Location = New System.Drawing.Point(3, 3)
        Me.btnaggporto.Name = "btnaggporto"
        Me.btnaggporto.Size = New System.Drawing.Size(42, 30)
        Me.btnaggporto.TabIndex = 34
        Me.btnaggporto.UseVisualStyleBackColor = True
        '
        'cmbaspetto
        '
        Me.cmbaspetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbaspetto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaspetto.FormattingEnabled = True
        Me.cmbaspetto.Location = New System.Drawing.Point(61, 52)
        Me.cmbaspetto.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.cmbaspetto.Name = "cmbaspetto"
        Me.cmbaspetto.Size = New System.Drawing.Size(198, 23)
        Me.cmbaspetto.TabIndex = 43
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Location = New System.Drawing.Point(3, 9)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 34)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Causale"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Location = New System.Drawing.Point(8, 52)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 41)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Aspetto"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbcausale
        '
        Me.cmbcausale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcausale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcausale.FormattingEnabled = True
        Me.cmbcausale.Location = New System.Drawing.Point(61, 9)
        Me.cmbcausale.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.cmbcausale.Name = "cmbcausale"
        Me.cmbcausale.Size = New System.Drawing.Size(198, 23)
        Me.cmbcausale.TabIndex = 35
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label14.Location = New System.Drawing.Point(774, 9)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 34)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Trasporto"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Location = New System.Drawing.Point(400, 9)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 34)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Porto"
    End Sub

End Class
