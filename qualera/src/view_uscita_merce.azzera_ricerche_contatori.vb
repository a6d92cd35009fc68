Imports ixtelio

Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the fields of the movement for a new entry. The operation type the screen was
    ''' opened for (idnomcl) stays.
    ''' </summary>
    Private Sub azzera_campi()
        txtnmanno.Text = ""
        txtnum.Text = ""
        txtndoc.Text = ""
        txtdtdoc.Text = ""
        txtdtopz.Text = Date.Today
        txtora.Text = Date.Now.ToString("HH:mm")
        txtsoggetto.Text = ""
        txtidsoggetto.Text = 0
        txtarticolo.Text = ""
        txtidart.Text = 0
        txtannata.Text = ""
        txtgc.Text = ""
        txtrecscarico.Text = ""
        txtqta.Text = ""
        txtprezzo.Text = ""
        chkivato.Checked = False
        txtfondo.Text = ""
        txtmagdest.Text = ""
        txtidmagcarico.Text = 0
        txtnote.Text = ""
        txttipodoc.Text = ""
    End Sub

    ''' <summary>
    ''' Replaces both movement records with empty ones. The operation type and the warehouse
    ''' already chosen are carried into the new records.
    ''' </summary>
    Private Sub azzera_variabili()
        nuovo = True
        info_magazzino = New tabella_movimenti_magazzino
        info_magazzino_carico = New tabella_movimenti_magazzino
        info_magazzino.fk_nomeclatore = idnomcl
        info_magazzino_carico.fk_nomeclatore = idnomcl
        If IsNumeric(txtidmag.Text) Then
            info_magazzino.fk_magazzino = CInt(txtidmag.Text)
        End If
        infotpdc = New tabella_tipo_documenti
    End Sub

    ''' <summary>
    ''' Picks the warehouse the goods leave from.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            Dim v_m As New view_lista_magazzini
            If v_m.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mag_1 As New tabella_magazzini
                Dim con_mag_1 As New manager_tabella_magazzini(stringa_di_connesione)
                ' Column 0 of the list grid holds the warehouse id.
                mag_1.id_magazzino = v_m.dtgrid.Item(0, v_m.dtgrid.CurrentCell.RowIndex).Value
                mag_1 = con_mag_1.dettagli_record(mag_1)
                con_mag_1 = Nothing
                If Not IsNothing(mag_1) Then
                    cmbmagazzino.Text = mag_1.denominazione
                    txtidmag.Text = mag_1.id_magazzino
                    info_magazzino.fk_magazzino = mag_1.id_magazzino
                    ' A new warehouse invalidates the recipient chosen in the previous one.
                    txtrecscarico.Text = ""
                    info_magazzino.fk_recipiente = 0
                End If
                mag_1 = Nothing
            End If
            v_m.Close()
            v_m = Nothing
        Catch ex As Exception
            cmbmagazzino.Text = ""
            txtidmag.Text = 0
            info_magazzino.fk_magazzino = 0
        End Try
    End Sub

    ''' <summary>
    ''' Picks the destination warehouse of a transfer (operation type -33).
    ''' </summary>
    Private Sub carica_magazzini_dest()
        Try
            Dim v_m As New view_lista_magazzini
            If v_m.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mag_1 As New tabella_magazzini
                Dim con_mag_1 As New manager_tabella_magazzini(stringa_di_connesione)
                mag_1.id_magazzino = v_m.dtgrid.Item(0, v_m.dtgrid.CurrentCell.RowIndex).Value
                mag_1 = con_mag_1.dettagli_record(mag_1)
                con_mag_1 = Nothing
                If Not IsNothing(mag_1) Then
                    txtmagdest.Text = mag_1.denominazione
                    txtidmagcarico.Text = mag_1.id_magazzino
                    info_magazzino.fk_idmagazzino_destinazione = mag_1.id_magazzino
                    info_magazzino_carico.fk_magazzino = mag_1.id_magazzino
                End If
                mag_1 = Nothing
            End If
            v_m.Close()
            v_m = Nothing
        Catch ex As Exception
            txtmagdest.Text = ""
            txtidmagcarico.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Picks the recipient the goods are taken from, in the chosen warehouse, at the date and time
    ''' of the operation. The article and vintage of the recipient become those of the movement.
    ''' </summary>
    Private Sub carica_recipienti()
        If Not IsNumeric(txtidmag.Text) OrElse CInt(txtidmag.Text) = 0 Then
            MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim vlr As New view_lista_recipienti(CInt(txtidmag.Text), cmbmagazzino.Text)
        vlr.data_proveniente_da_altri_form = True
        vlr.txtdtop.Text = txtdtopz.Text
        vlr.txtora.Text = txtora.Text
        If vlr.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Grid columns: 0 recipient id, 1 recipient, 4 vintage, 8 stock, 12 article id,
            ' 13 recipient lot.
            Dim riga As Integer = vlr.dtgrid.CurrentCell.RowIndex
            txtrecscarico.Text = vlr.dtgrid.Item(1, riga).Value
            txtgc.Text = vlr.dtgrid.Item(8, riga).Value
            txtannata.Text = vlr.dtgrid.Item(4, riga).Value
            With info_magazzino
                .fk_recipiente = vlr.dtgrid.Item(0, riga).Value
                .fkrecipiente_per_molitura = .fk_recipiente
                .lottorecipiente = vlr.dtgrid.Item(13, riga).Value
            End With
            dettaglio_articolo(vlr.dtgrid.Item(12, riga).Value)
        End If
        vlr.Close()
        vlr = Nothing
    End Sub

    ''' <summary>
    ''' Picks the vintage of the goods. Only while no recipient is chosen, since a recipient
    ''' brings its own vintage.
    ''' </summary>
    Private Sub cercaannata_sacricoF8()
        If txtrecscarico.Text <> "" Then Exit Sub
        Try
            Dim form_lista_annata As New view_lista_annate()
            If (form_lista_annata.ShowDialog() = DialogResult.OK) Then
                Dim info_annata As New tabella_annata
                Dim manager_annata As New manager_tabella_annata(stringa_di_connesione)
                info_annata.id_annata = form_lista_annata.dtgrid(0, form_lista_annata.dtgrid.CurrentCell.RowIndex).Value
                info_annata = manager_annata.dettagli_record(info_annata)
                txtannata.Text = info_annata.descrizione_annata
            End If
            form_lista_annata.Close()
            form_lista_annata = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the article's data into the movement record and shows its description, with the
    ''' cultivar after " - " when present.
    ''' </summary>
    Private Sub dettaglio_articolo(ByVal idarticolo As Integer)
        Try
            Dim gestore As New manager_tabella_articoli(stringa_di_connesione)
            Dim record_articoli As New tabella_articoli
            record_articoli.id_prodotto = idarticolo
            record_articoli = gestore.dettagli_record(record_articoli)
            gestore = Nothing
            If IsNothing(record_articoli) Then Exit Sub
            With info_magazzino
                .fk_articolo = record_articoli.id_prodotto
                .descrizione_articolo = record_articoli.descrizione
                .um = record_articoli.descrizione_um
                .fk_categoria_sian = record_articoli.fk_categoria_sian
                .fk_origine_sian = record_articoli.fk_origine_sian
                .descrizione_origine_specifica_sian = record_articoli.descrizione_origine_specifica_sian
                .prima_spremitura = record_articoli.prima_spremitura
                .estratto_freddo = record_articoli.estratto_a_freddo
                .biologico = record_articoli.biologico
                .fk_cultivar = record_articoli.fk_cultivar
                .conto_terzi = record_articoli.conto_terzi
                .in_conversione = record_articoli.in_conversione
                .fk_registro = record_articoli.fkregistro
            End With
            txtidart.Text = record_articoli.id_prodotto
            txtarticolo.Text = record_articoli.descrizione
            If record_articoli.descrizione_cultivar <> "" Then
                txtarticolo.Text = txtarticolo.Text + " - " + record_articoli.descrizione_cultivar
            End If
            record_articoli = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Picks the article from the product list.
    ''' </summary>
    Private Sub carica_articolo()
        Try
            Dim vista As New view_lista_prodotti_sian
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Column 0 of the product list grid is the article id.
                dettaglio_articolo(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value)
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the subject of the movement.
    ''' </summary>
    Private Sub carica_anagrafica()
        Try
            Dim visualizzatore As New view_lista_anagrafica
            If visualizzatore.ShowDialog = DialogResult.OK Then
                Dim manager As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim anagrafica As New tabella_anagrafica
                anagrafica.id_anagrafica = visualizzatore.dtgrid.Item(0, visualizzatore.dtgrid.CurrentCell.RowIndex).Value
                anagrafica = manager.dettagli_record(anagrafica)
                manager = Nothing
                If Not IsNothing(anagrafica) Then
                    txtidsoggetto.Text = anagrafica.id_anagrafica
                    txtsoggetto.Text = anagrafica.denominazione
                    info_magazzino.fk_anagrafica = anagrafica.id_anagrafica
                    info_magazzino.denominazione_anagrafica = anagrafica.denominazione
                    info_magazzino.codice_anagrafica = anagrafica.codice
                    info_magazzino_carico.fk_anagrafica = anagrafica.id_anagrafica
                End If
                anagrafica = Nothing
            End If
            visualizzatore.Close()
            visualizzatore = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Proposes the movement number for the financial year in My.Settings.anno_esercizio_incorso.
    ''' </summary>
    Private Sub suggerisci_contatore_anno()
        Dim con_1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        txtnmanno.Text = con_1.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
        con_1 = Nothing
    End Sub

    ''' <summary>
    ''' Proposes the number of the operation type, only while txtnum is read-only and empty on a
    ''' new movement.
    ''' </summary>
    Private Sub suggerisci_contatore_generale()
        If txtnum.ReadOnly = True And txtnum.Text = "" And nuovo = True Then
            If info_magazzino.fk_nomeclatore <> 0 Then
                Dim con_1 As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                txtnum.Text = con_1.contatore_numero_operazione(info_magazzino.fk_nomeclatore)
                con_1 = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Proposes the next document number of the movement's document type into txtndoc. infotpdc
    ''' keeps the type with the new number, which salva writes back after the insert.
    ''' </summary>
    Private Sub suggerisci_contatore_numero_documento()
        Try
            If info_magazzino.fk_tipodocumento = 0 Then Exit Sub
            Dim managertipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)
            infotpdc = New tabella_tipo_documenti
            infotpdc.id_tipodocumento = info_magazzino.fk_tipodocumento
            infotpdc = managertipodoc.dettagli_record(infotpdc)
            managertipodoc = Nothing
            If IsNothing(infotpdc) Then
                infotpdc = New tabella_tipo_documenti
                Exit Sub
            End If
            If infotpdc.disattiva_numerazione = False Then
                infotpdc.numero_documento = infotpdc.numero_documento + 1
                txtndoc.Text = infotpdc.numero_documento
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

End Class
