Imports ixtelio
Imports System.IO

''' <summary>
''' The form holds both views: TableLayoutPanel7 is the grid of articles and TableLayoutPanel11
''' the detail editor, and only one is visible at a time. All database access goes through mng,
''' as in the other list-and-detail forms.
''' </summary>
Partial Public Class view_articoli
    Inherits System.Windows.Forms.Form

#Region "PROCEDURE_INTERNE"

    ''' <summary>
    ''' Reads the company settings (decimals) and the purchase price-list types used in the
    ''' articles, offered in cmblistacq.
    ''' </summary>
    Private Sub setta_parametri_di_avvio()
        ' The connection is opened here only to read the startup data and is closed again before
        ' Load continues, so each later routine opens its own. If it cannot be opened, the form is
        ' disposed while its Load handler is still running.
        Try
            If mng.apri_connessione = True Then
                ' The result of the lookup replaces info_azienda. When it is Nothing, a fresh
                ' model_azienda takes its place, so later reads of info_azienda.decimali in
                ' imposta_decimali_colonno_prezzo, setta_oggetto and genera_prezzi_vendita do not
                ' fail on Nothing.
                info_azienda = New model_azienda
                info_azienda.id_azienda = 1
                info_azienda = mng.dettagli_record_tabella_azienda(info_azienda)
                If IsNothing(info_azienda) Then info_azienda = New model_azienda

                ' The list is cleared before it is filled, so running this again does not add the
                ' same codes twice. Only non-empty tipo_listino values are added. The user can
                ' still type a code that is not in the list, because setta_oggetto reads
                ' cmblistacq.Text.
                cmblistacq.Items.Clear()
                Dim tipi As List(Of model_articoli) = mng.elenco_record_tabella_articoli_raggruppa_codici_listino_acquisto()
                If Not IsNothing(tipi) Then
                    For i As Integer = 0 To tipi.Count - 1
                        If tipi(i).tipo_listino <> "" Then cmblistacq.Items.Add(tipi(i).tipo_listino)
                    Next
                End If
                mng.chiudi_connessione()
            Else
                msg_Errore_connesione_database()
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both panels fill the form on top of each other; visibility decides which one shows.
    ''' </summary>
    Private Sub imposta_form()
        Try
            ' Both panels are docked to Fill, so they overlap completely. Only the Visible
            ' switches in the visualizza_ and nascondi_ routines decide which one is seen.
            TableLayoutPanel7.Dock = DockStyle.Fill
            TableLayoutPanel11.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Searches the articles. The text in txtcerca is matched against code, description or
    ''' barcode as chosen with the radio buttons; a filter set by carica_filtri in info is applied
    ''' too. Column 9 carries the description with the cultivar, which the picking forms read.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is emptied before the connection is tried, so a failed search leaves an
            ' empty list and not stale rows.
            Custom_grid1.Rows.Clear()

            If mng.apri_connessione = True Then
                ' When info exists, cerca is that same object and not a copy. The filter keys
                ' copied in by carica_filtri therefore reach elenco_record_tabella_articoli, and
                ' the code, description and barcode set below are written into info as well.
                Dim cerca As model_articoli = info
                If IsNothing(cerca) Then cerca = New model_articoli
                ' All three text fields are blanked first, and only the one whose radio button is
                ' checked gets the search text. For example, with rbdescrizione and rbinizia
                ' checked and "ABC" typed, the search gets descrizione "ABC", empty codice and
                ' barcode, and vocicheiniziano True.
                cerca.codice = ""
                cerca.descrizione = ""
                cerca.barcode = ""
                If rbcodice.Checked Then cerca.codice = txtcerca.Text
                If rbdescrizione.Checked Then cerca.descrizione = txtcerca.Text
                If rbbarcode.Checked Then cerca.barcode = txtcerca.Text
                cerca.vocicheiniziano = rbinizia.Checked
                cerca.vocichecontengono = rbcontengono.Checked
                cerca.vocichefiniscono = rbfiniscono.Checked

                Dim lista As List(Of model_articoli) = mng.elenco_record_tabella_articoli(cerca)
                ' The connection is closed as soon as the list is read. The grid filling below
                ' only touches files on disk and never the database.
                mng.chiudi_connessione()

                If Not IsNothing(lista) Then
                    For i As Integer = 0 To lista.Count - 1
                        Dim immagine As Image = Nothing
                        ' Each row reads its own picture from disk. An empty path or a file that
                        ' no longer exists gives a row with no image and does not stop the search.
                        If lista(i).path_articolo <> "" AndAlso File.Exists(lista(i).path_articolo) Then
                            immagine = caricaImmagine(lista(i).path_articolo)
                        End If
                        Dim con_cultivar As String = lista(i).descrizione
                        ' With descrizione "Oil A" and descrizione_cultivar "Type B", column 9
                        ' gets "Oil A - Type B". With an empty cultivar it gets just "Oil A". The
                        ' same rule is repeated in aggiorna_griglia and inserisci_griglia.
                        If lista(i).descrizione_cultivar <> "" Then con_cultivar = con_cultivar & " - " & lista(i).descrizione_cultivar
                        Custom_grid1.Rows.Add(lista(i).id_prodotto, lista(i).codice, lista(i).descrizione, lista(i).descrizione_cultivar,
                                              lista(i).descrizione_um, lista(i).cod_iva, immagine, lista(i).colore, lista(i).scalarino, con_cultivar)
                    Next
                    lista = Nothing
                End If
            Else
                msg_Errore_connesione_database()
                ' Close is posted with BeginInvoke, so it runs only after the current handler has
                ' returned. When carica is called from view_articoli_Load, the form therefore
                ' closes after Load has finished and not in the middle of it.
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            ' Focus goes to the result grid, so Enter or a double click can pick a row at once
            ' when the form was opened for picking.
            Custom_grid1.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Opens an empty detail editor; saving then inserts.
    ''' </summary>
    Private Sub aggiungi()
        Try
            ' info is dropped first, so no keys left over from an article opened with dettagli
            ' carry into the new one. The first lookup made afterwards creates a fresh model
            ' through crea_oggetto_info.
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            ' azzera_campi also rebuilds the sale-price grid with zero prices for every price
            ' list, so the new article starts with a row for each list.
            azzera_campi()
            TabControl1.SelectedIndex = 0
            txtcodice.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The new id comes from counter 9 (articoli), confirmed inside the transaction before the
    ''' insert; the transaction is confirmed only when the insert succeeds.
    ''' </summary>
    Private Sub inserisci()
        Try
            ' info is kept when it already exists, because the lookup routines may have stored
            ' foreign keys in it, such as fkregistro, fk_idiva and iva. Only when nothing was
            ' picked is a new model created here.
            If IsNothing(info) Then
                info = New model_articoli
            End If

            ' setta_oggetto returns False when the code or description is missing. In that case
            ' nothing is opened or written, and the editor stays as it is.
            If setta_oggetto() Then
                If mng.apri_connessione() = True Then
                    mng.inizia_transazione()
                    ' The id is read and confirmed while the transaction is open, and the article
                    ' insert follows inside the same transaction.
                    info.id_prodotto = mng.recupera_ultimo_contatore_record(9)
                    If mng.conferma_ultimo_contatore_record(9, info.id_prodotto) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Return
                    Else
                        If mng.inserimento_record_tabella_articoli(info) = True Then
                            ProceduraOk()
                            ' The order matters here. inserisci_griglia reads info and
                            ' PictureBox1.Image, so it must run before azzera_campi clears the
                            ' editor and distruggi_oggetto_info drops info.
                            inserisci_griglia()
                            ' After a successful insert the editor stays open and empty, so
                            ' another article can be entered at once. Because info is then
                            ' dropped, carica_barcode_taglie_colori will ask for a save until the
                            ' article is opened again with dettagli.
                            azzera_campi()
                            distruggi_oggetto_info()
                            mng.conferma_transazione()
                            mng.chiudi_connessione()
                        Else
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            ProceduraKO()
                            Me.Dispose()
                            Return
                        End If
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the article loaded by dettagli.
    ''' </summary>
    Private Sub aggiorna()
        Try
            ' This relies on info being the model loaded by dettagli, with its id_prodotto.
            ' setta_oggetto writes into it and does not create it.
            If setta_oggetto() Then
                If mng.apri_connessione() = True Then
                    If mng.aggiornamento_record_tabella_articoli(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' aggiorna_griglia runs before info is dropped, since it copies the saved
                        ' values from info into the grid row.
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                        Return
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' The row to refresh is the grid's current row. It is still the row dettagli opened,
            ' because the grid is hidden while the editor is shown. Column 0 keeps its id, since
            ' an update does not change it.
            Dim r As Integer = Custom_grid1.CurrentCell.RowIndex
            Dim con_cultivar As String = info.descrizione
            If info.descrizione_cultivar <> "" Then con_cultivar = con_cultivar & " - " & info.descrizione_cultivar
            Custom_grid1.Item(1, r).Value = info.codice
            Custom_grid1.Item(2, r).Value = info.descrizione
            Custom_grid1.Item(3, r).Value = info.descrizione_cultivar
            Custom_grid1.Item(4, r).Value = info.descrizione_um
            Custom_grid1.Item(5, r).Value = info.cod_iva
            ' The grid cell gets the same Image object that PictureBox1 shows. azzera_campi later
            ' only sets the PictureBox property to Nothing and does not dispose the picture, so
            ' the row keeps it.
            Custom_grid1.Item(6, r).Value = PictureBox1.Image
            Custom_grid1.Item(7, r).Value = info.colore
            Custom_grid1.Item(8, r).Value = info.scalarino
            Custom_grid1.Item(9, r).Value = con_cultivar
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            Dim con_cultivar As String = info.descrizione
            If info.descrizione_cultivar <> "" Then con_cultivar = con_cultivar & " - " & info.descrizione_cultivar
            ' The id placed in column 0 is the one taken from the counter in inserisci. This lets
            ' dettagli and elimina open or delete the new row at once, with no reload.
            Custom_grid1.Rows.Add(info.id_prodotto, info.codice, info.descrizione, info.descrizione_cultivar, info.descrizione_um,
                                  info.cod_iva, PictureBox1.Image, info.colore, info.scalarino, con_cultivar)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the article of the current row (id in hidden column 0) into the detail editor.
    ''' </summary>
    Private Sub dettagli()
        Try
            If Custom_grid1.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New model_articoli
                    ' CInt on the hidden column 0 value requires a numeric id in that cell. Rows
                    ' added by carica and inserisci_griglia both put id_prodotto there.
                    info.id_prodotto = CInt(Custom_grid1.Item(0, Custom_grid1.CurrentCell.RowIndex).Value)
                    ' info is replaced by whatever the manager returns. A Nothing result means the
                    ' article could not be read, and the form is then disposed without a message.
                    info = mng.dettagli_record_tabella_articoli(info)
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        ' setta_campi runs while the connection from this routine is still open.
                        ' carica_listini, which it calls, opens and closes its own connection
                        ' inside it.
                        setta_campi()
                        mng.chiudi_connessione()
                        TabControl1.SelectedIndex = 0
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Me.Dispose()
                        Return
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the article of the current row after confirmation.
    ''' </summary>
    Private Sub elimina()
        Try
            If Custom_grid1.RowCount > 0 Then
                Dim risultato As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Only an explicit No cancels the delete. With YesNo buttons, closing the box with
                ' Esc or the close button is not available, so a choice is always made.
                If risultato = DialogResult.No Then
                    Exit Sub
                End If
                info = New model_articoli
                info.id_prodotto = CInt(Custom_grid1.Item(0, Custom_grid1.CurrentCell.RowIndex).Value)
                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_articoli(info) = True Then
                        ProceduraOk()
                        ' The row is removed from the grid only after the database delete
                        ' succeeds. A failed delete shows ProceduraKO and leaves both the row and
                        ' the form in place.
                        Custom_grid1.Rows.Remove(Custom_grid1.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the detail editor; the sale-price grid gets one row per price list.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtcodice.Text = ""
            txtdescrzizione.Text = ""
            txtbarcode.Text = ""
            txtcodlotto.Text = ""
            txtannotazioni.Text = ""
            txtdscmr.Text = ""
            txtnom.Text = ""
            chksian.Checked = False
            txtregistro.Text = ""
            txtcategoria.Text = ""
            txtorigine.Text = ""
            ' The specific-origin rows are cleared together with txtorigine, since they belong to
            ' the origin.
            dtgriorspsian.Rows.Clear()
            txttipologia.Text = ""
            txtum.Text = ""
            txtaliquota.Text = ""
            txtfornitore.Text = ""
            chkblocca.Checked = False
            txtpzacq.Text = ""
            txtscortamin.Text = ""
            txtriord.Text = ""
            txtpzvendnet.Text = ""
            cmblistacq.Text = ""
            txtpathimmagine.Text = ""
            PictureBox1.Image = Nothing
            ' All four f radio buttons are unchecked one by one. Setting Checked to False on a
            ' radio button does not check another one, so none of them is selected afterwards.
            rbf2.Checked = False
            rbf3.Checked = False
            rbf4.Checked = False
            rbf5.Checked = False
            chkprimasprem.Checked = False
            chkef.Checked = False
            chkinconv.Checked = False
            chkbio.Checked = False
            chkct.Checked = False
            txtscalarino.Text = ""
            Custom_grid2.Rows.Clear()
            ' Passing Nothing makes carica_listini add every price list with price 0 and
            ' VAT-inclusive False.
            carica_listini(Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtcodice.Text = info.codice
            txtdescrzizione.Text = info.descrizione
            txtbarcode.Text = info.barcode
            txtcodlotto.Text = info.codice_lotto
            txtannotazioni.Text = info.annotazione
            txtdscmr.Text = info.descrizione_cmr
            txtnom.Text = info.nomeclatura
            chksian.Checked = info.sian
            txtregistro.Text = info.descrizione_registro
            txtcategoria.Text = info.descrizione_categoria_sian
            txtorigine.Text = info.descrizione_origine_sian
            ' Specific origins are stored as "id-description" pairs joined by ";".
            dtgriorspsian.Rows.Clear()
            If info.descrizione_origine_specifica_sian <> "" Then
                ' Each ";" entry is split at its first "-" only. "12-North;15-South-East" gives
                ' the rows ("12", "North") and ("15", "South-East"). An entry with no "-" is
                ' skipped. setta_oggetto builds the string back in the same form.
                For Each voce As String In info.descrizione_origine_specifica_sian.Split(";"c)
                    Dim parti() As String = voce.Split(New Char() {"-"c}, 2)
                    If parti.Length = 2 Then dtgriorspsian.Rows.Add(parti(0), parti(1))
                Next
            End If
            txttipologia.Text = info.descrizione_cultivar
            txtum.Text = info.descrizione_um
            txtaliquota.Text = info.cod_iva
            ' With cod_iva "22" and descrizione_iva "Standard", the box shows "22 - Standard".
            ' This matches the text set by carica_aliquotaiva. When there is no description, only
            ' the code is shown.
            If info.descrizione_iva <> "" Then txtaliquota.Text = info.cod_iva & " - " & info.descrizione_iva
            txtfornitore.Text = info.denominazione_anagrafica
            chkblocca.Checked = info.blocca_prezzo
            txtpzacq.Text = info.prezzo_acquistonetto
            txtscortamin.Text = info.scorta_minima
            txtriord.Text = info.riordino
            txtpzvendnet.Text = info.prezzo_vendita_netto
            cmblistacq.Text = info.tipo_listino
            txtpathimmagine.Text = info.path_articolo
            ' The path is shown even when the file is missing, but the picture is then cleared.
            ' carica_immagine, in turn, refuses a new picture only while one is displayed.
            If info.path_articolo <> "" AndAlso File.Exists(info.path_articolo) Then
                PictureBox1.Image = caricaImmagine(info.path_articolo)
            Else
                PictureBox1.Image = Nothing
            End If
            rbf2.Checked = info.f2
            rbf3.Checked = info.f3
            rbf4.Checked = info.f4
            rbf5.Checked = info.f5
            chkprimasprem.Checked = info.prima_spremitura
            chkef.Checked = info.estratto_a_freddo
            chkinconv.Checked = info.in_conversione
            chkbio.Checked = info.biologico
            chkct.Checked = info.conto_terzi
            txtscalarino.Text = info.scalarino
            ' Colours are stored joined by "@", one per row of Custom_grid2.
            Custom_grid2.Rows.Clear()
            If info.colore <> "" Then
                ' A stored value of "red@blue" gives two rows. Empty pieces, as in "red@@blue",
                ' are skipped, so they are not turned into blank colour rows.
                For Each colore_voce As String In info.colore.Split("@"c)
                    If colore_voce <> "" Then Custom_grid2.Rows.Add(colore_voce)
                Next
            End If
            carica_listini(info)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the editor into info. A code and a description are required; numbers that are not
    ''' numeric are stored as 0.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim result As Boolean = False
        Try
            ' Validate on the form validates the control that has focus. An edit still open in one
            ' of the grids is therefore committed before its value is read below.
            Me.Validate()
            ' The two required fields are checked before info is touched. When a check fails,
            ' False is returned and info is left as it was.
            If txtcodice.Text = "" Then
                MsgBox("Specificare il codice", MsgBoxStyle.Exclamation, "DrateZo")
                txtcodice.Focus()
                Return False
            End If
            If txtdescrzizione.Text = "" Then
                MsgBox("Specificare la descrizione", MsgBoxStyle.Exclamation, "DrateZo")
                txtdescrzizione.Focus()
                Return False
            End If
            info.codice = txtcodice.Text
            info.descrizione = txtdescrzizione.Text
            info.barcode = txtbarcode.Text
            info.codice_lotto = txtcodlotto.Text
            info.annotazione = txtannotazioni.Text
            info.descrizione_cmr = txtdscmr.Text
            info.nomeclatura = txtnom.Text
            info.sian = chksian.Checked
            info.descrizione_registro = txtregistro.Text
            info.descrizione_categoria_sian = txtcategoria.Text
            info.descrizione_origine_sian = txtorigine.Text
            info.descrizione_origine_specifica_sian = ""
            For i As Integer = 0 To dtgriorspsian.Rows.Count - 1
                If i > 0 Then info.descrizione_origine_specifica_sian &= ";"
                ' The rows are joined as id-description with ";" between them. The rows (12,
                ' North) and (15, South) become "12-North;15-South", which is the form that
                ' setta_campi splits.
                info.descrizione_origine_specifica_sian &= dtgriorspsian(0, i).Value & "-" & dtgriorspsian(1, i).Value
            Next
            info.descrizione_cultivar = txttipologia.Text
            info.descrizione_um = txtum.Text
            info.denominazione_anagrafica = txtfornitore.Text
            info.blocca_prezzo = chkblocca.Checked
            ' The numeric boxes get commas from their KeyPress handlers. IsNumeric and CDbl parse
            ' with the current culture, so under a comma-decimal culture "12,5" becomes 12.5. Text
            ' that is not numeric, including an empty box, is stored as 0.
            If IsNumeric(txtpzacq.Text) Then info.prezzo_acquistonetto = CDbl(txtpzacq.Text) Else info.prezzo_acquistonetto = 0
            ' The VAT-inclusive purchase price uses info.iva. carica_aliquotaiva sets it when a
            ' rate is picked, and azzera_campo_aliquota sets it to 0.
            info.prezzo_acquistoivato = crea_prezzo_ivato(info.prezzo_acquistonetto, info.iva, info_azienda.decimali)
            If IsNumeric(txtscortamin.Text) Then info.scorta_minima = CDbl(txtscortamin.Text) Else info.scorta_minima = 0
            ' CInt rounds the reorder quantity to a whole number, half to even: "12,7" becomes 13
            ' and "12,5" becomes 12.
            If IsNumeric(txtriord.Text) Then info.riordino = CInt(txtriord.Text) Else info.riordino = 0
            If IsNumeric(txtpzvendnet.Text) Then info.prezzo_vendita_netto = CDbl(txtpzvendnet.Text) Else info.prezzo_vendita_netto = 0
            info.tipo_listino = cmblistacq.Text
            info.path_articolo = txtpathimmagine.Text
            info.f2 = rbf2.Checked
            info.f3 = rbf3.Checked
            info.f4 = rbf4.Checked
            info.f5 = rbf5.Checked
            info.prima_spremitura = chkprimasprem.Checked
            info.estratto_a_freddo = chkef.Checked
            info.in_conversione = chkinconv.Checked
            info.biologico = chkbio.Checked
            info.conto_terzi = chkct.Checked
            info.scalarino = txtscalarino.Text
            info.colore = ""
            For i As Integer = 0 To Custom_grid2.Rows.Count - 1
                ' Value & "" turns a Nothing cell into "". With IsNewRow, this keeps the grid's
                ' blank new-entry row and empty cells out of the "@" list.
                If Not Custom_grid2.Rows(i).IsNewRow AndAlso Custom_grid2(0, i).Value & "" <> "" Then
                    If info.colore <> "" Then info.colore &= "@"
                    info.colore &= Custom_grid2(0, i).Value
                End If
            Next
            ' Sale prices: row n of dtgrid is price list n (prezzoN, ivato_N).
            For i As Integer = 0 To dtgrid.Rows.Count - 1
                Dim n As Integer = CInt(dtgrid(0, i).Value)
                If n >= 1 And n <= 9 Then
                    Dim prezzo As Double = 0
                    If IsNumeric(dtgrid(3, i).Value) Then prezzo = CDbl(dtgrid(3, i).Value)
                    ' The property name is built from the list id. Row id 3 writes prezzo3 and
                    ' ivato_3 by late binding. Ids outside 1 to 9 are skipped, so their prices are
                    ' not saved.
                    CallByName(info, "prezzo" & n, CallType.Let, prezzo)
                    CallByName(info, "ivato_" & n, CallType.Let, dtgrid(4, i).Value = True)
                End If
            Next
            result = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' One row per sale price list (id, description, mark-up), with the article's price and
    ''' VAT-inclusive flag for that list when an article is given.
    ''' </summary>
    Private Sub carica_listini(ByVal articolo As model_articoli)
        ' carica_listini has no Try of its own. An error here reaches the Catch of azzera_campi or
        ' setta_campi, which called it. A failed connection simply leaves the grid empty.
        dtgrid.Rows.Clear()
        If mng.apri_connessione = True Then
            Dim listini As List(Of model_listino_vendite) = mng.elenco_record_tabella_listino_vendite()
            mng.chiudi_connessione()
            If Not IsNothing(listini) Then
                For i As Integer = 0 To listini.Count - 1
                    Dim n As Integer = listini(i).id_listino
                    Dim prezzo As Double = 0
                    Dim ivato As Boolean = False
                    ' Lists with an id outside 1 to 9 still get a row, with price 0 and not
                    ' VAT-inclusive, because the model has no prezzoN for them. The Get on prezzoN
                    ' and ivato_N mirrors the Let in setta_oggetto.
                    If Not IsNothing(articolo) And n >= 1 And n <= 9 Then
                        prezzo = CallByName(articolo, "prezzo" & n, CallType.Get)
                        ivato = CallByName(articolo, "ivato_" & n, CallType.Get)
                    End If
                    ' The column order, with id, description, mark-up, price and VAT-inclusive, is
                    ' what setta_oggetto and genera_prezzi_vendita read by index: 0 for the id, 2
                    ' for the mark-up, 3 for the price and 4 for the VAT flag.
                    dtgrid.Rows.Add(n, listini(i).descrizione_listino, listini(i).ricarico, prezzo, ivato)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each sale price is the purchase price plus the list's mark-up, rounded to the company's
    ''' decimals; a row already marked VAT-inclusive gets the VAT added.
    ''' </summary>
    Private Sub genera_prezzi_vendita()
        Try
            Me.Validate()
            ' The purchase price is read from the text box and not from info, so a value typed but
            ' not yet saved is used.
            If Not IsNumeric(txtpzacq.Text) Then
                MsgBox("Specificare il prezzo di acquisto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim acquisto As Double = CDbl(txtpzacq.Text)
            Dim iva As Double = 0
            ' With no info, as with a new article where no VAT rate was picked, iva stays 0.
            If Not IsNothing(info) Then iva = info.iva
            For i As Integer = 0 To dtgrid.Rows.Count - 1
                Dim ricarico As Double = 0
                If IsNumeric(dtgrid(2, i).Value) Then ricarico = CDbl(dtgrid(2, i).Value)
                ' With acquisto 10, a mark-up of 25 and 2 decimals, the result is 10 + 2.5 =
                ' 12.50. With a mark-up of 1.25, 10.125 becomes 10.13, because midpoints round
                ' away from zero.
                Dim prezzo As Double = Math.Round(acquisto + acquisto * ricarico / 100, info_azienda.decimali, MidpointRounding.AwayFromZero)
                ' Only the price cell is written. The VAT-inclusive box in column 4 is read but
                ' left as the user set it, and the prices reach info only when setta_oggetto runs
                ' on save.
                If dtgrid(4, i).Value = True Then prezzo = crea_prezzo_ivato(prezzo, iva, info_azienda.decimali)
                dtgrid(3, i).Value = prezzo
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the picture into memory, so the file is not kept open while it is shown.
    ''' </summary>
    Private Function caricaImmagine(ByVal percorso As String) As Image
        ' The whole file is read into a byte array first. The MemoryStream is left open, because
        ' an image created with Image.FromStream needs its stream for as long as the image is
        ' used.
        Dim contenuto() As Byte = File.ReadAllBytes(percorso)
        Return Image.FromStream(New MemoryStream(contenuto))
    End Function

    ''' <summary>
    ''' These switches only change Visible. Callers pair them, for example nascondi_form_griglia
    ''' with visualizza_form_dettagli, so that exactly one panel shows.
    ''' </summary>
    Private Sub visualizza_form_griglia()
        TableLayoutPanel7.Visible = True
    End Sub
    Private Sub nascondi_form_griglia()
        TableLayoutPanel7.Visible = False
    End Sub
    Private Sub visualizza_form_dettagli()
        TableLayoutPanel11.Visible = True
    End Sub
    Private Sub nascondi_form_dettagli()
        TableLayoutPanel11.Visible = False
    End Sub
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub
    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub
    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub
    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub

    ''' <summary>
    ''' Other routines test info with IsNothing to decide whether to create a fresh model. Clearing
    ''' it here makes the next lookup, insert or filter start from an empty one.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This runs from FormClosed. After it, anything that reads info_azienda.decimali would find
    ''' Nothing.
    ''' </summary>
    Private Sub distruggi_oggetto_info_azienda()
        If Not IsNothing(info_azienda) Then
            info_azienda = Nothing
        End If
    End Sub

#End Region

#Region "RICERCHE"

    ''' <summary>
    ''' Makes sure info exists before a lookup stores a key in it.
    ''' </summary>
    Private Sub crea_oggetto_info()
        ' Each lookup needs this before storing its key. After aggiungi, info is Nothing until the
        ' first pick, and the model created then is the one inserisci saves.
        If IsNothing(info) Then
            info = New model_articoli
        End If
    End Sub

    Private Sub carica_registro()
        Dim frm As view_registro
        Try
            frm = New view_registro
            frm.attivadoppoclick = True
            ' In each lookup form picked this way, column 1 of dtgrid holds the text shown in the
            ' box, and column 0 holds the id stored in info. Cancelling the dialog changes
            ' nothing.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtregistro.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                info.fkregistro = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            ' The dialog is closed and its reference dropped. The text box shows only a
            ' description, while the key used on save is the one stored in info.
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica_categorie()
        Dim frm As view_categorie
        Try
            frm = New view_categorie
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtcategoria.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                info.fk_categoria_sian = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica_origine()
        Dim frm As view_origine
        Try
            frm = New view_origine
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtorigine.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                ' Specific origins belong to the origin, so changing it discards those added.
                If info.fk_origine_sian <> CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value) Then dtgriorspsian.Rows.Clear()
                info.fk_origine_sian = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a specific origin, only for an origin that has them.
    ''' </summary>
    Private Sub carica_origine_specifica()
        Try
            crea_oggetto_info()
            Dim origine As New ixtelio.tabella_origine_sian
            ' Before any origin is picked, fk_origine_sian is 0. The lookup then either returns
            ' Nothing or a record without the flag, and in both cases the message is shown.
            origine.id_origine = info.fk_origine_sian
            ' This lookup goes through its own manager built from stringa_di_connesione, not
            ' through mng, so it does not depend on mng's connection being open.
            Dim manager_origine As New ixtelio.manager_tabella_origine_sian(stringa_di_connesione)
            origine = manager_origine.dettagli_record(origine)
            manager_origine = Nothing
            If IsNothing(origine) OrElse origine.carica_origine_specifica = False Then
                MsgBox("Attenzione l'origine selezionata non prevede origini specifiche", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim lista As New view_lista_origine_specifica_sian
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Each confirmed pick appends one row with the id and description from the list's
                ' current row. Those two columns are what setta_oggetto joins as id-description.
                dtgriorspsian.Rows.Add(lista.dtgriorspsian(0, lista.dtgriorspsian.CurrentCell.RowIndex).Value, lista.dtgriorspsian(1, lista.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub carica_tipologia()
        Dim frm As view_tipologia
        Try
            frm = New view_tipologia
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txttipologia.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                info.fk_cultivar = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica_um()
        Dim frm As view_um
        Try
            frm = New view_um
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtum.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                info.fk_idum = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica_anagrafica()
        Dim frm As viewanagrafica
        Try
            frm = New viewanagrafica
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The supplier's name is taken from column 2 of the picked form's grid, not column
                ' 1 as in the other lookups.
                txtfornitore.Text = frm.dtgrid.Item(2, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                info.fk_idanagrafica = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The VAT rate picked (columns: id, code, rate, default, description) also sets the rate used
    ''' for the VAT-inclusive purchase price.
    ''' </summary>
    Private Sub carica_aliquotaiva()
        Dim frm As view_aliquoteiva
        Try
            frm = New view_aliquoteiva
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim r As Integer = frm.dtgrid.CurrentCell.RowIndex
                txtaliquota.Text = frm.dtgrid.Item(1, r).Value.ToString & " - " & frm.dtgrid.Item(4, r).Value.ToString
                crea_oggetto_info()
                info.fk_idiva = CInt(frm.dtgrid.Item(0, r).Value)
                info.cod_iva = frm.dtgrid.Item(1, r).Value.ToString
                ' CDbl on the rate column requires a numeric cell. The stored rate is used by
                ' setta_oggetto for the VAT-inclusive purchase price and by genera_prezzi_vendita.
                info.iva = CDbl(frm.dtgrid.Item(2, r).Value)
                info.descrizione_iva = frm.dtgrid.Item(4, r).Value.ToString
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica_scalarino()
        Dim frm As view_scalarino
        Try
            frm = New view_scalarino
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtscalarino.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString
                crea_oggetto_info()
                ' The scalarino is stored as its text, not as an id. txtscalarino is therefore the
                ' same value that setta_oggetto saves and carica_barcode_taglie_colori passes on.
                info.scalarino = txtscalarino.Text
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the barcodes of the sizes and colours of the saved article.
    ''' </summary>
    Private Sub carica_barcode_taglie_colori()
        Try
            ' An id of 0 marks an article that has not been saved yet. After inserisci, info is
            ' dropped, so the article must be opened with dettagli before this can run.
            If IsNothing(info) OrElse info.id_prodotto = 0 Then
                MsgBox("Salvare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim colori As String = ""
            ' The colours are taken from Custom_grid2 as it is now, not from info.colore. Edits
            ' that have not been saved are passed on, joined with "@" as in setta_oggetto.
            For i As Integer = 0 To Custom_grid2.Rows.Count - 1
                If Not Custom_grid2.Rows(i).IsNewRow AndAlso Custom_grid2(0, i).Value & "" <> "" Then
                    If colori <> "" Then colori &= "@"
                    colori &= Custom_grid2(0, i).Value
                End If
            Next
            Dim frm As New view_barcode_taglie_colori(info.id_prodotto, colori, txtscalarino.Text)
            frm.ShowDialog()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub azzera_campo_origine()
        ' Like the other azzera_campo_ routines, this is called on the Delete key. It clears both
        ' the shown text and the stored key, and here also the specific origins that belong to the
        ' origin.
        txtorigine.Text = ""
        crea_oggetto_info()
        info.fk_origine_sian = 0
        dtgriorspsian.Rows.Clear()
    End Sub

    Private Sub azzera_campo_tipologia()
        txttipologia.Text = ""
        crea_oggetto_info()
        info.fk_cultivar = 0
    End Sub

    Private Sub azzera_campo_um()
        txtum.Text = ""
        crea_oggetto_info()
        info.fk_idum = 0
    End Sub

    Private Sub azzera_campo_anagrafica()
        txtfornitore.Text = ""
        crea_oggetto_info()
        info.fk_idanagrafica = 0
    End Sub

    Private Sub azzera_campo_aliquota()
        txtaliquota.Text = ""
        crea_oggetto_info()
        info.fk_idiva = 0
        ' The rate is reset along with the key, so the VAT-inclusive purchase price computed in
        ' setta_oggetto uses 0.
        info.iva = 0
    End Sub

    Private Sub azzera_campo_scalarino()
        txtscalarino.Text = ""
        crea_oggetto_info()
        ' The scalarino is a plain text, so it is cleared as text and not set to 0 like the keys
        ' above.
        info.scalarino = ""
    End Sub

#End Region

End Class
