Partial Class view_menu
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_menu))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnazienda = New System.Windows.Forms.ToolStripButton()
        Me.btnanagrafica = New System.Windows.Forms.ToolStripButton()
        Me.btnprodotti = New System.Windows.Forms.ToolStripButton()
        Me.tlimb = New System.Windows.Forms.ToolStripButton()
        Me.btndocumenti = New System.Windows.Forms.ToolStripButton()
        Me.toolstripcontabilita = New System.Windows.Forms.ToolStripSplitButton()
        Me.FatturatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrispettiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsintrastat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.RecipientiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LottiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstipopedane = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroMovimentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagazziniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AromiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipiDiPagamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NsBancheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiciIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NomeclatoreMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnotazioneDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndiciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipiDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsrisorsa = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnmagazzino = New System.Windows.Forms.ToolStripSplitButton()
        Me.GeneraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrantoioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsgestionerecipienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsrecipienticototerzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsstituazionebins = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaricoOliveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContoAcquistoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContoTerziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MolituraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MolituraCAcqusitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MolituraCTerziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestituzioneImmediataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PresaincaricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineaDiLavorazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracciabilitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsacqolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenditaOlioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsuscitaolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsvendol = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsrestituzioneoliocontoterzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstsferimentoterz = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsvenditaolive = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsuscitabiogas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsuscitanocciolino = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsuscitabiogassufondi = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsltrasfsansa = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstrassansaterz = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsuscitaacua = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsspostadeclasaa = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlssposta = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsdeclassa = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstripsuperiperdite = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstripsuperidisansa = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstripperditecalioli = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsriepilogomoliture = New System.Windows.Forms.ToolStripMenuItem()
        Me.TravasiDeclassamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TravasaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeclassaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LavorazioniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LavorazioneLottiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiepilogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FondiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiacenzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiornaliereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoreEMediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlscoduscita = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnfruttipendenti = New System.Windows.Forms.ToolStripSplitButton()
        Me.CreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiepilogoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnpagamenti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripanagdip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStriptimbarature = New System.Windows.Forms.ToolStripMenuItem()
        Me.Turni = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblnotpag = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtanno = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tlslicenza = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.UtilitiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiaAziendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AziendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegoleMisceleOlioSfusoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenditaAlBancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SicurezzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiaPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SianToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsgestioneopportunita = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScadenziarioManutenzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AiutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriviMessaggioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.leggimessaggi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualeReleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InviaDatabaseFtpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituazioneDuplicatiIndiciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblautofa = New System.Windows.Forms.Label()
        Me.lbldainsdi = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblsogsenzapicf = New System.Windows.Forms.Label()
        Me.lblsogdacompl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblopzsiandainviare = New System.Windows.Forms.Label()
        Me.lblnuovisoggettisian = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnazienda, Me.btnanagrafica, Me.btnprodotti, Me.tlimb, Me.btndocumenti, Me.toolstripcontabilita, Me.tlsintrastat, Me.ToolStripButton1, Me.btnmagazzino, Me.btnfruttipendenti, Me.btnpagamenti, Me.ToolStripSplitButton1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(143, 593)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnazienda
        '
        Me.btnazienda.Image = My.Resources.Resources.azienda1
        Me.btnazienda.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnazienda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnazienda.Name = "btnazienda"
        Me.btnazienda.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnazienda.Size = New System.Drawing.Size(140, 52)
        Me.btnazienda.Text = "Azienda"
        '
        'btnanagrafica
        '
        Me.btnanagrafica.Image = My.Resources.Resources.anagrafica1
        Me.btnanagrafica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnanagrafica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnanagrafica.Name = "btnanagrafica"
        Me.btnanagrafica.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnanagrafica.Size = New System.Drawing.Size(140, 52)
        Me.btnanagrafica.Text = "Anagrafica"
        '
        'btnprodotti
        '
        Me.btnprodotti.Image = My.Resources.Resources.prodotti1
        Me.btnprodotti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnprodotti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnprodotti.Name = "btnprodotti"
        Me.btnprodotti.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnprodotti.Size = New System.Drawing.Size(140, 52)
        Me.btnprodotti.Text = "Prodotti"
        '
        'tlimb
        '
        Me.tlimb.Image = My.Resources.Resources.pallet
        Me.tlimb.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlimb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlimb.Name = "tlimb"
        Me.tlimb.Size = New System.Drawing.Size(140, 52)
        Me.tlimb.Text = "Imballi/Bins"
        '
        'btndocumenti
        '
        Me.btndocumenti.Image = My.Resources.Resources.documenti1
        Me.btndocumenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btndocumenti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndocumenti.Name = "btndocumenti"
        Me.btndocumenti.Size = New System.Drawing.Size(140, 52)
        Me.btndocumenti.Text = "Documenti"
        '
        'toolstripcontabilita
        '
        Me.toolstripcontabilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FatturatoToolStripMenuItem, Me.PedaneToolStripMenuItem, Me.CorrispettiviToolStripMenuItem, Me.StatisticheToolStripMenuItem, Me.DocumentiToolStripMenuItem})
        Me.toolstripcontabilita.Image = My.Resources.Resources.giacenza1
        Me.toolstripcontabilita.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolstripcontabilita.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolstripcontabilita.Name = "toolstripcontabilita"
        Me.toolstripcontabilita.Size = New System.Drawing.Size(140, 52)
        Me.toolstripcontabilita.Text = "Contabilità"
        '
        'FatturatoToolStripMenuItem
        '
        Me.FatturatoToolStripMenuItem.Name = "FatturatoToolStripMenuItem"
        Me.FatturatoToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.FatturatoToolStripMenuItem.Text = "Fatturato"
        '
        'PedaneToolStripMenuItem
        '
        Me.PedaneToolStripMenuItem.Name = "PedaneToolStripMenuItem"
        Me.PedaneToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.PedaneToolStripMenuItem.Text = "Pedane"
        '
        'CorrispettiviToolStripMenuItem
        '
        Me.CorrispettiviToolStripMenuItem.Name = "CorrispettiviToolStripMenuItem"
        Me.CorrispettiviToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.CorrispettiviToolStripMenuItem.Text = "Corrispettivi"
        '
        'StatisticheToolStripMenuItem
        '
        Me.StatisticheToolStripMenuItem.Name = "StatisticheToolStripMenuItem"
        Me.StatisticheToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StatisticheToolStripMenuItem.Text = "Statistiche"
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DocumentiToolStripMenuItem.Text = "Documenti"
        '
        'tlsintrastat
        '
        Me.tlsintrastat.Image = My.Resources.Resources.intras
        Me.tlsintrastat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsintrastat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsintrastat.Name = "tlsintrastat"
        Me.tlsintrastat.Size = New System.Drawing.Size(140, 52)
        Me.tlsintrastat.Text = "Cessioni Intra"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecipientiToolStripMenuItem, Me.LottiToolStripMenuItem, Me.tlstipopedane, Me.RegistroMovimentiToolStripMenuItem, Me.AnnataToolStripMenuItem, Me.MagazziniToolStripMenuItem, Me.AromiToolStripMenuItem, Me.ListinoToolStripMenuItem, Me.TipiDiPagamentiToolStripMenuItem, Me.NsBancheToolStripMenuItem, Me.CodiciIvaToolStripMenuItem, Me.NomeclatoreMagazzinoToolStripMenuItem, Me.AgentiToolStripMenuItem, Me.AnnotazioneDocumentoToolStripMenuItem, Me.IndiciToolStripMenuItem, Me.TipiDocumentiToolStripMenuItem, Me.tlsrisorsa})
        Me.ToolStripButton1.Image = My.Resources.Resources.tabelle1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(130, 52)
        Me.ToolStripButton1.Text = "Tabelle"
        '
        'RecipientiToolStripMenuItem
        '
        Me.RecipientiToolStripMenuItem.Name = "RecipientiToolStripMenuItem"
        Me.RecipientiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RecipientiToolStripMenuItem.Text = "Recipienti"
        '
        'LottiToolStripMenuItem
        '
        Me.LottiToolStripMenuItem.Name = "LottiToolStripMenuItem"
        Me.LottiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.LottiToolStripMenuItem.Text = "Lotti confezionamento"
        '
        'tlstipopedane
        '
        Me.tlstipopedane.Name = "tlstipopedane"
        Me.tlstipopedane.Size = New System.Drawing.Size(230, 22)
        Me.tlstipopedane.Text = "Tipo pedane"
        '
        'RegistroMovimentiToolStripMenuItem
        '
        Me.RegistroMovimentiToolStripMenuItem.Name = "RegistroMovimentiToolStripMenuItem"
        Me.RegistroMovimentiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RegistroMovimentiToolStripMenuItem.Text = "Registro movimenti"
        '
        'AnnataToolStripMenuItem
        '
        Me.AnnataToolStripMenuItem.Name = "AnnataToolStripMenuItem"
        Me.AnnataToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AnnataToolStripMenuItem.Text = "Annata"
        '
        'MagazziniToolStripMenuItem
        '
        Me.MagazziniToolStripMenuItem.Name = "MagazziniToolStripMenuItem"
        Me.MagazziniToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MagazziniToolStripMenuItem.Text = "Magazzini"
        '
        'AromiToolStripMenuItem
        '
        Me.AromiToolStripMenuItem.Name = "AromiToolStripMenuItem"
        Me.AromiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AromiToolStripMenuItem.Text = "Aromi"
        '
        'ListinoToolStripMenuItem
        '
        Me.ListinoToolStripMenuItem.Name = "ListinoToolStripMenuItem"
        Me.ListinoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ListinoToolStripMenuItem.Text = "Listini"
        '
        'TipiDiPagamentiToolStripMenuItem
        '
        Me.TipiDiPagamentiToolStripMenuItem.Name = "TipiDiPagamentiToolStripMenuItem"
        Me.TipiDiPagamentiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.TipiDiPagamentiToolStripMenuItem.Text = "Tipi di pagamenti"
        '
        'NsBancheToolStripMenuItem
        '
        Me.NsBancheToolStripMenuItem.Name = "NsBancheToolStripMenuItem"
        Me.NsBancheToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NsBancheToolStripMenuItem.Text = "Ns. Banche"
        '
        'CodiciIvaToolStripMenuItem
        '
        Me.CodiciIvaToolStripMenuItem.Name = "CodiciIvaToolStripMenuItem"
        Me.CodiciIvaToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CodiciIvaToolStripMenuItem.Text = "Aliquote Iva"
        '
        'NomeclatoreMagazzinoToolStripMenuItem
        '
        Me.NomeclatoreMagazzinoToolStripMenuItem.Name = "NomeclatoreMagazzinoToolStripMenuItem"
        Me.NomeclatoreMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.NomeclatoreMagazzinoToolStripMenuItem.Text = "Nomeclatore magazzino"
        '
        'AgentiToolStripMenuItem
        '
        Me.AgentiToolStripMenuItem.Name = "AgentiToolStripMenuItem"
        Me.AgentiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AgentiToolStripMenuItem.Text = "Agenti"
        '
        'AnnotazioneDocumentoToolStripMenuItem
        '
        Me.AnnotazioneDocumentoToolStripMenuItem.Name = "AnnotazioneDocumentoToolStripMenuItem"
        Me.AnnotazioneDocumentoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AnnotazioneDocumentoToolStripMenuItem.Text = "Annotazione rigo documento"
        '
        'IndiciToolStripMenuItem
        '
        Me.IndiciToolStripMenuItem.Name = "IndiciToolStripMenuItem"
        Me.IndiciToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.IndiciToolStripMenuItem.Text = "Indici"
        '
        'TipiDocumentiToolStripMenuItem
        '
        Me.TipiDocumentiToolStripMenuItem.Name = "TipiDocumentiToolStripMenuItem"
        Me.TipiDocumentiToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.TipiDocumentiToolStripMenuItem.Text = "Tipi documenti"
        '
        'tlsrisorsa
        '
        Me.tlsrisorsa.Name = "tlsrisorsa"
        Me.tlsrisorsa.Size = New System.Drawing.Size(230, 22)
        Me.tlsrisorsa.Text = "Risorsa"
        '
        'btnmagazzino
        '
        Me.btnmagazzino.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraleToolStripMenuItem, Me.FrantoioToolStripMenuItem, Me.TravasiDeclassamentiToolStripMenuItem, Me.LavorazioniToolStripMenuItem1, Me.LavorazioneLottiToolStripMenuItem, Me.RiepilogoToolStripMenuItem, Me.GiacenzeToolStripMenuItem, Me.ValoreEMediaToolStripMenuItem, Me.tlscoduscita})
        Me.btnmagazzino.Image = My.Resources.Resources.magazzino1
        Me.btnmagazzino.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnmagazzino.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnmagazzino.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnmagazzino.Name = "btnmagazzino"
        Me.btnmagazzino.Size = New System.Drawing.Size(130, 52)
        Me.btnmagazzino.Text = "Magazzino"
        '
        'GeneraleToolStripMenuItem
        '
        Me.GeneraleToolStripMenuItem.Name = "GeneraleToolStripMenuItem"
        Me.GeneraleToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GeneraleToolStripMenuItem.Text = "Movimentazioni/Lavorazioni"
        '
        'FrantoioToolStripMenuItem
        '
        Me.FrantoioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsgestionerecipienti, Me.tlsrecipienticototerzi, Me.tlsstituazionebins, Me.CaricoOliveToolStripMenuItem, Me.MolituraToolStripMenuItem, Me.LineaDiLavorazioneToolStripMenuItem, Me.TracciabilitàToolStripMenuItem, Me.tlsacqolio, Me.VenditaOlioToolStripMenuItem, Me.tlsspostadeclasaa, Me.toolstripsuperiperdite, Me.tlsriepilogomoliture})
        Me.FrantoioToolStripMenuItem.Name = "FrantoioToolStripMenuItem"
        Me.FrantoioToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.FrantoioToolStripMenuItem.Text = "Frantoio"
        '
        'tlsgestionerecipienti
        '
        Me.tlsgestionerecipienti.Name = "tlsgestionerecipienti"
        Me.tlsgestionerecipienti.Size = New System.Drawing.Size(258, 22)
        Me.tlsgestionerecipienti.Text = "Recipienti"
        '
        'tlsrecipienticototerzi
        '
        Me.tlsrecipienticototerzi.Name = "tlsrecipienticototerzi"
        Me.tlsrecipienticototerzi.Size = New System.Drawing.Size(258, 22)
        Me.tlsrecipienticototerzi.Text = "Recipienti conto terzi"
        '
        'tlsstituazionebins
        '
        Me.tlsstituazionebins.Name = "tlsstituazionebins"
        Me.tlsstituazionebins.Size = New System.Drawing.Size(258, 22)
        Me.tlsstituazionebins.Text = "Riepilogo situazione bins da molire"
        '
        'CaricoOliveToolStripMenuItem
        '
        Me.CaricoOliveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContoAcquistoToolStripMenuItem, Me.ContoTerziToolStripMenuItem})
        Me.CaricoOliveToolStripMenuItem.Name = "CaricoOliveToolStripMenuItem"
        Me.CaricoOliveToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CaricoOliveToolStripMenuItem.Text = "Gestione Olive"
        '
        'ContoAcquistoToolStripMenuItem
        '
        Me.ContoAcquistoToolStripMenuItem.Name = "ContoAcquistoToolStripMenuItem"
        Me.ContoAcquistoToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ContoAcquistoToolStripMenuItem.Text = "Conto Acquisto"
        '
        'ContoTerziToolStripMenuItem
        '
        Me.ContoTerziToolStripMenuItem.Name = "ContoTerziToolStripMenuItem"
        Me.ContoTerziToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ContoTerziToolStripMenuItem.Text = "Conto Terzi"
        '
        'MolituraToolStripMenuItem
        '
        Me.MolituraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MolituraCAcqusitoToolStripMenuItem, Me.MolituraCTerziToolStripMenuItem})
        Me.MolituraToolStripMenuItem.Name = "MolituraToolStripMenuItem"
        Me.MolituraToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.MolituraToolStripMenuItem.Text = "Molitura Olive"
        '
        'MolituraCAcqusitoToolStripMenuItem
        '
        Me.MolituraCAcqusitoToolStripMenuItem.Name = "MolituraCAcqusitoToolStripMenuItem"
        Me.MolituraCAcqusitoToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.MolituraCAcqusitoToolStripMenuItem.Text = "Molitura C/Acqusito"
        '
        'MolituraCTerziToolStripMenuItem
        '
        Me.MolituraCTerziToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestituzioneImmediataToolStripMenuItem, Me.PresaincaricoToolStripMenuItem})
        Me.MolituraCTerziToolStripMenuItem.Name = "MolituraCTerziToolStripMenuItem"
        Me.MolituraCTerziToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.MolituraCTerziToolStripMenuItem.Text = "Molitura C/Terzi"
        '
        'RestituzioneImmediataToolStripMenuItem
        '
        Me.RestituzioneImmediataToolStripMenuItem.Name = "RestituzioneImmediataToolStripMenuItem"
        Me.RestituzioneImmediataToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RestituzioneImmediataToolStripMenuItem.Text = "Restituzione Immediata"
        '
        'PresaincaricoToolStripMenuItem
        '
        Me.PresaincaricoToolStripMenuItem.Name = "PresaincaricoToolStripMenuItem"
        Me.PresaincaricoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PresaincaricoToolStripMenuItem.Text = "Presa in carico"
        '
        'LineaDiLavorazioneToolStripMenuItem
        '
        Me.LineaDiLavorazioneToolStripMenuItem.Name = "LineaDiLavorazioneToolStripMenuItem"
        Me.LineaDiLavorazioneToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.LineaDiLavorazioneToolStripMenuItem.Text = "Linea di lavorazione"
        '
        'TracciabilitàToolStripMenuItem
        '
        Me.TracciabilitàToolStripMenuItem.Name = "TracciabilitàToolStripMenuItem"
        Me.TracciabilitàToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.TracciabilitàToolStripMenuItem.Text = "Tracciabilità recipienti"
        '
        'tlsacqolio
        '
        Me.tlsacqolio.Name = "tlsacqolio"
        Me.tlsacqolio.Size = New System.Drawing.Size(258, 22)
        Me.tlsacqolio.Text = "Acquisto olio"
        '
        'VenditaOlioToolStripMenuItem
        '
        Me.VenditaOlioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsuscitaolio, Me.tlsvenditaolive, Me.tlsuscitabiogas, Me.tlsuscitanocciolino, Me.tlsuscitabiogassufondi, Me.tsltrasfsansa, Me.tlstrassansaterz, Me.tlsuscitaacua})
        Me.VenditaOlioToolStripMenuItem.Name = "VenditaOlioToolStripMenuItem"
        Me.VenditaOlioToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.VenditaOlioToolStripMenuItem.Text = "Uscita Merce"
        '
        'tlsuscitaolio
        '
        Me.tlsuscitaolio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsvendol, Me.tlsrestituzioneoliocontoterzi, Me.tlstsferimentoterz})
        Me.tlsuscitaolio.Name = "tlsuscitaolio"
        Me.tlsuscitaolio.Size = New System.Drawing.Size(256, 22)
        Me.tlsuscitaolio.Text = "Uscita olio"
        '
        'tlsvendol
        '
        Me.tlsvendol.Name = "tlsvendol"
        Me.tlsvendol.Size = New System.Drawing.Size(220, 22)
        Me.tlsvendol.Text = "Vendita olio"
        '
        'tlsrestituzioneoliocontoterzi
        '
        Me.tlsrestituzioneoliocontoterzi.Name = "tlsrestituzioneoliocontoterzi"
        Me.tlsrestituzioneoliocontoterzi.Size = New System.Drawing.Size(220, 22)
        Me.tlsrestituzioneoliocontoterzi.Text = "Restituzione olio conto terzi"
        '
        'tlstsferimentoterz
        '
        Me.tlstsferimentoterz.Name = "tlstsferimentoterz"
        Me.tlstsferimentoterz.Size = New System.Drawing.Size(220, 22)
        Me.tlstsferimentoterz.Text = "Trasferimento olio a terzista"
        '
        'tlsvenditaolive
        '
        Me.tlsvenditaolive.Name = "tlsvenditaolive"
        Me.tlsvenditaolive.Size = New System.Drawing.Size(256, 22)
        Me.tlsvenditaolive.Text = "Uscita olive"
        '
        'tlsuscitabiogas
        '
        Me.tlsuscitabiogas.Name = "tlsuscitabiogas"
        Me.tlsuscitabiogas.Size = New System.Drawing.Size(256, 22)
        Me.tlsuscitabiogas.Text = "Uscita biogas"
        '
        'tlsuscitanocciolino
        '
        Me.tlsuscitanocciolino.Name = "tlsuscitanocciolino"
        Me.tlsuscitanocciolino.Size = New System.Drawing.Size(256, 22)
        Me.tlsuscitanocciolino.Text = "Uscita nocciolino"
        '
        'tlsuscitabiogassufondi
        '
        Me.tlsuscitabiogassufondi.Name = "tlsuscitabiogassufondi"
        Me.tlsuscitabiogassufondi.Size = New System.Drawing.Size(256, 22)
        Me.tlsuscitabiogassufondi.Text = "Espandimento sansa"
        '
        'tsltrasfsansa
        '
        Me.tsltrasfsansa.Name = "tsltrasfsansa"
        Me.tsltrasfsansa.Size = New System.Drawing.Size(256, 22)
        Me.tsltrasfsansa.Text = "Trasferimento sansa altro deposito"
        '
        'tlstrassansaterz
        '
        Me.tlstrassansaterz.Name = "tlstrassansaterz"
        Me.tlstrassansaterz.Size = New System.Drawing.Size(256, 22)
        Me.tlstrassansaterz.Text = "Trasferimento sansa a Terzista"
        '
        'tlsuscitaacua
        '
        Me.tlsuscitaacua.Name = "tlsuscitaacua"
        Me.tlsuscitaacua.Size = New System.Drawing.Size(256, 22)
        Me.tlsuscitaacua.Text = "Uscita acqua di vegetazione"
        '
        'tlsspostadeclasaa
        '
        Me.tlsspostadeclasaa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlssposta, Me.tlsdeclassa})
        Me.tlsspostadeclasaa.Name = "tlsspostadeclasaa"
        Me.tlsspostadeclasaa.Size = New System.Drawing.Size(258, 22)
        Me.tlsspostadeclasaa.Text = "Travasa/Declassa"
        '
        'tlssposta
        '
        Me.tlssposta.Name = "tlssposta"
        Me.tlssposta.Size = New System.Drawing.Size(119, 22)
        Me.tlssposta.Text = "Travasa"
        '
        'tlsdeclassa
        '
        Me.tlsdeclassa.Name = "tlsdeclassa"
        Me.tlsdeclassa.Size = New System.Drawing.Size(119, 22)
        Me.tlsdeclassa.Text = "Declassa"
        '
        'toolstripsuperiperdite
        '
        Me.toolstripsuperiperdite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolstripsuperidisansa, Me.toolstripperditecalioli})
        Me.toolstripsuperiperdite.Name = "toolstripsuperiperdite"
        Me.toolstripsuperiperdite.Size = New System.Drawing.Size(258, 22)
        Me.toolstripsuperiperdite.Text = "Superi e Perdite"
        '
        'toolstripsuperidisansa
        '
        Me.toolstripsuperidisansa.Name = "toolstripsuperidisansa"
        Me.toolstripsuperidisansa.Size = New System.Drawing.Size(157, 22)
        Me.toolstripsuperidisansa.Text = "Superi di sansa"
        '
        'toolstripperditecalioli
        '
        Me.toolstripperditecalioli.Name = "toolstripperditecalioli"
        Me.toolstripperditecalioli.Size = New System.Drawing.Size(157, 22)
        Me.toolstripperditecalioli.Text = "Perdite/cali olio"
        '
        'tlsriepilogomoliture
        '
        Me.tlsriepilogomoliture.Name = "tlsriepilogomoliture"
        Me.tlsriepilogomoliture.Size = New System.Drawing.Size(258, 22)
        Me.tlsriepilogomoliture.Text = "Riepilogo moliture"
        '
        'TravasiDeclassamentiToolStripMenuItem
        '
        Me.TravasiDeclassamentiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TravasaToolStripMenuItem, Me.DeclassaToolStripMenuItem})
        Me.TravasiDeclassamentiToolStripMenuItem.Name = "TravasiDeclassamentiToolStripMenuItem"
        Me.TravasiDeclassamentiToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.TravasiDeclassamentiToolStripMenuItem.Text = "Travasi/Declassamenti"
        Me.TravasiDeclassamentiToolStripMenuItem.Visible = False
        '
        'TravasaToolStripMenuItem
        '
        Me.TravasaToolStripMenuItem.Name = "TravasaToolStripMenuItem"
        Me.TravasaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.TravasaToolStripMenuItem.Text = "Travasa"
        '
        'DeclassaToolStripMenuItem
        '
        Me.DeclassaToolStripMenuItem.Name = "DeclassaToolStripMenuItem"
        Me.DeclassaToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DeclassaToolStripMenuItem.Text = "Declassa"
        '
        'LavorazioniToolStripMenuItem1
        '
        Me.LavorazioniToolStripMenuItem1.Name = "LavorazioniToolStripMenuItem1"
        Me.LavorazioniToolStripMenuItem1.Size = New System.Drawing.Size(225, 22)
        Me.LavorazioniToolStripMenuItem1.Text = "Lavorazioni con resa"
        '
        'LavorazioneLottiToolStripMenuItem
        '
        Me.LavorazioneLottiToolStripMenuItem.Name = "LavorazioneLottiToolStripMenuItem"
        Me.LavorazioneLottiToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.LavorazioneLottiToolStripMenuItem.Text = "Lavorazione lotti"
        '
        'RiepilogoToolStripMenuItem
        '
        Me.RiepilogoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MagazzinoToolStripMenuItem, Me.FondiToolStripMenuItem})
        Me.RiepilogoToolStripMenuItem.Name = "RiepilogoToolStripMenuItem"
        Me.RiepilogoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.RiepilogoToolStripMenuItem.Text = "Riepilogo "
        '
        'MagazzinoToolStripMenuItem
        '
        Me.MagazzinoToolStripMenuItem.Name = "MagazzinoToolStripMenuItem"
        Me.MagazzinoToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.MagazzinoToolStripMenuItem.Text = "Magazzino"
        '
        'FondiToolStripMenuItem
        '
        Me.FondiToolStripMenuItem.Name = "FondiToolStripMenuItem"
        Me.FondiToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.FondiToolStripMenuItem.Text = "Fondi"
        '
        'GiacenzeToolStripMenuItem
        '
        Me.GiacenzeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TutteToolStripMenuItem, Me.GiornaliereToolStripMenuItem})
        Me.GiacenzeToolStripMenuItem.Name = "GiacenzeToolStripMenuItem"
        Me.GiacenzeToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GiacenzeToolStripMenuItem.Text = "Giacenze"
        '
        'TutteToolStripMenuItem
        '
        Me.TutteToolStripMenuItem.Name = "TutteToolStripMenuItem"
        Me.TutteToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.TutteToolStripMenuItem.Text = "Tutte"
        '
        'GiornaliereToolStripMenuItem
        '
        Me.GiornaliereToolStripMenuItem.Name = "GiornaliereToolStripMenuItem"
        Me.GiornaliereToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.GiornaliereToolStripMenuItem.Text = "Giornaliere"
        '
        'ValoreEMediaToolStripMenuItem
        '
        Me.ValoreEMediaToolStripMenuItem.Name = "ValoreEMediaToolStripMenuItem"
        Me.ValoreEMediaToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ValoreEMediaToolStripMenuItem.Text = "Valore e media"
        '
        'tlscoduscita
        '
        Me.tlscoduscita.Name = "tlscoduscita"
        Me.tlscoduscita.Size = New System.Drawing.Size(225, 22)
        Me.tlscoduscita.Text = "Situazione codici di uscita"
        '
        'btnfruttipendenti
        '
        Me.btnfruttipendenti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreaToolStripMenuItem, Me.RiepilogoToolStripMenuItem1})
        Me.btnfruttipendenti.Image = My.Resources.Resources.frutti_pend
        Me.btnfruttipendenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnfruttipendenti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnfruttipendenti.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnfruttipendenti.Name = "btnfruttipendenti"
        Me.btnfruttipendenti.Size = New System.Drawing.Size(130, 52)
        Me.btnfruttipendenti.Text = "Frutti Pend."
        '
        'CreaToolStripMenuItem
        '
        Me.CreaToolStripMenuItem.Name = "CreaToolStripMenuItem"
        Me.CreaToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.CreaToolStripMenuItem.Text = "Gestione"
        '
        'RiepilogoToolStripMenuItem1
        '
        Me.RiepilogoToolStripMenuItem1.Name = "RiepilogoToolStripMenuItem1"
        Me.RiepilogoToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.RiepilogoToolStripMenuItem1.Text = "Riepilogo"
        '
        'btnpagamenti
        '
        Me.btnpagamenti.Image = My.Resources.Resources.pagamenti1
        Me.btnpagamenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnpagamenti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnpagamenti.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnpagamenti.Name = "btnpagamenti"
        Me.btnpagamenti.Size = New System.Drawing.Size(116, 52)
        Me.btnpagamenti.Text = "Pagamenti"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripanagdip, Me.ToolStriptimbarature, Me.Turni})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.dipendenti
        Me.ToolStripSplitButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(129, 52)
        Me.ToolStripSplitButton1.Text = "Dipendenti"
        '
        'ToolStripanagdip
        '
        Me.ToolStripanagdip.Name = "ToolStripanagdip"
        Me.ToolStripanagdip.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripanagdip.Text = "Anagrafica"
        '
        'ToolStriptimbarature
        '
        Me.ToolStriptimbarature.Name = "ToolStriptimbarature"
        Me.ToolStriptimbarature.Size = New System.Drawing.Size(133, 22)
        Me.ToolStriptimbarature.Text = "Timbrature"
        '
        'Turni
        '
        Me.Turni.Name = "Turni"
        Me.Turni.Size = New System.Drawing.Size(133, 22)
        Me.Turni.Text = "Riepilogo"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.lblnotpag)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 617)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(1017, 33)
        Me.Panel1.TabIndex = 19
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(802, 33)
        Me.ProgressBar1.TabIndex = 11
        Me.ProgressBar1.Visible = False
        '
        'lblnotpag
        '
        Me.lblnotpag.AutoSize = True
        Me.lblnotpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnotpag.ForeColor = System.Drawing.Color.Black
        Me.lblnotpag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnotpag.Location = New System.Drawing.Point(12, 10)
        Me.lblnotpag.Name = "lblnotpag"
        Me.lblnotpag.Size = New System.Drawing.Size(0, 13)
        Me.lblnotpag.TabIndex = 1
        Me.lblnotpag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.txtanno)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(802, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(215, 33)
        Me.Panel2.TabIndex = 0
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 13)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(87, 13)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Anno di esercizio"
        '
        'txtanno
        '
        Me.txtanno.Location = New System.Drawing.Point(101, 10)
        Me.txtanno.Name = "txtanno"
        Me.txtanno.ReadOnly = True
        Me.txtanno.Size = New System.Drawing.Size(103, 19)
        Me.txtanno.TabIndex = 18
        Me.txtanno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlslicenza})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 728)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1017, 22)
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'tlslicenza
        '
        Me.tlslicenza.BackColor = System.Drawing.SystemColors.Control
        Me.tlslicenza.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.tlslicenza.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tlslicenza.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlslicenza.Name = "tlslicenza"
        Me.tlslicenza.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tlslicenza.Size = New System.Drawing.Size(16, 17)
        Me.tlslicenza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3000
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UtilitiToolStripMenuItem, Me.SicurezzaToolStripMenuItem, Me.SianToolStripMenuItem1, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.AiutoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1017, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'UtilitiToolStripMenuItem
        '
        Me.UtilitiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiaAziendaToolStripMenuItem, Me.AziendaToolStripMenuItem, Me.EmailToolStripMenuItem, Me.RegoleMisceleOlioSfusoToolStripMenuItem, Me.LogToolStripMenuItem, Me.VenditaAlBancoToolStripMenuItem})
        Me.UtilitiToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.UtilitiToolStripMenuItem.Name = "UtilitiToolStripMenuItem"
        Me.UtilitiToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.UtilitiToolStripMenuItem.Text = "File"
        '
        'CambiaAziendaToolStripMenuItem
        '
        Me.CambiaAziendaToolStripMenuItem.Name = "CambiaAziendaToolStripMenuItem"
        Me.CambiaAziendaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CambiaAziendaToolStripMenuItem.Text = "Home"
        '
        'AziendaToolStripMenuItem
        '
        Me.AziendaToolStripMenuItem.Name = "AziendaToolStripMenuItem"
        Me.AziendaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AziendaToolStripMenuItem.Text = "Azienda"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EmailToolStripMenuItem.Text = "Email"
        '
        'RegoleMisceleOlioSfusoToolStripMenuItem
        '
        Me.RegoleMisceleOlioSfusoToolStripMenuItem.Name = "RegoleMisceleOlioSfusoToolStripMenuItem"
        Me.RegoleMisceleOlioSfusoToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.RegoleMisceleOlioSfusoToolStripMenuItem.Text = "Regole miscele olio sfuso"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.LogToolStripMenuItem.Text = "Rilevamento anomalie"
        '
        'VenditaAlBancoToolStripMenuItem
        '
        Me.VenditaAlBancoToolStripMenuItem.Name = "VenditaAlBancoToolStripMenuItem"
        Me.VenditaAlBancoToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.VenditaAlBancoToolStripMenuItem.Text = "Vendita al banco touch"
        '
        'SicurezzaToolStripMenuItem
        '
        Me.SicurezzaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiaPasswordToolStripMenuItem, Me.CreaAccountToolStripMenuItem, Me.ElencoAccountToolStripMenuItem})
        Me.SicurezzaToolStripMenuItem.Name = "SicurezzaToolStripMenuItem"
        Me.SicurezzaToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.SicurezzaToolStripMenuItem.Text = "Account"
        '
        'CambiaPasswordToolStripMenuItem
        '
        Me.CambiaPasswordToolStripMenuItem.Name = "CambiaPasswordToolStripMenuItem"
        Me.CambiaPasswordToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CambiaPasswordToolStripMenuItem.Text = "Cambia password"
        '
        'CreaAccountToolStripMenuItem
        '
        Me.CreaAccountToolStripMenuItem.Name = "CreaAccountToolStripMenuItem"
        Me.CreaAccountToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CreaAccountToolStripMenuItem.Text = "Crea account"
        '
        'ElencoAccountToolStripMenuItem
        '
        Me.ElencoAccountToolStripMenuItem.Name = "ElencoAccountToolStripMenuItem"
        Me.ElencoAccountToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ElencoAccountToolStripMenuItem.Text = "Elenco account"
        '
        'SianToolStripMenuItem1
        '
        Me.SianToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessoToolStripMenuItem1, Me.FileToolStripMenuItem1})
        Me.SianToolStripMenuItem1.Name = "SianToolStripMenuItem1"
        Me.SianToolStripMenuItem1.Size = New System.Drawing.Size(41, 20)
        Me.SianToolStripMenuItem1.Text = "Sian"
        '
        'AccessoToolStripMenuItem1
        '
        Me.AccessoToolStripMenuItem1.Name = "AccessoToolStripMenuItem1"
        Me.AccessoToolStripMenuItem1.Size = New System.Drawing.Size(117, 22)
        Me.AccessoToolStripMenuItem1.Text = "Accesso"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(117, 22)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsgestioneopportunita})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem1.Text = "Opportunità"
        '
        'tlsgestioneopportunita
        '
        Me.tlsgestioneopportunita.Name = "tlsgestioneopportunita"
        Me.tlsgestioneopportunita.Size = New System.Drawing.Size(186, 22)
        Me.tlsgestioneopportunita.Text = "Gestione opportunità"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ScadenziarioManutenzioniToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(92, 20)
        Me.ToolStripMenuItem2.Text = "Manutenzioni"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem3.Text = "Gestione piano manutenzioni"
        '
        'ScadenziarioManutenzioniToolStripMenuItem
        '
        Me.ScadenziarioManutenzioniToolStripMenuItem.Name = "ScadenziarioManutenzioniToolStripMenuItem"
        Me.ScadenziarioManutenzioniToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ScadenziarioManutenzioniToolStripMenuItem.Text = "Manutenzioni"
        '
        'AiutoToolStripMenuItem
        '
        Me.AiutoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScriviMessaggioToolStripMenuItem, Me.leggimessaggi, Me.ManualeReleaseToolStripMenuItem, Me.InviaDatabaseFtpToolStripMenuItem, Me.SituazioneDuplicatiIndiciToolStripMenuItem})
        Me.AiutoToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AiutoToolStripMenuItem.Name = "AiutoToolStripMenuItem"
        Me.AiutoToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AiutoToolStripMenuItem.Text = "Help"
        '
        'ScriviMessaggioToolStripMenuItem
        '
        Me.ScriviMessaggioToolStripMenuItem.Name = "ScriviMessaggioToolStripMenuItem"
        Me.ScriviMessaggioToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ScriviMessaggioToolStripMenuItem.Text = "Scrivi messaggio"
        Me.ScriviMessaggioToolStripMenuItem.Visible = False
        '
        'leggimessaggi
        '
        Me.leggimessaggi.Name = "leggimessaggi"
        Me.leggimessaggi.Size = New System.Drawing.Size(209, 22)
        Me.leggimessaggi.Text = "Leggi messaggio"
        Me.leggimessaggi.Visible = False
        '
        'ManualeReleaseToolStripMenuItem
        '
        Me.ManualeReleaseToolStripMenuItem.Name = "ManualeReleaseToolStripMenuItem"
        Me.ManualeReleaseToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ManualeReleaseToolStripMenuItem.Text = "Info Release"
        '
        'InviaDatabaseFtpToolStripMenuItem
        '
        Me.InviaDatabaseFtpToolStripMenuItem.Name = "InviaDatabaseFtpToolStripMenuItem"
        Me.InviaDatabaseFtpToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.InviaDatabaseFtpToolStripMenuItem.Text = "Invia database ftpcontrol"
        '
        'SituazioneDuplicatiIndiciToolStripMenuItem
        '
        Me.SituazioneDuplicatiIndiciToolStripMenuItem.Name = "SituazioneDuplicatiIndiciToolStripMenuItem"
        Me.SituazioneDuplicatiIndiciToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SituazioneDuplicatiIndiciToolStripMenuItem.Text = "Situazione duplicati indici"
        '
        'Timer2
        '
        Me.Timer2.Interval = 3000
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.lblautofa)
        Me.Panel3.Controls.Add(Me.lbldainsdi)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lblsogsenzapicf)
        Me.Panel3.Controls.Add(Me.lblsogdacompl)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.lblopzsiandainviare)
        Me.Panel3.Controls.Add(Me.lblnuovisoggettisian)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(834, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(183, 593)
        Me.Panel3.TabIndex = 27
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(19, 298)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 21)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblautofa
        '
        Me.lblautofa.AutoSize = True
        Me.lblautofa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblautofa.Location = New System.Drawing.Point(3, 204)
        Me.lblautofa.Name = "lblautofa"
        Me.lblautofa.Size = New System.Drawing.Size(86, 13)
        Me.lblautofa.TabIndex = 8
        Me.lblautofa.Text = "Autofatture Sdi 0"
        '
        'lbldainsdi
        '
        Me.lbldainsdi.AutoSize = True
        Me.lbldainsdi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbldainsdi.Location = New System.Drawing.Point(3, 181)
        Me.lbldainsdi.Name = "lbldainsdi"
        Me.lbldainsdi.Size = New System.Drawing.Size(82, 13)
        Me.lbldainsdi.TabIndex = 7
        Me.lbldainsdi.Text = "Da inviare Sdi 0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "DOCUMENTI"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "MAGAZZINO"
        '
        'lblsogsenzapicf
        '
        Me.lblsogsenzapicf.AutoSize = True
        Me.lblsogsenzapicf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblsogsenzapicf.Location = New System.Drawing.Point(3, 33)
        Me.lblsogsenzapicf.Name = "lblsogsenzapicf"
        Me.lblsogsenzapicf.Size = New System.Drawing.Size(143, 13)
        Me.lblsogsenzapicf.TabIndex = 4
        Me.lblsogsenzapicf.Text = "P.Iva e Cod.Fisc. mancanti 0"
        '
        'lblsogdacompl
        '
        Me.lblsogdacompl.AutoSize = True
        Me.lblsogdacompl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblsogdacompl.Location = New System.Drawing.Point(3, 55)
        Me.lblsogdacompl.Name = "lblsogdacompl"
        Me.lblsogdacompl.Size = New System.Drawing.Size(85, 13)
        Me.lblsogdacompl.TabIndex = 3
        Me.lblsogdacompl.Text = "Da completare 0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ANAGRAFICA"
        '
        'lblopzsiandainviare
        '
        Me.lblopzsiandainviare.AutoSize = True
        Me.lblopzsiandainviare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblopzsiandainviare.Location = New System.Drawing.Point(3, 127)
        Me.lblopzsiandainviare.Name = "lblopzsiandainviare"
        Me.lblopzsiandainviare.Size = New System.Drawing.Size(88, 13)
        Me.lblopzsiandainviare.TabIndex = 1
        Me.lblopzsiandainviare.Text = "Da inviare Sian 0"
        '
        'lblnuovisoggettisian
        '
        Me.lblnuovisoggettisian.AutoSize = True
        Me.lblnuovisoggettisian.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblnuovisoggettisian.Location = New System.Drawing.Point(3, 78)
        Me.lblnuovisoggettisian.Name = "lblnuovisoggettisian"
        Me.lblnuovisoggettisian.Size = New System.Drawing.Size(85, 13)
        Me.lblnuovisoggettisian.TabIndex = 0
        Me.lblnuovisoggettisian.Text = "Esportare Sian 0"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 2000
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RichTextBox1)
        Me.Panel4.Controls.Add(Me.ToolStrip2)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(143, 24)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(691, 593)
        Me.Panel4.TabIndex = 29
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 127)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(691, 466)
        Me.RichTextBox1.TabIndex = 9
        Me.RichTextBox1.Text = ""
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 102)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(691, 25)
        Me.ToolStrip2.TabIndex = 10
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.fnt
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.l
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.c
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.r
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(691, 34)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Appunti Aziendali "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.GroupBox1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 46)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(691, 22)
        Me.Panel5.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(691, 5)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(691, 46)
        Me.Label3.TabIndex = 2
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'view_menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1017, 650)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "view_menu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
