Partial Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_documenti))
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtannumero = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkgenerate = New System.Windows.Forms.CheckBox
        Me.chkdapag = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.chkcedi = New System.Windows.Forms.CheckBox
        Me.chkpassive = New System.Windows.Forms.CheckBox
        Me.chkfattureattive = New System.Windows.Forms.CheckBox
        Me.chkinvsdi = New System.Windows.Forms.CheckBox
        Me.chksdi = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbimballi = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbaliquote = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtlettera = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtndc = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txttrasb = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtpos = New System.Windows.Forms.TextBox
        Me.cmbagente = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkpag = New System.Windows.Forms.CheckBox
        Me.chkattpag = New System.Windows.Forms.CheckBox
        Me.chkft = New System.Windows.Forms.CheckBox
        Me.chkattft = New System.Windows.Forms.CheckBox
        Me.cmbsoggetti = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnfiltra = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btncercasoggetto = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtal = New System.Windows.Forms.DateTimePicker
        Me.txtdal = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lbltot = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.StampaConUtileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StampaSenzaUtileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StampaSollecitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StampaSollecitoFattureDaPagareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripSplitButton
        Me.ListaSollecitoDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListaSollecitiPagamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripSplitButton
        Me.ScaricaFattureElettronicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneraFattureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InviaSdiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InviaTramiteEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcquiisciRicevuteFattureElettronicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DuplicaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicaConCambioSoggettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApriDocumentiAllegatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssegnaAgenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SbloccaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpuntaLeRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScaricaPdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisualizzaAnnoEsercizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnnoDiEsercizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndiciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RimuoviMovimentiInMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EsportaInFormatoXmlDatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportaInFormatoXmlDatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConNuovaIndicizzazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComeCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisualizzaFileAllegatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StampaCertificatoAnalisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dtgrid = New qualera.custom_grid
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lettera = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totdocumento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dovuto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pag = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ev = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.utile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.utlperc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.statftsdi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.posizione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.statpo = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.impst = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.blmag = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.stato = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkagente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nomefe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.stampa = New System.Windows.Forms.DataGridViewLinkColumn
        Me.DataGridView1 = New qualera.custom_grid
        Me.idrigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.barcode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fklotto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dsimballo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkimballo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkimb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkregistro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.annt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colli1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totcolli = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.peso_lrd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.psnt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.prezzoivato = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkiva = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.iv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.descrizione_iva = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.imposta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nota = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.sian = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fknom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.contcolli = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.pzacq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pzord = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.utl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.utilpercrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ntrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importoAcq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.psntca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pslrdcas = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.poszn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fktestataddt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rigoddt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.annoddt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ltrec = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.giacenzatemp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkped = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ped = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cfz = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtannumero)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.chkgenerate)
        Me.Panel1.Controls.Add(Me.chkdapag)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.chkcedi)
        Me.Panel1.Controls.Add(Me.chkpassive)
        Me.Panel1.Controls.Add(Me.chkfattureattive)
        Me.Panel1.Controls.Add(Me.chkinvsdi)
        Me.Panel1.Controls.Add(Me.chksdi)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cmbimballi)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.cmbaliquote)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtlettera)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtndc)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.txttrasb)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.txtpos)
        Me.Panel1.Controls.Add(Me.cmbagente)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chkpag)
        Me.Panel1.Controls.Add(Me.chkattpag)
        Me.Panel1.Controls.Add(Me.chkft)
        Me.Panel1.Controls.Add(Me.chkattft)
        Me.Panel1.Controls.Add(Me.cmbsoggetti)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbtipodoc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(878, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(313, 695)
        Me.Panel1.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(181, 461)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox1.TabIndex = 207
        Me.CheckBox1.Text = "Continua Ricerca"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(18, 545)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(262, 58)
        Me.Label18.TabIndex = 206
        Me.Label18.Text = "*Nella sezione Soggetto puoi specficare l'email del commercialista per l'invio del" & _
            "le fatture elettroniche"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(70, 147)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 15)
        Me.Label17.TabIndex = 205
        Me.Label17.Text = "a"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(95, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 15)
        Me.Label16.TabIndex = 204
        Me.Label16.Text = "N.°Doc."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtannumero
        '
        Me.txtannumero.Location = New System.Drawing.Point(92, 144)
        Me.txtannumero.Name = "txtannumero"
        Me.txtannumero.Size = New System.Drawing.Size(57, 21)
        Me.txtannumero.TabIndex = 203
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(42, 580)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(192, 15)
        Me.Label14.TabIndex = 202
        Me.Label14.Text = "Fatture elettroniche con errore Sdi"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(27, 580)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 16)
        Me.Label15.TabIndex = 201
        Me.Label15.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 521)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(189, 15)
        Me.Label12.TabIndex = 200
        Me.Label12.Text = "Fatture elettroniche da inviare Sdi"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.LightGreen
        Me.Label13.Location = New System.Drawing.Point(17, 492)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 16)
        Me.Label13.TabIndex = 199
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 493)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 15)
        Me.Label11.TabIndex = 198
        Me.Label11.Text = "Fatture elettroniche da generare"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.MistyRose
        Me.Label10.Location = New System.Drawing.Point(17, 521)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 16)
        Me.Label10.TabIndex = 197
        '
        'chkgenerate
        '
        Me.chkgenerate.AutoSize = True
        Me.chkgenerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgenerate.Location = New System.Drawing.Point(9, 420)
        Me.chkgenerate.Name = "chkgenerate"
        Me.chkgenerate.Size = New System.Drawing.Size(135, 16)
        Me.chkgenerate.TabIndex = 196
        Me.chkgenerate.Text = "Fatture elettr. xml generato"
        Me.chkgenerate.UseVisualStyleBackColor = True
        '
        'chkdapag
        '
        Me.chkdapag.AutoSize = True
        Me.chkdapag.Enabled = False
        Me.chkdapag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdapag.Location = New System.Drawing.Point(196, 366)
        Me.chkdapag.Name = "chkdapag"
        Me.chkdapag.Size = New System.Drawing.Size(77, 17)
        Me.chkdapag.TabIndex = 195
        Me.chkdapag.Text = "Da saldare"
        Me.chkdapag.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.qualera.My.Resources.Resources._call
        Me.Button2.Location = New System.Drawing.Point(263, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 194
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkcedi
        '
        Me.chkcedi.AutoSize = True
        Me.chkcedi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcedi.Location = New System.Drawing.Point(204, 272)
        Me.chkcedi.Name = "chkcedi"
        Me.chkcedi.Size = New System.Drawing.Size(95, 17)
        Me.chkcedi.TabIndex = 189
        Me.chkcedi.Text = "Ricarico Ce.di."
        Me.chkcedi.UseVisualStyleBackColor = True
        '
        'chkpassive
        '
        Me.chkpassive.AutoSize = True
        Me.chkpassive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpassive.ForeColor = System.Drawing.Color.Maroon
        Me.chkpassive.Location = New System.Drawing.Point(139, 55)
        Me.chkpassive.Name = "chkpassive"
        Me.chkpassive.Size = New System.Drawing.Size(63, 17)
        Me.chkpassive.TabIndex = 188
        Me.chkpassive.Text = "Passive"
        Me.chkpassive.UseVisualStyleBackColor = True
        '
        'chkfattureattive
        '
        Me.chkfattureattive.AutoSize = True
        Me.chkfattureattive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfattureattive.ForeColor = System.Drawing.Color.Green
        Me.chkfattureattive.Location = New System.Drawing.Point(63, 55)
        Me.chkfattureattive.Name = "chkfattureattive"
        Me.chkfattureattive.Size = New System.Drawing.Size(53, 17)
        Me.chkfattureattive.TabIndex = 187
        Me.chkfattureattive.Text = "Attive"
        Me.chkfattureattive.UseVisualStyleBackColor = True
        '
        'chkinvsdi
        '
        Me.chkinvsdi.AutoSize = True
        Me.chkinvsdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkinvsdi.Location = New System.Drawing.Point(9, 441)
        Me.chkinvsdi.Name = "chkinvsdi"
        Me.chkinvsdi.Size = New System.Drawing.Size(137, 16)
        Me.chkinvsdi.TabIndex = 186
        Me.chkinvsdi.Text = "Fatture elettr. da inviare Sdi"
        Me.chkinvsdi.UseVisualStyleBackColor = True
        '
        'chksdi
        '
        Me.chksdi.AutoSize = True
        Me.chksdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chksdi.Location = New System.Drawing.Point(9, 401)
        Me.chksdi.Name = "chksdi"
        Me.chksdi.Size = New System.Drawing.Size(166, 17)
        Me.chksdi.TabIndex = 185
        Me.chksdi.Text = "Fatture elettr. xml da generare"
        Me.chksdi.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 651)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 181
        Me.Label8.Text = "Imballo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'cmbimballi
        '
        Me.cmbimballi.FormattingEnabled = True
        Me.cmbimballi.Location = New System.Drawing.Point(18, 672)
        Me.cmbimballi.Name = "cmbimballi"
        Me.cmbimballi.Size = New System.Drawing.Size(291, 23)
        Me.cmbimballi.TabIndex = 180
        Me.cmbimballi.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(21, 630)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 15)
        Me.Label20.TabIndex = 179
        Me.Label20.Text = "Aliq. Iva"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Visible = False
        '
        'cmbaliquote
        '
        Me.cmbaliquote.FormattingEnabled = True
        Me.cmbaliquote.Location = New System.Drawing.Point(21, 651)
        Me.cmbaliquote.Name = "cmbaliquote"
        Me.cmbaliquote.Size = New System.Drawing.Size(291, 23)
        Me.cmbaliquote.TabIndex = 178
        Me.cmbaliquote.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(161, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 15)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "Let."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlettera
        '
        Me.txtlettera.Location = New System.Drawing.Point(164, 144)
        Me.txtlettera.Name = "txtlettera"
        Me.txtlettera.Size = New System.Drawing.Size(38, 21)
        Me.txtlettera.TabIndex = 176
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 175
        Me.Label6.Text = "N.° Doc."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtndc
        '
        Me.txtndc.Location = New System.Drawing.Point(7, 144)
        Me.txtndc.Name = "txtndc"
        Me.txtndc.Size = New System.Drawing.Size(57, 21)
        Me.txtndc.TabIndex = 174
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 603)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(63, 15)
        Me.Label30.TabIndex = 173
        Me.Label30.Text = "Trasbordo"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Visible = False
        '
        'txttrasb
        '
        Me.txttrasb.Location = New System.Drawing.Point(18, 624)
        Me.txttrasb.Name = "txttrasb"
        Me.txttrasb.Size = New System.Drawing.Size(122, 21)
        Me.txttrasb.TabIndex = 172
        Me.txttrasb.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(9, 269)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(61, 15)
        Me.Label31.TabIndex = 171
        Me.Label31.Text = "Posizione"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpos
        '
        Me.txtpos.Location = New System.Drawing.Point(9, 287)
        Me.txtpos.Name = "txtpos"
        Me.txtpos.Size = New System.Drawing.Size(131, 21)
        Me.txtpos.TabIndex = 170
        '
        'cmbagente
        '
        Me.cmbagente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbagente.FormattingEnabled = True
        Me.cmbagente.Location = New System.Drawing.Point(9, 243)
        Me.cmbagente.Name = "cmbagente"
        Me.cmbagente.Size = New System.Drawing.Size(291, 23)
        Me.cmbagente.TabIndex = 169
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "Agente"
        '
        'chkpag
        '
        Me.chkpag.AutoSize = True
        Me.chkpag.Enabled = False
        Me.chkpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpag.Location = New System.Drawing.Point(196, 343)
        Me.chkpag.Name = "chkpag"
        Me.chkpag.Size = New System.Drawing.Size(58, 17)
        Me.chkpag.TabIndex = 166
        Me.chkpag.Text = "Saldati"
        Me.chkpag.UseVisualStyleBackColor = True
        '
        'chkattpag
        '
        Me.chkattpag.AutoSize = True
        Me.chkattpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattpag.Location = New System.Drawing.Point(176, 320)
        Me.chkattpag.Name = "chkattpag"
        Me.chkattpag.Size = New System.Drawing.Size(102, 17)
        Me.chkattpag.TabIndex = 165
        Me.chkattpag.Text = "Attiva pagato"
        Me.chkattpag.UseVisualStyleBackColor = True
        '
        'chkft
        '
        Me.chkft.AutoSize = True
        Me.chkft.Enabled = False
        Me.chkft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkft.Location = New System.Drawing.Point(29, 343)
        Me.chkft.Name = "chkft"
        Me.chkft.Size = New System.Drawing.Size(56, 17)
        Me.chkft.TabIndex = 164
        Me.chkft.Text = "Evaso"
        Me.chkft.UseVisualStyleBackColor = True
        '
        'chkattft
        '
        Me.chkattft.AutoSize = True
        Me.chkattft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattft.Location = New System.Drawing.Point(9, 320)
        Me.chkattft.Name = "chkattft"
        Me.chkattft.Size = New System.Drawing.Size(97, 17)
        Me.chkattft.TabIndex = 163
        Me.chkattft.Text = "Attiva evaso"
        Me.chkattft.UseVisualStyleBackColor = True
        '
        'cmbsoggetti
        '
        Me.cmbsoggetti.Location = New System.Drawing.Point(9, 198)
        Me.cmbsoggetti.Name = "cmbsoggetti"
        Me.cmbsoggetti.ReadOnly = True
        Me.cmbsoggetti.Size = New System.Drawing.Size(204, 21)
        Me.cmbsoggetti.TabIndex = 135
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(263, 191)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 134
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = Global.qualera.My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(219, 398)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(86, 57)
        Me.btnfiltra.TabIndex = 133
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Tipo documento"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(5, 94)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(268, 23)
        Me.cmbtipodoc.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "* Soggetto / Commercialista"
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = CType(resources.GetObject("btncercasoggetto.Image"), System.Drawing.Image)
        Me.btncercasoggetto.Location = New System.Drawing.Point(219, 191)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(42, 35)
        Me.btncercasoggetto.TabIndex = 19
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(131, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(134, 26)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(123, 21)
        Me.txtal.TabIndex = 5
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(5, 26)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(123, 21)
        Me.txtdal.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltot)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 645)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(878, 50)
        Me.Panel2.TabIndex = 29
        '
        'lbltot
        '
        Me.lbltot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(220, 0)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(658, 50)
        Me.lbltot.TabIndex = 0
        Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 50)
        Me.Label9.TabIndex = 1
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton7, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripSeparator4, Me.ToolStripButton6, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(878, 55)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.qualera.My.Resources.Resources.chect
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 52)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaConUtileToolStripMenuItem, Me.StampaSenzaUtileToolStripMenuItem, Me.StampaSollecitoToolStripMenuItem, Me.StampaSollecitoFattureDaPagareToolStripMenuItem, Me.DocumentoToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(111, 52)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'StampaConUtileToolStripMenuItem
        '
        Me.StampaConUtileToolStripMenuItem.Name = "StampaConUtileToolStripMenuItem"
        Me.StampaConUtileToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.StampaConUtileToolStripMenuItem.Text = "Lista con totali"
        '
        'StampaSenzaUtileToolStripMenuItem
        '
        Me.StampaSenzaUtileToolStripMenuItem.Name = "StampaSenzaUtileToolStripMenuItem"
        Me.StampaSenzaUtileToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.StampaSenzaUtileToolStripMenuItem.Text = "Lista senza totali"
        '
        'StampaSollecitoToolStripMenuItem
        '
        Me.StampaSollecitoToolStripMenuItem.Name = "StampaSollecitoToolStripMenuItem"
        Me.StampaSollecitoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.StampaSollecitoToolStripMenuItem.Text = "Lista sollecito documenti "
        '
        'StampaSollecitoFattureDaPagareToolStripMenuItem
        '
        Me.StampaSollecitoFattureDaPagareToolStripMenuItem.Name = "StampaSollecitoFattureDaPagareToolStripMenuItem"
        Me.StampaSollecitoFattureDaPagareToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.StampaSollecitoFattureDaPagareToolStripMenuItem.Text = "Lista sollecito pagamenti"
        '
        'DocumentoToolStripMenuItem
        '
        Me.DocumentoToolStripMenuItem.Name = "DocumentoToolStripMenuItem"
        Me.DocumentoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.DocumentoToolStripMenuItem.Text = "Documento"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListaSollecitoDocumentoToolStripMenuItem, Me.ListaSollecitiPagamentiToolStripMenuItem, Me.DocumentiToolStripMenuItem})
        Me.ToolStripButton7.Image = Global.qualera.My.Resources.Resources.eml
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(133, 52)
        Me.ToolStripButton7.Text = "Invia E-Mail"
        '
        'ListaSollecitoDocumentoToolStripMenuItem
        '
        Me.ListaSollecitoDocumentoToolStripMenuItem.Name = "ListaSollecitoDocumentoToolStripMenuItem"
        Me.ListaSollecitoDocumentoToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ListaSollecitoDocumentoToolStripMenuItem.Text = "Lista sollecito documenti"
        '
        'ListaSollecitiPagamentiToolStripMenuItem
        '
        Me.ListaSollecitiPagamentiToolStripMenuItem.Name = "ListaSollecitiPagamentiToolStripMenuItem"
        Me.ListaSollecitiPagamentiToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ListaSollecitiPagamentiToolStripMenuItem.Text = "Lista solleciti pagamenti"
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.DocumentiToolStripMenuItem.Text = "Documenti"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton2.Text = "Elimina"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.qualera.My.Resources.Resources._static
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(75, 52)
        Me.ToolStripButton4.Text = "Sdi"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = Global.qualera.My.Resources.Resources.fondi1
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(86, 52)
        Me.ToolStripButton5.Text = "Stato"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScaricaFattureElettronicheToolStripMenuItem, Me.GeneraFattureToolStripMenuItem, Me.InviaSdiToolStripMenuItem, Me.InviaTramiteEmailToolStripMenuItem, Me.AcquiisciRicevuteFattureElettronicheToolStripMenuItem})
        Me.ToolStripButton6.Image = Global.qualera.My.Resources.Resources.expt
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(174, 52)
        Me.ToolStripButton6.Text = "Fatture elettroniche"
        '
        'ScaricaFattureElettronicheToolStripMenuItem
        '
        Me.ScaricaFattureElettronicheToolStripMenuItem.Name = "ScaricaFattureElettronicheToolStripMenuItem"
        Me.ScaricaFattureElettronicheToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.ScaricaFattureElettronicheToolStripMenuItem.Text = "Scarica xml fatture elettroniche"
        '
        'GeneraFattureToolStripMenuItem
        '
        Me.GeneraFattureToolStripMenuItem.Name = "GeneraFattureToolStripMenuItem"
        Me.GeneraFattureToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.GeneraFattureToolStripMenuItem.Text = "Genera xml fatture elettroniche"
        '
        'InviaSdiToolStripMenuItem
        '
        Me.InviaSdiToolStripMenuItem.Name = "InviaSdiToolStripMenuItem"
        Me.InviaSdiToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.InviaSdiToolStripMenuItem.Text = "Invia fatture elettroniche Sdi"
        '
        'InviaTramiteEmailToolStripMenuItem
        '
        Me.InviaTramiteEmailToolStripMenuItem.Name = "InviaTramiteEmailToolStripMenuItem"
        Me.InviaTramiteEmailToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.InviaTramiteEmailToolStripMenuItem.Text = "Invia fatture elettroniche per  email"
        '
        'AcquiisciRicevuteFattureElettronicheToolStripMenuItem
        '
        Me.AcquiisciRicevuteFattureElettronicheToolStripMenuItem.Name = "AcquiisciRicevuteFattureElettronicheToolStripMenuItem"
        Me.AcquiisciRicevuteFattureElettronicheToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.AcquiisciRicevuteFattureElettronicheToolStripMenuItem.Text = "Acquisisci Ricevute fatture elettroniche"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 55)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuplicaDocumentoToolStripMenuItem, Me.DuplicaConCambioSoggettoToolStripMenuItem, Me.ApriDocumentiAllegatiToolStripMenuItem, Me.AssegnaAgenteToolStripMenuItem, Me.SbloccaDocumentoToolStripMenuItem, Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem, Me.SpuntaLeRigheSelezionateToolStripMenuItem, Me.DeselezionaLeRigheSelezionateToolStripMenuItem, Me.DeselezionaTuttoToolStripMenuItem, Me.ScaricaPdfToolStripMenuItem, Me.VisualizzaAnnoEsercizioToolStripMenuItem, Me.RimuoviMovimentiInMagazzinoToolStripMenuItem, Me.EsportaInFormatoXmlDatiToolStripMenuItem, Me.ImportaInFormatoXmlDatiToolStripMenuItem, Me.VisualizzaFileAllegatoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(260, 334)
        '
        'DuplicaDocumentoToolStripMenuItem
        '
        Me.DuplicaDocumentoToolStripMenuItem.Name = "DuplicaDocumentoToolStripMenuItem"
        Me.DuplicaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DuplicaDocumentoToolStripMenuItem.Text = "Duplica documento"
        '
        'DuplicaConCambioSoggettoToolStripMenuItem
        '
        Me.DuplicaConCambioSoggettoToolStripMenuItem.Name = "DuplicaConCambioSoggettoToolStripMenuItem"
        Me.DuplicaConCambioSoggettoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DuplicaConCambioSoggettoToolStripMenuItem.Text = "Duplica con cambio soggetto"
        '
        'ApriDocumentiAllegatiToolStripMenuItem
        '
        Me.ApriDocumentiAllegatiToolStripMenuItem.Name = "ApriDocumentiAllegatiToolStripMenuItem"
        Me.ApriDocumentiAllegatiToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ApriDocumentiAllegatiToolStripMenuItem.Text = "Apri documenti allegati"
        '
        'AssegnaAgenteToolStripMenuItem
        '
        Me.AssegnaAgenteToolStripMenuItem.Name = "AssegnaAgenteToolStripMenuItem"
        Me.AssegnaAgenteToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.AssegnaAgenteToolStripMenuItem.Text = "Assegna agente"
        '
        'SbloccaDocumentoToolStripMenuItem
        '
        Me.SbloccaDocumentoToolStripMenuItem.Name = "SbloccaDocumentoToolStripMenuItem"
        Me.SbloccaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SbloccaDocumentoToolStripMenuItem.Text = "Sblocca documento"
        '
        'CaricaStatoFattureElettronicheSSdiToolStripMenuItem
        '
        Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem.Name = "CaricaStatoFattureElettronicheSSdiToolStripMenuItem"
        Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem.Text = "Carica stato fatture elettroniche Sdi"
        Me.CaricaStatoFattureElettronicheSSdiToolStripMenuItem.Visible = False
        '
        'SpuntaLeRigheSelezionateToolStripMenuItem
        '
        Me.SpuntaLeRigheSelezionateToolStripMenuItem.Name = "SpuntaLeRigheSelezionateToolStripMenuItem"
        Me.SpuntaLeRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SpuntaLeRigheSelezionateToolStripMenuItem.Text = "Seleziona le righe selezionate"
        '
        'DeselezionaLeRigheSelezionateToolStripMenuItem
        '
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Name = "DeselezionaLeRigheSelezionateToolStripMenuItem"
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Text = "Deseleziona le righe selezionate"
        '
        'DeselezionaTuttoToolStripMenuItem
        '
        Me.DeselezionaTuttoToolStripMenuItem.Name = "DeselezionaTuttoToolStripMenuItem"
        Me.DeselezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DeselezionaTuttoToolStripMenuItem.Text = "Deseleziona tutto"
        '
        'ScaricaPdfToolStripMenuItem
        '
        Me.ScaricaPdfToolStripMenuItem.Name = "ScaricaPdfToolStripMenuItem"
        Me.ScaricaPdfToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ScaricaPdfToolStripMenuItem.Text = "Scarica Pdf"
        '
        'VisualizzaAnnoEsercizioToolStripMenuItem
        '
        Me.VisualizzaAnnoEsercizioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnoDiEsercizioToolStripMenuItem, Me.IndiciToolStripMenuItem, Me.XmlToolStripMenuItem})
        Me.VisualizzaAnnoEsercizioToolStripMenuItem.Name = "VisualizzaAnnoEsercizioToolStripMenuItem"
        Me.VisualizzaAnnoEsercizioToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.VisualizzaAnnoEsercizioToolStripMenuItem.Text = "Visualizzazzione colonne"
        '
        'AnnoDiEsercizioToolStripMenuItem
        '
        Me.AnnoDiEsercizioToolStripMenuItem.Name = "AnnoDiEsercizioToolStripMenuItem"
        Me.AnnoDiEsercizioToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AnnoDiEsercizioToolStripMenuItem.Text = "Anno di esercizio"
        '
        'IndiciToolStripMenuItem
        '
        Me.IndiciToolStripMenuItem.Name = "IndiciToolStripMenuItem"
        Me.IndiciToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.IndiciToolStripMenuItem.Text = "Indici"
        '
        'XmlToolStripMenuItem
        '
        Me.XmlToolStripMenuItem.Name = "XmlToolStripMenuItem"
        Me.XmlToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.XmlToolStripMenuItem.Text = "Xml"
        '
        'RimuoviMovimentiInMagazzinoToolStripMenuItem
        '
        Me.RimuoviMovimentiInMagazzinoToolStripMenuItem.Name = "RimuoviMovimentiInMagazzinoToolStripMenuItem"
        Me.RimuoviMovimentiInMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RimuoviMovimentiInMagazzinoToolStripMenuItem.Text = "Rimuovi movimenti in magazzino"
        Me.RimuoviMovimentiInMagazzinoToolStripMenuItem.Visible = False
        '
        'EsportaInFormatoXmlDatiToolStripMenuItem
        '
        Me.EsportaInFormatoXmlDatiToolStripMenuItem.Name = "EsportaInFormatoXmlDatiToolStripMenuItem"
        Me.EsportaInFormatoXmlDatiToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.EsportaInFormatoXmlDatiToolStripMenuItem.Text = "Esporta in formato xml dati"
        '
        'ImportaInFormatoXmlDatiToolStripMenuItem
        '
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConNuovaIndicizzazioneToolStripMenuItem, Me.ComeCopiaToolStripMenuItem})
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Name = "ImportaInFormatoXmlDatiToolStripMenuItem"
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Text = "Importa in formato xml dati"
        '
        'ConNuovaIndicizzazioneToolStripMenuItem
        '
        Me.ConNuovaIndicizzazioneToolStripMenuItem.Name = "ConNuovaIndicizzazioneToolStripMenuItem"
        Me.ConNuovaIndicizzazioneToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ConNuovaIndicizzazioneToolStripMenuItem.Text = "Come nuovi"
        '
        'ComeCopiaToolStripMenuItem
        '
        Me.ComeCopiaToolStripMenuItem.Name = "ComeCopiaToolStripMenuItem"
        Me.ComeCopiaToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ComeCopiaToolStripMenuItem.Text = "Come copia"
        '
        'VisualizzaFileAllegatoToolStripMenuItem
        '
        Me.VisualizzaFileAllegatoToolStripMenuItem.Name = "VisualizzaFileAllegatoToolStripMenuItem"
        Me.VisualizzaFileAllegatoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.VisualizzaFileAllegatoToolStripMenuItem.Text = "Visualizza file allegato"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaCertificatoAnalisiToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(207, 26)
        '
        'StampaCertificatoAnalisiToolStripMenuItem
        '
        Me.StampaCertificatoAnalisiToolStripMenuItem.Name = "StampaCertificatoAnalisiToolStripMenuItem"
        Me.StampaCertificatoAnalisiToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.StampaCertificatoAnalisiToolStripMenuItem.Text = "Stampa certificato analisi"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.sel, Me.tipodoc, Me.data, Me.numero, Me.lettera, Me.denominazione, Me.totdocumento, Me.Dovuto, Me.anno, Me.pag, Me.ev, Me.fkanag, Me.utile, Me.utlperc, Me.statftsdi, Me.targa, Me.posizione, Me.statpo, Me.impst, Me.blmag, Me.stato, Me.fkagente, Me.nomefe, Me.stampa})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle38
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(878, 343)
        Me.dtgrid.TabIndex = 19
        '
        'id
        '
        Me.id.FillWeight = 20.0!
        Me.id.HeaderText = "Id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'sel
        '
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'tipodoc
        '
        Me.tipodoc.FillWeight = 60.0!
        Me.tipodoc.HeaderText = "Tipo doc."
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.ReadOnly = True
        '
        'data
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.Format = "d"
        DataGridViewCellStyle39.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle39
        Me.data.FillWeight = 40.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'numero
        '
        Me.numero.FillWeight = 30.0!
        Me.numero.HeaderText = "N°"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'lettera
        '
        Me.lettera.FillWeight = 20.0!
        Me.lettera.HeaderText = "Lett."
        Me.lettera.Name = "lettera"
        Me.lettera.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.HeaderText = "Denominazione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        Me.denominazione.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'totdocumento
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        Me.totdocumento.DefaultCellStyle = DataGridViewCellStyle40
        Me.totdocumento.FillWeight = 40.0!
        Me.totdocumento.HeaderText = "Totale"
        Me.totdocumento.Name = "totdocumento"
        Me.totdocumento.ReadOnly = True
        '
        'Dovuto
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        Me.Dovuto.DefaultCellStyle = DataGridViewCellStyle41
        Me.Dovuto.FillWeight = 40.0!
        Me.Dovuto.HeaderText = "Dovuto"
        Me.Dovuto.Name = "Dovuto"
        Me.Dovuto.ReadOnly = True
        '
        'anno
        '
        Me.anno.FillWeight = 30.0!
        Me.anno.HeaderText = "Anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'pag
        '
        Me.pag.FillWeight = 40.0!
        Me.pag.HeaderText = "Pagato"
        Me.pag.Name = "pag"
        Me.pag.ReadOnly = True
        Me.pag.Visible = False
        '
        'ev
        '
        Me.ev.FillWeight = 40.0!
        Me.ev.HeaderText = "Evaso"
        Me.ev.Name = "ev"
        Me.ev.ReadOnly = True
        '
        'fkanag
        '
        Me.fkanag.HeaderText = "fkanag"
        Me.fkanag.Name = "fkanag"
        Me.fkanag.ReadOnly = True
        Me.fkanag.Visible = False
        '
        'utile
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N2"
        Me.utile.DefaultCellStyle = DataGridViewCellStyle42
        Me.utile.FillWeight = 40.0!
        Me.utile.HeaderText = "Utile"
        Me.utile.Name = "utile"
        Me.utile.ReadOnly = True
        '
        'utlperc
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "N0"
        Me.utlperc.DefaultCellStyle = DataGridViewCellStyle43
        Me.utlperc.FillWeight = 25.0!
        Me.utlperc.HeaderText = "Ut.%"
        Me.utlperc.Name = "utlperc"
        Me.utlperc.ReadOnly = True
        '
        'statftsdi
        '
        Me.statftsdi.HeaderText = "statofe"
        Me.statftsdi.Name = "statftsdi"
        Me.statftsdi.ReadOnly = True
        Me.statftsdi.Visible = False
        '
        'targa
        '
        Me.targa.HeaderText = "targa"
        Me.targa.Name = "targa"
        Me.targa.ReadOnly = True
        Me.targa.Visible = False
        '
        'posizione
        '
        Me.posizione.FillWeight = 50.0!
        Me.posizione.HeaderText = "Posizione"
        Me.posizione.Name = "posizione"
        Me.posizione.ReadOnly = True
        '
        'statpo
        '
        Me.statpo.FillWeight = 20.0!
        Me.statpo.HeaderText = "Sdi"
        Me.statpo.Name = "statpo"
        Me.statpo.ReadOnly = True
        Me.statpo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.statpo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'impst
        '
        Me.impst.HeaderText = "Imposta"
        Me.impst.Name = "impst"
        Me.impst.Visible = False
        '
        'blmag
        '
        Me.blmag.HeaderText = "blmag"
        Me.blmag.Name = "blmag"
        Me.blmag.Visible = False
        '
        'stato
        '
        Me.stato.FillWeight = 60.0!
        Me.stato.HeaderText = "Stato F.E."
        Me.stato.Name = "stato"
        Me.stato.ReadOnly = True
        '
        'fkagente
        '
        Me.fkagente.HeaderText = "fkagente"
        Me.fkagente.Name = "fkagente"
        Me.fkagente.Visible = False
        '
        'nomefe
        '
        Me.nomefe.FillWeight = 50.0!
        Me.nomefe.HeaderText = "Xml"
        Me.nomefe.Name = "nomefe"
        Me.nomefe.Visible = False
        '
        'stampa
        '
        Me.stampa.FillWeight = 50.0!
        Me.stampa.HeaderText = ""
        Me.stampa.Name = "stampa"
        Me.stampa.ReadOnly = True
        Me.stampa.Text = "Stampa"
        Me.stampa.UseColumnTextForLinkValue = True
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idrigo, Me.codice, Me.barcode, Me.Column3, Me.fklotto, Me.dsimballo, Me.fkimballo, Me.imballo, Me.fkimb, Me.Column2, Me.um, Me.fkart, Me.fkregistro, Me.annt, Me.pd, Me.colli1, Me.totcolli, Me.peso_lrd, Me.psnt, Me.pz, Me.prezzoivato, Me.sc, Me.importo, Me.iva, Me.fkiva, Me.iv, Me.descrizione_iva, Me.imposta, Me.nota, Me.sian, Me.fknom, Me.contcolli, Me.pzacq, Me.pzord, Me.utl, Me.utilpercrg, Me.ntrg, Me.importoAcq, Me.psntca, Me.pslrdcas, Me.poszn, Me.DataGridViewTextBoxColumn1, Me.fktestataddt, Me.rigoddt, Me.annoddt, Me.ltrec, Me.giacenzatemp, Me.fkped, Me.ped, Me.Cfz})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Location = New System.Drawing.Point(0, 398)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(878, 247)
        Me.DataGridView1.TabIndex = 31
        '
        'idrigo
        '
        Me.idrigo.FillWeight = 20.0!
        Me.idrigo.HeaderText = "Id"
        Me.idrigo.Name = "idrigo"
        Me.idrigo.ReadOnly = True
        Me.idrigo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.idrigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idrigo.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 30.0!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'barcode
        '
        Me.barcode.HeaderText = "barcode"
        Me.barcode.Name = "barcode"
        Me.barcode.ReadOnly = True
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
        Me.fklotto.ReadOnly = True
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
        Me.fkimballo.ReadOnly = True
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
        Me.fkimb.ReadOnly = True
        Me.fkimb.Visible = False
        '
        'Column2
        '
        Me.Column2.FillWeight = 110.0!
        Me.Column2.HeaderText = "Descrizione"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        Me.um.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.um.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkarticolo"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'fkregistro
        '
        Me.fkregistro.HeaderText = "fkregistro"
        Me.fkregistro.Name = "fkregistro"
        Me.fkregistro.ReadOnly = True
        Me.fkregistro.Visible = False
        '
        'annt
        '
        Me.annt.FillWeight = 30.0!
        Me.annt.HeaderText = "Annata"
        Me.annt.Name = "annt"
        Me.annt.ReadOnly = True
        '
        'pd
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pd.DefaultCellStyle = DataGridViewCellStyle45
        Me.pd.FillWeight = 30.0!
        Me.pd.HeaderText = "Ped."
        Me.pd.Name = "pd"
        Me.pd.ReadOnly = True
        '
        'colli1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colli1.DefaultCellStyle = DataGridViewCellStyle2
        Me.colli1.FillWeight = 40.0!
        Me.colli1.HeaderText = "Colli"
        Me.colli1.Name = "colli1"
        Me.colli1.ReadOnly = True
        '
        'totcolli
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.totcolli.DefaultCellStyle = DataGridViewCellStyle3
        Me.totcolli.FillWeight = 40.0!
        Me.totcolli.HeaderText = "T.Colli"
        Me.totcolli.Name = "totcolli"
        Me.totcolli.ReadOnly = True
        Me.totcolli.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.totcolli.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'peso_lrd
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.peso_lrd.DefaultCellStyle = DataGridViewCellStyle4
        Me.peso_lrd.FillWeight = 40.0!
        Me.peso_lrd.HeaderText = "Lordo"
        Me.peso_lrd.Name = "peso_lrd"
        Me.peso_lrd.ReadOnly = True
        Me.peso_lrd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.peso_lrd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'psnt
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.psnt.DefaultCellStyle = DataGridViewCellStyle5
        Me.psnt.FillWeight = 40.0!
        Me.psnt.HeaderText = "Netto"
        Me.psnt.Name = "psnt"
        Me.psnt.ReadOnly = True
        Me.psnt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.psnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pz
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle6
        Me.pz.FillWeight = 50.0!
        Me.pz.HeaderText = "Prezzo Net"
        Me.pz.Name = "pz"
        Me.pz.ReadOnly = True
        Me.pz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'prezzoivato
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.prezzoivato.DefaultCellStyle = DataGridViewCellStyle7
        Me.prezzoivato.FillWeight = 50.0!
        Me.prezzoivato.HeaderText = "Prezzo Iv."
        Me.prezzoivato.Name = "prezzoivato"
        Me.prezzoivato.ReadOnly = True
        '
        'sc
        '
        Me.sc.FillWeight = 25.0!
        Me.sc.HeaderText = "Sc."
        Me.sc.Name = "sc"
        Me.sc.ReadOnly = True
        Me.sc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'importo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.importo.DefaultCellStyle = DataGridViewCellStyle8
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
        Me.fkiva.ReadOnly = True
        Me.fkiva.Visible = False
        '
        'iv
        '
        Me.iv.HeaderText = "iva"
        Me.iv.Name = "iv"
        Me.iv.ReadOnly = True
        Me.iv.Visible = False
        '
        'descrizione_iva
        '
        Me.descrizione_iva.HeaderText = "Descrizione iva"
        Me.descrizione_iva.Name = "descrizione_iva"
        Me.descrizione_iva.ReadOnly = True
        Me.descrizione_iva.Visible = False
        '
        'imposta
        '
        DataGridViewCellStyle9.Format = "N2"
        Me.imposta.DefaultCellStyle = DataGridViewCellStyle9
        Me.imposta.HeaderText = "Imposta"
        Me.imposta.Name = "imposta"
        Me.imposta.ReadOnly = True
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
        Me.fknom.ReadOnly = True
        Me.fknom.Visible = False
        '
        'contcolli
        '
        Me.contcolli.FillWeight = 20.0!
        Me.contcolli.HeaderText = "CL."
        Me.contcolli.Name = "contcolli"
        Me.contcolli.ReadOnly = True
        '
        'pzacq
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pzacq.DefaultCellStyle = DataGridViewCellStyle10
        Me.pzacq.FillWeight = 50.0!
        Me.pzacq.HeaderText = "Pz.Acq"
        Me.pzacq.Name = "pzacq"
        Me.pzacq.ReadOnly = True
        Me.pzacq.Visible = False
        '
        'pzord
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pzord.DefaultCellStyle = DataGridViewCellStyle11
        Me.pzord.FillWeight = 50.0!
        Me.pzord.HeaderText = "Pz.Ord"
        Me.pzord.Name = "pzord"
        Me.pzord.ReadOnly = True
        Me.pzord.Visible = False
        '
        'utl
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.utl.DefaultCellStyle = DataGridViewCellStyle12
        Me.utl.FillWeight = 50.0!
        Me.utl.HeaderText = "Utile"
        Me.utl.Name = "utl"
        Me.utl.ReadOnly = True
        Me.utl.Visible = False
        '
        'utilpercrg
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        Me.utilpercrg.DefaultCellStyle = DataGridViewCellStyle13
        Me.utilpercrg.FillWeight = 30.0!
        Me.utilpercrg.HeaderText = "Ut.%"
        Me.utilpercrg.Name = "utilpercrg"
        Me.utilpercrg.ReadOnly = True
        Me.utilpercrg.Visible = False
        '
        'ntrg
        '
        Me.ntrg.FillWeight = 20.0!
        Me.ntrg.HeaderText = "N"
        Me.ntrg.Name = "ntrg"
        Me.ntrg.ReadOnly = True
        Me.ntrg.Visible = False
        '
        'importoAcq
        '
        Me.importoAcq.HeaderText = "importoAcq"
        Me.importoAcq.Name = "importoAcq"
        Me.importoAcq.ReadOnly = True
        Me.importoAcq.Visible = False
        '
        'psntca
        '
        Me.psntca.HeaderText = "psntcas"
        Me.psntca.Name = "psntca"
        Me.psntca.ReadOnly = True
        Me.psntca.Visible = False
        '
        'pslrdcas
        '
        Me.pslrdcas.HeaderText = "pslrdcas"
        Me.pslrdcas.Name = "pslrdcas"
        Me.pslrdcas.ReadOnly = True
        Me.pslrdcas.Visible = False
        '
        'poszn
        '
        Me.poszn.FillWeight = 40.0!
        Me.poszn.HeaderText = "Posizione"
        Me.poszn.Name = "poszn"
        Me.poszn.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "targa"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'fktestataddt
        '
        Me.fktestataddt.FillWeight = 20.0!
        Me.fktestataddt.HeaderText = "fktestataddt"
        Me.fktestataddt.Name = "fktestataddt"
        Me.fktestataddt.ReadOnly = True
        Me.fktestataddt.Visible = False
        '
        'rigoddt
        '
        Me.rigoddt.FillWeight = 20.0!
        Me.rigoddt.HeaderText = "rigoddt"
        Me.rigoddt.Name = "rigoddt"
        Me.rigoddt.ReadOnly = True
        Me.rigoddt.Visible = False
        '
        'annoddt
        '
        Me.annoddt.FillWeight = 30.0!
        Me.annoddt.HeaderText = "annoddt"
        Me.annoddt.Name = "annoddt"
        Me.annoddt.ReadOnly = True
        Me.annoddt.Visible = False
        '
        'ltrec
        '
        Me.ltrec.HeaderText = "ltrec"
        Me.ltrec.Name = "ltrec"
        Me.ltrec.ReadOnly = True
        Me.ltrec.Visible = False
        '
        'giacenzatemp
        '
        Me.giacenzatemp.HeaderText = "giacenzatemp"
        Me.giacenzatemp.Name = "giacenzatemp"
        Me.giacenzatemp.ReadOnly = True
        Me.giacenzatemp.Visible = False
        '
        'fkped
        '
        Me.fkped.HeaderText = "fkped"
        Me.fkped.Name = "fkped"
        Me.fkped.ReadOnly = True
        Me.fkped.Visible = False
        '
        'ped
        '
        Me.ped.FillWeight = 40.0!
        Me.ped.HeaderText = "Tipo ped."
        Me.ped.Name = "ped"
        Me.ped.ReadOnly = True
        '
        'Cfz
        '
        Me.Cfz.FillWeight = 25.0!
        Me.Cfz.HeaderText = "Cfz."
        Me.Cfz.Name = "Cfz"
        Me.Cfz.ReadOnly = True
        '
        'view_lista_documenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1191, 695)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_documenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco documenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
