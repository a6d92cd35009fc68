Partial Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Me.NascondiColonnaNOpzToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.nopStripMenuItem1, Me.clnop, Me.clcausale, Me.TipoDicumentoToolStripMenuItem, Me.MagzzinoDestinazioneToolStripMenuItem, Me.CommittenteToolStripMenuItem, Me.TipologiaToolStripMenuItem, Me.AnnataToolStripMenuItem, Me.RecipienteToolStripMenuItem, Me.LottoToolStripMenuItem, Me.GiacenzaPrimaToolStripMenuItem, Me.GiacenzaDopoToolStripMenuItem, Me.prezzoStripMenuItem1, Me.UnitàDiMisuraToolStripMenuItem, Me.NoteToolStripMenuItem, Me.PosizioneToolStripMenuItem, Me.ColliToolStripMenuItem, Me.TargaToolStripMenuItem, Me.TotaleToolStripMenuItem, Me.SaldoToolStripMenuItem, Me.PagamentoToolStripMenuItem1})
        Me.NascondiColonnaNOpzToolStripMenuItem.Name = "NascondiColonnaNOpzToolStripMenuItem"
        Me.NascondiColonnaNOpzToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.NascondiColonnaNOpzToolStripMenuItem.Text = "Nascondi colonne"
        '
        'nopStripMenuItem1
        '
        Me.nopStripMenuItem1.Name = "nopStripMenuItem1"
        Me.nopStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.nopStripMenuItem1.Text = "N°. Operazione"
        '
        'clnop
        '
        Me.clnop.Name = "clnop"
        Me.clnop.Size = New System.Drawing.Size(200, 22)
        Me.clnop.Text = "N°. Operazione Sian"
        '
        'clcausale
        '
        Me.clcausale.Name = "clcausale"
        Me.clcausale.Size = New System.Drawing.Size(200, 22)
        Me.clcausale.Text = "Causale"
        '
        'TipoDicumentoToolStripMenuItem
        '
        Me.TipoDicumentoToolStripMenuItem.Name = "TipoDicumentoToolStripMenuItem"
        Me.TipoDicumentoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TipoDicumentoToolStripMenuItem.Text = "Tipo documento"
        '
        'MagzzinoDestinazioneToolStripMenuItem
        '
        Me.MagzzinoDestinazioneToolStripMenuItem.Name = "MagzzinoDestinazioneToolStripMenuItem"
        Me.MagzzinoDestinazioneToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MagzzinoDestinazioneToolStripMenuItem.Text = "Magazzino destinazione"
        '
        'CommittenteToolStripMenuItem
        '
        Me.CommittenteToolStripMenuItem.Name = "CommittenteToolStripMenuItem"
        Me.CommittenteToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CommittenteToolStripMenuItem.Text = "Committente"
        '
        'TipologiaToolStripMenuItem
        '
        Me.TipologiaToolStripMenuItem.Name = "TipologiaToolStripMenuItem"
        Me.TipologiaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TipologiaToolStripMenuItem.Text = "Tipologia"
        '
        'AnnataToolStripMenuItem
        '
        Me.AnnataToolStripMenuItem.Name = "AnnataToolStripMenuItem"
        Me.AnnataToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AnnataToolStripMenuItem.Text = "Annata"
        '
        'RecipienteToolStripMenuItem
        '
        Me.RecipienteToolStripMenuItem.Name = "RecipienteToolStripMenuItem"
        Me.RecipienteToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RecipienteToolStripMenuItem.Text = "Recipiente"
        '
        'LottoToolStripMenuItem
        '
        Me.LottoToolStripMenuItem.Name = "LottoToolStripMenuItem"
        Me.LottoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LottoToolStripMenuItem.Text = "Lotto"
        '
        'GiacenzaPrimaToolStripMenuItem
        '
        Me.GiacenzaPrimaToolStripMenuItem.Name = "GiacenzaPrimaToolStripMenuItem"
        Me.GiacenzaPrimaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GiacenzaPrimaToolStripMenuItem.Text = "Giacenza prima"
        '
        'GiacenzaDopoToolStripMenuItem
        '
        Me.GiacenzaDopoToolStripMenuItem.Name = "GiacenzaDopoToolStripMenuItem"
        Me.GiacenzaDopoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GiacenzaDopoToolStripMenuItem.Text = "Giacenza dopo"
        '
        'prezzoStripMenuItem1
        '
        Me.prezzoStripMenuItem1.Name = "prezzoStripMenuItem1"
        Me.prezzoStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.prezzoStripMenuItem1.Text = "Prezzo"
        '
        'UnitàDiMisuraToolStripMenuItem
        '
        Me.UnitàDiMisuraToolStripMenuItem.Name = "UnitàDiMisuraToolStripMenuItem"
        Me.UnitàDiMisuraToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.UnitàDiMisuraToolStripMenuItem.Text = "Unità di misura"
        '
        'NoteToolStripMenuItem
        '
        Me.NoteToolStripMenuItem.Name = "NoteToolStripMenuItem"
        Me.NoteToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NoteToolStripMenuItem.Text = "Note"
        '
        'PosizioneToolStripMenuItem
        '
        Me.PosizioneToolStripMenuItem.Name = "PosizioneToolStripMenuItem"
        Me.PosizioneToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PosizioneToolStripMenuItem.Text = "Posizione"
        '
        'ColliToolStripMenuItem
        '
        Me.ColliToolStripMenuItem.Name = "ColliToolStripMenuItem"
        Me.ColliToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ColliToolStripMenuItem.Text = "Colli"
        '
        'TargaToolStripMenuItem
        '
        Me.TargaToolStripMenuItem.Name = "TargaToolStripMenuItem"
        Me.TargaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TargaToolStripMenuItem.Text = "Targa"
        '
        'TotaleToolStripMenuItem
        '
        Me.TotaleToolStripMenuItem.Name = "TotaleToolStripMenuItem"
        Me.TotaleToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TotaleToolStripMenuItem.Text = "Totale"
        '
        'SaldoToolStripMenuItem
        '
        Me.SaldoToolStripMenuItem.Name = "SaldoToolStripMenuItem"
        Me.SaldoToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaldoToolStripMenuItem.Text = "Saldo"
        '
        'PagamentoToolStripMenuItem1
        '
        Me.PagamentoToolStripMenuItem1.Name = "PagamentoToolStripMenuItem1"
        Me.PagamentoToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.PagamentoToolStripMenuItem1.Text = "Pagamento"
        '
        'ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem
        '
        Me.ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem.Name = "ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem"
        Me.ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem.Text = "Scarica operazione generale su recipiente"
        '
        'ApriDocumentiAllegatiToolStripMenuItem
        '
        Me.ApriDocumentiAllegatiToolStripMenuItem.Name = "ApriDocumentiAllegatiToolStripMenuItem"
        Me.ApriDocumentiAllegatiToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ApriDocumentiAllegatiToolStripMenuItem.Text = "Apri documenti allegati"
        '
        'annullaDocumentoToolStripMenuItem
        '
        Me.annullaDocumentoToolStripMenuItem.Name = "annullaDocumentoToolStripMenuItem"
        Me.annullaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.annullaDocumentoToolStripMenuItem.Text = "Annulla documento"
        '
        'PagamentoToolStripMenuItem
        '
        Me.PagamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaldaToolStripMenuItem, Me.DaSaldareToolStripMenuItem})
        Me.PagamentoToolStripMenuItem.Name = "PagamentoToolStripMenuItem"
        Me.PagamentoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.PagamentoToolStripMenuItem.Text = "Pagamento"
        '
        'SaldaToolStripMenuItem
        '
        Me.SaldaToolStripMenuItem.Name = "SaldaToolStripMenuItem"
        Me.SaldaToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.SaldaToolStripMenuItem.Text = "Salda"
        '
        'DaSaldareToolStripMenuItem
        '
        Me.DaSaldareToolStripMenuItem.Name = "DaSaldareToolStripMenuItem"
        Me.DaSaldareToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.DaSaldareToolStripMenuItem.Text = "Da saldare"
        '
        'StampaModelloM04ToolStripMenuItem
        '
        Me.StampaModelloM04ToolStripMenuItem.Name = "StampaModelloM04ToolStripMenuItem"
        Me.StampaModelloM04ToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.StampaModelloM04ToolStripMenuItem.Text = "Stampa Modello M04"
        '
        'AutofattureRicevuteToolStripMenuItem
        '
        Me.AutofattureRicevuteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SegnaComeAutofatturaToolStripMenuItem, Me.SegnaComeRicevuteDiPagamentoToolStripMenuItem, Me.segnacomeemettefattura, Me.ToolStripSeparator5, Me.AnnullaComeAutofatturaToolStripMenuItem, Me.AnnullaComeRicevutaDiPagamentoToolStripMenuItem, Me.AnnullaComeEmetteFatturaToolStripMenuItem, Me.ToolStripSeparator6, Me.PrezzoIvatoToolStripMenuItem1, Me.PrezzoNettoToolStripMenuItem, Me.PrezzoToolStripMenuItem, Me.DataOperazioneToolStripMenuItem1, Me.NumeroToolStripMenuItem, Me.ToolStripSeparator15, Me.AnnataToolStripMenuItem1, Me.AnnullaTipoDocumentToolStripMenuItem})
        Me.AutofattureRicevuteToolStripMenuItem.Name = "AutofattureRicevuteToolStripMenuItem"
        Me.AutofattureRicevuteToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.AutofattureRicevuteToolStripMenuItem.Text = "Varia"
        '
        'SegnaComeAutofatturaToolStripMenuItem
        '
        Me.SegnaComeAutofatturaToolStripMenuItem.Name = "SegnaComeAutofatturaToolStripMenuItem"
        Me.SegnaComeAutofatturaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.SegnaComeAutofatturaToolStripMenuItem.Text = "Segna come autofattura"
        '
        'SegnaComeRicevuteDiPagamentoToolStripMenuItem
        '
        Me.SegnaComeRicevuteDiPagamentoToolStripMenuItem.Name = "SegnaComeRicevuteDiPagamentoToolStripMenuItem"
        Me.SegnaComeRicevuteDiPagamentoToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.SegnaComeRicevuteDiPagamentoToolStripMenuItem.Text = "Segna come ricevute di pagamento"
        '
        'segnacomeemettefattura
        '
        Me.segnacomeemettefattura.Name = "segnacomeemettefattura"
        Me.segnacomeemettefattura.Size = New System.Drawing.Size(300, 22)
        Me.segnacomeemettefattura.Text = "Segna come emette fattura"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(297, 6)
        '
        'AnnullaComeAutofatturaToolStripMenuItem
        '
        Me.AnnullaComeAutofatturaToolStripMenuItem.Name = "AnnullaComeAutofatturaToolStripMenuItem"
        Me.AnnullaComeAutofatturaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AnnullaComeAutofatturaToolStripMenuItem.Text = "Annulla come autofattura"
        '
        'AnnullaComeRicevutaDiPagamentoToolStripMenuItem
        '
        Me.AnnullaComeRicevutaDiPagamentoToolStripMenuItem.Name = "AnnullaComeRicevutaDiPagamentoToolStripMenuItem"
        Me.AnnullaComeRicevutaDiPagamentoToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AnnullaComeRicevutaDiPagamentoToolStripMenuItem.Text = "Annulla come ricevuta di pagamento"
        '
        'AnnullaComeEmetteFatturaToolStripMenuItem
        '
        Me.AnnullaComeEmetteFatturaToolStripMenuItem.Name = "AnnullaComeEmetteFatturaToolStripMenuItem"
        Me.AnnullaComeEmetteFatturaToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AnnullaComeEmetteFatturaToolStripMenuItem.Text = "Annulla come emette fattura"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(297, 6)
        '
        'PrezzoIvatoToolStripMenuItem1
        '
        Me.PrezzoIvatoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TuttiToolStripMenuItem2, Me.SoloDoveMancaToolStripMenuItem2})
        Me.PrezzoIvatoToolStripMenuItem1.Name = "PrezzoIvatoToolStripMenuItem1"
        Me.PrezzoIvatoToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.PrezzoIvatoToolStripMenuItem1.Text = "Prezzo Ivato"
        '
        'TuttiToolStripMenuItem2
        '
        Me.TuttiToolStripMenuItem2.Name = "TuttiToolStripMenuItem2"
        Me.TuttiToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.TuttiToolStripMenuItem2.Text = "Tutti"
        '
        'SoloDoveMancaToolStripMenuItem2
        '
        Me.SoloDoveMancaToolStripMenuItem2.Name = "SoloDoveMancaToolStripMenuItem2"
        Me.SoloDoveMancaToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.SoloDoveMancaToolStripMenuItem2.Text = "Solo dove manca"
        '
        'PrezzoNettoToolStripMenuItem
        '
        Me.PrezzoNettoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TuttiToolStripMenuItem3, Me.SoloDoveMancaToolStripMenuItem3})
        Me.PrezzoNettoToolStripMenuItem.Name = "PrezzoNettoToolStripMenuItem"
        Me.PrezzoNettoToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PrezzoNettoToolStripMenuItem.Text = "Prezzo Netto"
        '
        'TuttiToolStripMenuItem3
        '
        Me.TuttiToolStripMenuItem3.Name = "TuttiToolStripMenuItem3"
        Me.TuttiToolStripMenuItem3.Size = New System.Drawing.Size(165, 22)
        Me.TuttiToolStripMenuItem3.Text = "Tutti"
        '
        'SoloDoveMancaToolStripMenuItem3
        '
        Me.SoloDoveMancaToolStripMenuItem3.Name = "SoloDoveMancaToolStripMenuItem3"
        Me.SoloDoveMancaToolStripMenuItem3.Size = New System.Drawing.Size(165, 22)
        Me.SoloDoveMancaToolStripMenuItem3.Text = "Solo dove manca"
        '
        'PrezzoToolStripMenuItem
        '
        Me.PrezzoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsprezzotutti, Me.tlsprezzodovemanca})
        Me.PrezzoToolStripMenuItem.Name = "PrezzoToolStripMenuItem"
        Me.PrezzoToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PrezzoToolStripMenuItem.Text = "Prezzo (Iva impostata in configura azienda)"
        '
        'tlsprezzotutti
        '
        Me.tlsprezzotutti.Name = "tlsprezzotutti"
        Me.tlsprezzotutti.Size = New System.Drawing.Size(165, 22)
        Me.tlsprezzotutti.Text = "Tutti"
        '
        'tlsprezzodovemanca
        '
        Me.tlsprezzodovemanca.Name = "tlsprezzodovemanca"
        Me.tlsprezzodovemanca.Size = New System.Drawing.Size(165, 22)
        Me.tlsprezzodovemanca.Text = "Solo dove manca"
        '
        'DataOperazioneToolStripMenuItem1
        '
        Me.DataOperazioneToolStripMenuItem1.Name = "DataOperazioneToolStripMenuItem1"
        Me.DataOperazioneToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.DataOperazioneToolStripMenuItem1.Text = "Data operazione"
        Me.DataOperazioneToolStripMenuItem1.Visible = False
        '
        'NumeroToolStripMenuItem
        '
        Me.NumeroToolStripMenuItem.Name = "NumeroToolStripMenuItem"
        Me.NumeroToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.NumeroToolStripMenuItem.Text = "Stato e Numerazioni"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(297, 6)
        '
        'AnnataToolStripMenuItem1
        '
        Me.AnnataToolStripMenuItem1.Name = "AnnataToolStripMenuItem1"
        Me.AnnataToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.AnnataToolStripMenuItem1.Text = "Tipo di documento"
        '
        'AnnullaTipoDocumentToolStripMenuItem
        '
        Me.AnnullaTipoDocumentToolStripMenuItem.Name = "AnnullaTipoDocumentToolStripMenuItem"
        Me.AnnullaTipoDocumentToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AnnullaTipoDocumentToolStripMenuItem.Text = "Annulla tipo documento"
        '
        'StampaAutofattureRicevuteToolStripMenuItem
        '
        Me.StampaAutofattureRicevuteToolStripMenuItem.Name = "StampaAutofattureRicevuteToolStripMenuItem"
        Me.StampaAutofattureRicevuteToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.StampaAutofattureRicevuteToolStripMenuItem.Text = "Stampa Autofatture/Ricevute"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(301, 6)
        '
        'RimuoviStatoEsportazioneSianToolStripMenuItem
        '
        Me.RimuoviStatoEsportazioneSianToolStripMenuItem.Name = "RimuoviStatoEsportazioneSianToolStripMenuItem"
        Me.RimuoviStatoEsportazioneSianToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.RimuoviStatoEsportazioneSianToolStripMenuItem.Text = "Rimuovi stato esportazione sian"
        '
        'assegnacomesportatosian
        '
        Me.assegnacomesportatosian.Name = "assegnacomesportatosian"
        Me.assegnacomesportatosian.Size = New System.Drawing.Size(304, 22)
        Me.assegnacomesportatosian.Text = "Assegna come esportato sian"
        '
        'StampaEtichetteBarcodeToolStripMenuItem
        '
        Me.StampaEtichetteBarcodeToolStripMenuItem.Name = "StampaEtichetteBarcodeToolStripMenuItem"
        Me.StampaEtichetteBarcodeToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.StampaEtichetteBarcodeToolStripMenuItem.Text = "Stampa etichette barcode"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(301, 6)
        '
        'SelezioneLeRigheSelezionateToolStripMenuItem
        '
        Me.SelezioneLeRigheSelezionateToolStripMenuItem.Name = "SelezioneLeRigheSelezionateToolStripMenuItem"
        Me.SelezioneLeRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.SelezioneLeRigheSelezionateToolStripMenuItem.Text = "Selezione le righe selezionate"
        '
        'DeselezionaLeRigheSelezionateToolStripMenuItem
        '
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Name = "DeselezionaLeRigheSelezionateToolStripMenuItem"
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem.Text = "Deseleziona le righe selezionate"
        '
        'DeselezionaTuttoToolStripMenuItem
        '
        Me.DeselezionaTuttoToolStripMenuItem.Name = "DeselezionaTuttoToolStripMenuItem"
        Me.DeselezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.DeselezionaTuttoToolStripMenuItem.Text = "Deseleziona tutto"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(301, 6)
        '
        'StampaRigheSelezionateToolStripMenuItem
        '
        Me.StampaRigheSelezionateToolStripMenuItem.Name = "StampaRigheSelezionateToolStripMenuItem"
        Me.StampaRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.StampaRigheSelezionateToolStripMenuItem.Text = "Esporta pdf righe selezionate"
        '
        'EsportaExcleSelezionateToolStripMenuItem
        '
        Me.EsportaExcleSelezionateToolStripMenuItem.Name = "EsportaExcleSelezionateToolStripMenuItem"
        Me.EsportaExcleSelezionateToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.EsportaExcleSelezionateToolStripMenuItem.Text = "Esporta excel selezionate"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(301, 6)
        '
        'AnnoDesercizioToolStripMenuItem
        '
        Me.AnnoDesercizioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnoDiEsercizioToolStripMenuItem, Me.IndiciToolStripMenuItem})
        Me.AnnoDesercizioToolStripMenuItem.Name = "AnnoDesercizioToolStripMenuItem"
        Me.AnnoDesercizioToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.AnnoDesercizioToolStripMenuItem.Text = "Visualizzazione colonne"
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
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(301, 6)
        '
        'RimuoviMovimentiDalAlToolStripMenuItem
        '
        Me.RimuoviMovimentiDalAlToolStripMenuItem.Name = "RimuoviMovimentiDalAlToolStripMenuItem"
        Me.RimuoviMovimentiDalAlToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.RimuoviMovimentiDalAlToolStripMenuItem.Text = "Rimuovi movimenti Dal/Al"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(301, 6)
        Me.ToolStripSeparator13.Visible = False
        '
        'GeneraComposizioneOlioToolStripMenuItem
        '
        Me.GeneraComposizioneOlioToolStripMenuItem.Name = "GeneraComposizioneOlioToolStripMenuItem"
        Me.GeneraComposizioneOlioToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.GeneraComposizioneOlioToolStripMenuItem.Text = "Recipienti di provenienza"
        Me.GeneraComposizioneOlioToolStripMenuItem.Visible = False
        '
        'EsportaInXmlToolStripMenuItem
        '
        Me.EsportaInXmlToolStripMenuItem.Name = "EsportaInXmlToolStripMenuItem"
        Me.EsportaInXmlToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.EsportaInXmlToolStripMenuItem.Text = "Esporta in formato xml dati"
        '
        'ImportaDaXmlToolStripMenuItem
        '
        Me.ImportaDaXmlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComeCopiaToolStripMenuItem, Me.ComeNuovioToolStripMenuItem})
        Me.ImportaDaXmlToolStripMenuItem.Name = "ImportaDaXmlToolStripMenuItem"
        Me.ImportaDaXmlToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ImportaDaXmlToolStripMenuItem.Text = "Importa in formato xml dati"
        '
        'ComeCopiaToolStripMenuItem
        '
        Me.ComeCopiaToolStripMenuItem.Name = "ComeCopiaToolStripMenuItem"
        Me.ComeCopiaToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ComeCopiaToolStripMenuItem.Text = "Come copia"
        Me.ComeCopiaToolStripMenuItem.Visible = False
        '
        'ComeNuovioToolStripMenuItem
        '
        Me.ComeNuovioToolStripMenuItem.Name = "ComeNuovioToolStripMenuItem"
        Me.ComeNuovioToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ComeNuovioToolStripMenuItem.Text = "Come nuovo"
        Me.ComeNuovioToolStripMenuItem.Visible = False
        '
        'CaricaComposizioneDelLottoConfezionatoToolStripMenuItem
        '
        Me.CaricaComposizioneDelLottoConfezionatoToolStripMenuItem.Name = "CaricaComposizioneDelLottoConfezionatoToolStripMenuItem"
        Me.CaricaComposizioneDelLottoConfezionatoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.CaricaComposizioneDelLottoConfezionatoToolStripMenuItem.Text = "Rintraccibilità lotto confezionato"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(301, 6)
        '
        'AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem
        '
        Me.AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem.Name = "AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem"
        Me.AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem.Text = "Assegna riferimento pagamento produttore"
        '
        'SelezionaRigheSenzaPrezzoToolStripMenuItem
        '
        Me.SelezionaRigheSenzaPrezzoToolStripMenuItem.Name = "SelezionaRigheSenzaPrezzoToolStripMenuItem"
        Me.SelezionaRigheSenzaPrezzoToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.SelezionaRigheSenzaPrezzoToolStripMenuItem.Text = "Seleziona righe senza prezzo"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(301, 6)
        '
        'ScaricoProdottoPerProduttoreToolStripMenuItem
        '
        Me.ScaricoProdottoPerProduttoreToolStripMenuItem.Name = "ScaricoProdottoPerProduttoreToolStripMenuItem"
        Me.ScaricoProdottoPerProduttoreToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ScaricoProdottoPerProduttoreToolStripMenuItem.Text = "Scarico parziale del prodotto per produttore"
        '
        'ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem
        '
        Me.ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem.Name = "ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem"
        Me.ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem.Text = "Scarico totale del prodotto per produttore"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.tlssalva, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.tlautoft, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.tlsmolctz, Me.tlsmolituractz, Me.ToolStripSeparator7, Me.tlstipidocumenti, Me.ToolStripButton7})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(518, 55)
        Me.ToolStrip2.TabIndex = 26
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.chect
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 52)
        '
        'tlssalva
        '
        Me.tlssalva.Image = My.Resources.Resources.salva
        Me.tlssalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlssalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlssalva.Name = "tlssalva"
        Me.tlssalva.Size = New System.Drawing.Size(86, 52)
        Me.tlssalva.Text = "Salva"
        Me.tlssalva.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PdfToolStripMenuItem, Me.ExcelToolStripMenuItem})
        Me.ToolStripButton3.Image = My.Resources.Resources.print
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(111, 52)
        Me.ToolStripButton3.Text = "Stampa"
        '
        'PdfToolStripMenuItem
        '
        Me.PdfToolStripMenuItem.Name = "PdfToolStripMenuItem"
        Me.PdfToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.PdfToolStripMenuItem.Text = "Esporta in Pdf"
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ExcelToolStripMenuItem.Text = "Esporta in Excel"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.elimina
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton1.Text = "Elimina"
        '
        'tlautoft
        '
        Me.tlautoft.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutofattureToolStripMenuItem, Me.RicevutaDiPagamentoCumulativaToolStripMenuItem, Me.FatturaAcquistoCumulativaToolStripMenuItem, Me.FattureToolStripMenuItem, Me.DocumentiToolStripMenuItem, Me.NumerazioneOperazioniToolStripMenuItem})
        Me.tlautoft.Image = My.Resources.Resources.danea
        Me.tlautoft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlautoft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlautoft.Name = "tlautoft"
        Me.tlautoft.Size = New System.Drawing.Size(135, 52)
        Me.tlautoft.Text = "Genera Doc."
        '
        'AutofattureToolStripMenuItem
        '
        Me.AutofattureToolStripMenuItem.Name = "AutofattureToolStripMenuItem"
        Me.AutofattureToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.AutofattureToolStripMenuItem.Text = "Autofatture prezzo medio"
        '
        'RicevutaDiPagamentoCumulativaToolStripMenuItem
        '
        Me.RicevutaDiPagamentoCumulativaToolStripMenuItem.Name = "RicevutaDiPagamentoCumulativaToolStripMenuItem"
        Me.RicevutaDiPagamentoCumulativaToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.RicevutaDiPagamentoCumulativaToolStripMenuItem.Text = "Ricevuta di pagamento prezzo medio"
        '
        'FatturaAcquistoCumulativaToolStripMenuItem
        '
        Me.FatturaAcquistoCumulativaToolStripMenuItem.Name = "FatturaAcquistoCumulativaToolStripMenuItem"
        Me.FatturaAcquistoCumulativaToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.FatturaAcquistoCumulativaToolStripMenuItem.Text = "Fattura acquisto prezzo medio"
        '
        'FattureToolStripMenuItem
        '
        Me.FattureToolStripMenuItem.Name = "FattureToolStripMenuItem"
        Me.FattureToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.FattureToolStripMenuItem.Text = "Fattura"
        Me.FattureToolStripMenuItem.Visible = False
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.DocumentiToolStripMenuItem.Text = "Documenti"
        '
        'NumerazioneOperazioniToolStripMenuItem
        '
        Me.NumerazioneOperazioniToolStripMenuItem.Name = "NumerazioneOperazioniToolStripMenuItem"
        Me.NumerazioneOperazioniToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.NumerazioneOperazioniToolStripMenuItem.Text = "Numerazione operazioni anno"
        Me.NumerazioneOperazioniToolStripMenuItem.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InviaToolStripMenuItem, Me.CercaToolStripMenuItem})
        Me.ToolStripButton4.Image = My.Resources.Resources.sian1
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(93, 52)
        Me.ToolStripButton4.Text = "Sian"
        '
        'InviaToolStripMenuItem
        '
        Me.InviaToolStripMenuItem.Name = "InviaToolStripMenuItem"
        Me.InviaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.InviaToolStripMenuItem.Text = "Invia"
        '
        'CercaToolStripMenuItem
        '
        Me.CercaToolStripMenuItem.Name = "CercaToolStripMenuItem"
        Me.CercaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CercaToolStripMenuItem.Text = "Cerca"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.magazzino1
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(155, 52)
        Me.ToolStripButton5.Text = "Traccia Recipiente"
        Me.ToolStripButton5.Visible = False
        '
        'tlsmolctz
        '
        Me.tlsmolctz.Image = My.Resources.Resources.contatti
        Me.tlsmolctz.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsmolctz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsmolctz.Name = "tlsmolctz"
        Me.tlsmolctz.Size = New System.Drawing.Size(116, 52)
        Me.tlsmolctz.Text = "Anagrafica"
        '
        'tlsmolituractz
        '
        Me.tlsmolituractz.Image = My.Resources.Resources.anagrafica1
        Me.tlsmolituractz.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsmolituractz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsmolituractz.Name = "tlsmolituractz"
        Me.tlsmolituractz.Size = New System.Drawing.Size(145, 52)
        Me.tlsmolituractz.Text = "Molitura C/Terzi"
        Me.tlsmolituractz.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 55)
        '
        'tlstipidocumenti
        '
        Me.tlstipidocumenti.Image = My.Resources.Resources.dc
        Me.tlstipidocumenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlstipidocumenti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstipidocumenti.Name = "tlstipidocumenti"
        Me.tlstipidocumenti.Size = New System.Drawing.Size(140, 52)
        Me.tlstipidocumenti.Text = "Tipi documenti"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Resources.riporto
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton7.ToolTipText = "Totale righe selezionate"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.chkcumulativa)
        Me.Panel4.Controls.Add(Me.txtdatadoc)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.TextBox1)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.ComboBox2)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 55)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(518, 62)
        Me.Panel4.TabIndex = 27
        Me.Panel4.Visible = False
        '
        'chkcumulativa
        '
        Me.chkcumulativa.AutoSize = True
        Me.chkcumulativa.Location = New System.Drawing.Point(337, 24)
        Me.chkcumulativa.Name = "chkcumulativa"
        Me.chkcumulativa.Size = New System.Drawing.Size(65, 17)
        Me.chkcumulativa.TabIndex = 77
        Me.chkcumulativa.Text = "Massiva"
        Me.chkcumulativa.UseVisualStyleBackColor = True
        '
        'txtdatadoc
        '
        Me.txtdatadoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdatadoc.Location = New System.Drawing.Point(186, 29)
        Me.txtdatadoc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdatadoc.Name = "txtdatadoc"
        Me.txtdatadoc.Size = New System.Drawing.Size(84, 20)
        Me.txtdatadoc.TabIndex = 76
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(184, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 75
        Me.Label29.Text = "Data Doc."
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(337, 43)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox1.TabIndex = 74
        Me.CheckBox1.Text = "Usa prezzo medio"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button8.Location = New System.Drawing.Point(301, 24)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(30, 29)
        Me.Button8.TabIndex = 73
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 72
        Me.TextBox1.Visible = False
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.check1
        Me.Button7.Location = New System.Drawing.Point(272, 24)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(30, 29)
        Me.Button7.TabIndex = 71
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(8, 28)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(173, 21)
        Me.ComboBox2.TabIndex = 70
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 69
        Me.Label18.Text = "Tipo"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabControl1.Location = New System.Drawing.Point(518, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(396, 688)
        Me.TabControl1.TabIndex = 28
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chksolosenzafondi)
        Me.TabPage1.Controls.Add(Me.chkabilitacolorestato)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.txtlottorec)
        Me.TabPage1.Controls.Add(Me.txtsottoimb)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.txtfondo)
        Me.TabPage1.Controls.Add(Me.btncercafondo)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.btnannullafondo)
        Me.TabPage1.Controls.Add(Me.txtprodottofop)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.chkvisprodlotti)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.txtnomcl)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.txtlotto)
        Me.TabPage1.Controls.Add(Me.cmbcausali)
        Me.TabPage1.Controls.Add(Me.txtannata)
        Me.TabPage1.Controls.Add(Me.chkpag)
        Me.TabPage1.Controls.Add(Me.txtimb)
        Me.TabPage1.Controls.Add(Me.chkattpag)
        Me.TabPage1.Controls.Add(Me.cmbprodotti)
        Me.TabPage1.Controls.Add(Me.chkft)
        Me.TabPage1.Controls.Add(Me.chksoloscarico)
        Me.TabPage1.Controls.Add(Me.chkattft)
        Me.TabPage1.Controls.Add(Me.chksolocarico)
        Me.TabPage1.Controls.Add(Me.cmbsoggetti)
        Me.TabPage1.Controls.Add(Me.cmblotticonf)
        Me.TabPage1.Controls.Add(Me.txtposizione)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.cmbtipodoc)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.chkprod)
        Me.TabPage1.Controls.Add(Me.chkattriccamp)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.txtdal)
        Me.TabPage1.Controls.Add(Me.txtal)
        Me.TabPage1.Controls.Add(Me.chkimballi)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmblistamagazzini)
        Me.TabPage1.Controls.Add(Me.chktrac)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.btnazzeraimb)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmbrec)
        Me.TabPage1.Controls.Add(Me.btncercaimb)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.btncerca_lotticonf)
        Me.TabPage1.Controls.Add(Me.btnannullannata)
        Me.TabPage1.Controls.Add(Me.btncercasoggetto)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.btncercaprodotto)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cmbregistro)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.btncercacausali)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(388, 662)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chksolosenzafondi
        '
        Me.chksolosenzafondi.AutoSize = True
        Me.chksolosenzafondi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolosenzafondi.Location = New System.Drawing.Point(250, 501)
        Me.chksolosenzafondi.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolosenzafondi.Name = "chksolosenzafondi"
        Me.chksolosenzafondi.Size = New System.Drawing.Size(115, 17)
        Me.chksolosenzafondi.TabIndex = 263
        Me.chksolosenzafondi.Text = "Carichi senza fondi"
        Me.chksolosenzafondi.UseVisualStyleBackColor = True
        '
        'chkabilitacolorestato
        '
        Me.chkabilitacolorestato.AutoSize = True
        Me.chkabilitacolorestato.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkabilitacolorestato.Location = New System.Drawing.Point(259, 545)
        Me.chkabilitacolorestato.Margin = New System.Windows.Forms.Padding(2)
        Me.chkabilitacolorestato.Name = "chkabilitacolorestato"
        Me.chkabilitacolorestato.Size = New System.Drawing.Size(112, 17)
        Me.chkabilitacolorestato.TabIndex = 237
        Me.chkabilitacolorestato.Text = "Abilita colore stato"
        Me.chkabilitacolorestato.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(273, 115)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 13)
        Me.Label42.TabIndex = 236
        Me.Label42.Text = "Lotto Rec."
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlottorec
        '
        Me.txtlottorec.Location = New System.Drawing.Point(276, 131)
        Me.txtlottorec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtlottorec.Name = "txtlottorec"
        Me.txtlottorec.Size = New System.Drawing.Size(83, 20)
        Me.txtlottorec.TabIndex = 235
        '
        'txtsottoimb
        '
        Me.txtsottoimb.Location = New System.Drawing.Point(205, 408)
        Me.txtsottoimb.Name = "txtsottoimb"
        Me.txtsottoimb.ReadOnly = True
        Me.txtsottoimb.Size = New System.Drawing.Size(110, 20)
        Me.txtsottoimb.TabIndex = 234
        '
        'Button13
        '
        Me.Button13.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button13.Location = New System.Drawing.Point(348, 405)
        Me.Button13.Margin = New System.Windows.Forms.Padding(2)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(28, 25)
        Me.Button13.TabIndex = 233
        Me.Button13.TabStop = False
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(206, 392)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 13)
        Me.Label37.TabIndex = 232
        Me.Label37.Text = "Sottoimballi"
        '
        'Button14
        '
        Me.Button14.Image = My.Resources.Resources._16bin
        Me.Button14.Location = New System.Drawing.Point(319, 405)
        Me.Button14.Margin = New System.Windows.Forms.Padding(2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(28, 25)
        Me.Button14.TabIndex = 231
        Me.Button14.UseVisualStyleBackColor = True
        '
        'txtfondo
        '
        Me.txtfondo.Location = New System.Drawing.Point(17, 254)
        Me.txtfondo.Name = "txtfondo"
        Me.txtfondo.ReadOnly = True
        Me.txtfondo.Size = New System.Drawing.Size(272, 20)
        Me.txtfondo.TabIndex = 230
        '
        'btncercafondo
        '
        Me.btncercafondo.Image = My.Resources.Resources._16bin
        Me.btncercafondo.Location = New System.Drawing.Point(294, 249)
        Me.btncercafondo.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercafondo.Name = "btncercafondo"
        Me.btncercafondo.Size = New System.Drawing.Size(28, 25)
        Me.btncercafondo.TabIndex = 227
        Me.btncercafondo.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(13, 238)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 13)
        Me.Label36.TabIndex = 228
        Me.Label36.Text = "Fondo"
        '
        'btnannullafondo
        '
        Me.btnannullafondo.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullafondo.Location = New System.Drawing.Point(323, 249)
        Me.btnannullafondo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullafondo.Name = "btnannullafondo"
        Me.btnannullafondo.Size = New System.Drawing.Size(28, 25)
        Me.btnannullafondo.TabIndex = 229
        Me.btnannullafondo.TabStop = False
        Me.btnannullafondo.UseVisualStyleBackColor = True
        '
        'txtprodottofop
        '
        Me.txtprodottofop.Location = New System.Drawing.Point(13, 352)
        Me.txtprodottofop.Multiline = True
        Me.txtprodottofop.Name = "txtprodottofop"
        Me.txtprodottofop.ReadOnly = True
        Me.txtprodottofop.Size = New System.Drawing.Size(167, 35)
        Me.txtprodottofop.TabIndex = 226
        '
        'Button11
        '
        Me.Button11.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button11.Location = New System.Drawing.Point(214, 348)
        Me.Button11.Margin = New System.Windows.Forms.Padding(2)

    End Sub

End Class
