Imports ixtelio
''' <summary>
''' Subject editor (customers, suppliers, carriers, technicians) over manager_tabella_anagrafica,
''' in the Nuovo/Salva/Elimina/Cerca style of view_tipi_pagamenti. Callers may tick chkcliente,
''' chktrasp or chktecnico before showing it, or set id_anagrafica to open an existing subject. The
''' loaded record is kept whole in info, so the fields this form does not show are written back as
''' they were read. Contacts, extra addresses, vehicle plates and plots of the subject open their
''' own forms. Closing after a save returns OK to a caller using ShowDialog.
''' </summary>
Public Class view_anagrafica

    ''' <summary>
    ''' Subject to open on Load; 0 opens an empty form for a new subject.
    ''' </summary>
    Public Property id_anagrafica As Integer

    ''' <summary>
    ''' True until a record is loaded or inserted. It decides insert versus update in Save, and it
    ''' stops Elimina and the subject's own lists from working on an unsaved subject.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' Set by any successful insert, update or delete. FormClosed turns it into DialogResult OK, so
    ''' a caller also sees OK after a delete.
    ''' </summary>
    Dim salvato As Boolean = False
    ''' <summary>
    ''' Lookup buttons write the fk_ fields straight into this object. setta_oggetto copies only the
    ''' fields on screen, so every other field keeps the value read by carica_record.
    ''' </summary>
    Dim info As New tabella_anagrafica
    ''' <summary>
    ''' Built once with the global connection string; every load, check and write of this form goes
    ''' through it.
    ''' </summary>
    Dim mng As New manager_tabella_anagrafica(stringa_di_connesione)

    Private Sub view_anagrafica_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form's font size follows the setting and is applied before the lists are filled.
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        cmbstatoditta.Items.Clear()
        ' The country box is refilled from the manager on every Load.
        For Each s As String In mng.stato_ditta()
            cmbstatoditta.Items.Add(s)
        Next
        cmbsesso.Items.Clear()
        cmbsesso.Items.Add("")
        cmbsesso.Items.Add("M")
        cmbsesso.Items.Add("F")
        ' An id of 0 or less keeps the form empty for a new subject, with IT as the default in
        ' both country boxes.
        If id_anagrafica > 0 Then
            carica_record(id_anagrafica)
        Else
            ' The flags ticked by the caller stay as they are.
            cmbstatoditta.Text = "IT"
            txtidpaese.Text = "IT"
        End If
    End Sub

    ''' <summary>
    ''' DialogResult is set at closing only when something was saved, so a caller using ShowDialog
    ''' gets OK.
    ''' </summary>
    Private Sub view_anagrafica_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If salvato Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Goes through the controls placed directly on each tab page and unticks every check box. Role
    ''' flags a caller may have ticked are therefore cleared here. Country and sex are then reset to
    ''' the defaults used on Load.
    ''' </summary>
    Private Sub azzera_campi()
        For Each tp As TabPage In TabControl1.TabPages
            For Each c As Control In tp.Controls
                If TypeOf c Is TextBox Then c.Text = ""
                If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
            Next
        Next
        cmbstatoditta.Text = "IT"
        txtidpaese.Text = "IT"
        cmbsesso.Text = ""
    End Sub

    ''' <summary>
    ''' A subject that is not found leaves the form, info and nuovo unchanged after the message.
    ''' Otherwise info is replaced by the whole record, so any lookup choice made before loading is
    ''' lost.
    ''' </summary>
    Private Sub carica_record(ByVal id As Integer)
        Dim r As New tabella_anagrafica
        r.id_anagrafica = id
        r = mng.dettagli_record(r)
        If IsNothing(r) Then
            MsgBox("Attenzione soggetto non trovato", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        info = r
        nuovo = False
        ' Keeps the public property equal to the record shown, including when the record came from
        ' Cerca.
        id_anagrafica = info.id_anagrafica
        With info
            txtcodice.Text = .codice
            txtdenominazione.Text = .denominazione
            txtnome.Text = .nome
            txtcognome.Text = .cognome
            txtindirizzo.Text = .indirizzo
            txtcap.Text = .cap
            txtcitta.Text = .citta
            txtprov.Text = .prov
            cmbstatoditta.Text = .stato_ditta
            txtidpaese.Text = .id_paese
            txtnazione.Text = .descrizione_nazione
            txtpartitaiva.Text = .partita_iva
            txtcodicefiscale.Text = .codice_fiscale
            cmbsesso.Text = .sesso
            ' Only a value IsDate accepts is shown, formatted as day/month/year; anything else
            ' leaves the box empty.
            If IsDate(.data_nascita) Then
                txtdatanascita.Text = CDate(.data_nascita).ToString("dd/MM/yyyy")
            Else
                txtdatanascita.Text = ""
            End If
            txtluogonascita.Text = .luogo_di_nascita
            txtcodcomune.Text = .codice_comune
            txtcodprovincia.Text = .codice_provincia
            chkcliente.Checked = .cliente
            chkfornitore.Checked = .fornitore
            chktrasp.Checked = .trasportatore
            chktecnico.Checked = .tecnico
            chkcommittente.Checked = .committente
            chkemettefattura.Checked = .emette_fattura
            chkautofattura.Checked = .autofattura
            chkricevuta.Checked = .ricevuta_fiscale
            chkespcf.Checked = .esporta_sian_come_cdo_fisc
            chkcompleta.Checked = .completa

            txttelefono.Text = .telefono
            txtfax.Text = .fax
            txtcellulare.Text = .cellulare
            txtemail.Text = .email
            txtemailvendite.Text = .email_vendite
            txtemailacquisti.Text = .email_acquisti
            txtsitoweb.Text = .sito_web
            txtreferente.Text = .referente
            txtcodicefe.Text = .codice_fattureelettronica
            txtcciaa.Text = .cciaa
            txtcodiscrizione.Text = .codiceceiscrizione

            ' These lookup descriptions are display only. The ids behind them live in info and
            ' change only through the lookup buttons, and setta_oggetto does not copy these boxes
            ' back.
            txtpagamento.Text = .descrizione_pagamento
            txtiva.Text = .descrizione_codice_iva
            txtbanca.Text = .descrizione_banca
            txtcoordinate.Text = .coordinate_bancarie
            txtlistino.Text = .descrizione_listino
            txtagente.Text = .denominazione_agente
            txtsconto.Text = .sconto
            txtplafon.Text = .plafon
            txtdichiarazione.Text = .descrizione_dichiarazione_intendo
            txtannotazione.Text = .annotazione
            txtannotazionedoc.Text = .annotazione_documento
        End With
        Me.Text = "Anagrafica - " & info.denominazione
    End Sub

    ''' <summary>
    ''' Copies the fields on screen into info. Returns False, after a message, when a value cannot
    ''' be stored.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        ' Both checks run before anything is copied, so a rejected value leaves info untouched.
        If txtdatanascita.Text <> "" And IsDate(txtdatanascita.Text) = False Then
            MsgBox("Data di nascita non valida", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        If txtplafon.Text <> "" And IsNumeric(txtplafon.Text) = False Then
            MsgBox("Plafond non valido", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        With info
            .codice = txtcodice.Text
            .denominazione = txtdenominazione.Text
            .nome = txtnome.Text
            .cognome = txtcognome.Text
            .indirizzo = txtindirizzo.Text
            .cap = txtcap.Text
            .citta = txtcitta.Text
            .prov = txtprov.Text
            .stato_ditta = cmbstatoditta.Text
            .id_paese = txtidpaese.Text
            .descrizione_nazione = txtnazione.Text
            .partita_iva = txtpartitaiva.Text
            .codice_fiscale = txtcodicefiscale.Text
            .sesso = cmbsesso.Text
            ' An empty box clears the date. CDate and CDbl parse with the current culture, the
            ' same rules IsDate and IsNumeric applied above.
            If txtdatanascita.Text <> "" Then
                .data_nascita = CDate(txtdatanascita.Text)
            Else
                .data_nascita = Nothing
            End If
            .luogo_di_nascita = txtluogonascita.Text
            .codice_comune = txtcodcomune.Text
            .codice_provincia = txtcodprovincia.Text
            .cliente = chkcliente.Checked
            .fornitore = chkfornitore.Checked
            .trasportatore = chktrasp.Checked
            .tecnico = chktecnico.Checked
            .committente = chkcommittente.Checked
            .emette_fattura = chkemettefattura.Checked
            .autofattura = chkautofattura.Checked
            .ricevuta_fiscale = chkricevuta.Checked
            .esporta_sian_come_cdo_fisc = chkespcf.Checked
            .completa = chkcompleta.Checked

            .telefono = txttelefono.Text
            .fax = txtfax.Text
            .cellulare = txtcellulare.Text
            .email = txtemail.Text
            .email_vendite = txtemailvendite.Text
            .email_acquisti = txtemailacquisti.Text
            .sito_web = txtsitoweb.Text
            .referente = txtreferente.Text
            .codice_fattureelettronica = txtcodicefe.Text
            .cciaa = txtcciaa.Text
            .codiceceiscrizione = txtcodiscrizione.Text

            .coordinate_bancarie = txtcoordinate.Text
            .sconto = txtsconto.Text
            ' An empty plafond is stored as 0.
            If txtplafon.Text <> "" Then .plafon = CDbl(txtplafon.Text) Else .plafon = 0
            .descrizione_dichiarazione_intendo = txtdichiarazione.Text
            .annotazione = txtannotazione.Text
            .annotazione_documento = txtannotazionedoc.Text
        End With
        Return True
    End Function

    ''' <summary>
    ''' A fresh info drops every fk_ value chosen for the previous subject. salvato is kept, so an
    ''' earlier save still returns OK.
    ''' </summary>
    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        info = New tabella_anagrafica
        id_anagrafica = 0
        nuovo = True
        azzera_campi()
        Me.Text = "Anagrafica"
        txtcodice.Focus()
    End Sub

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        ' Validate commits a pending edit of the focused control before the fields are read.
        Me.Validate()
        ' The manager's own checks on the VAT number and the tax code (Italian subjects only). A
        ' company's tax code is its 11-digit VAT number, so the 16-character check applies only to
        ' a person's code.
        If cmbstatoditta.Text = "IT" Or cmbstatoditta.Text = "" Then
            ' Only an Italian or blank country reaches these checks. A failing check ends the save
            ' before setta_oggetto, so info is not changed.
            If mng.controllo_partita_iva(txtpartitaiva.Text) = False Then Exit Sub
            ' A 16-character code goes to controllo_codicefiscale, any other non-empty code, such
            ' as an 11-digit one, to controllo_partita_iva, and an empty one to neither.
            If txtcodicefiscale.Text.Length = 16 Then
                If mng.controllo_codicefiscale(txtcodicefiscale.Text) = False Then Exit Sub
            ElseIf txtcodicefiscale.Text <> "" Then
                If mng.controllo_partita_iva(txtcodicefiscale.Text) = False Then Exit Sub
            End If
        End If
        If setta_oggetto() = False Then Exit Sub

        If nuovo Then
            ' A new subject must not repeat the code, VAT number or tax code of another one.
            If (info.codice <> "" Or info.partita_iva <> "" Or info.codice_fiscale <> "") AndAlso mng.controllo(info) = False Then Exit Sub
            ' The id is taken from the manager's counter before the insert. If the insert fails,
            ' the id is set back to 0 and nuovo stays True, so the next Save tries a fresh insert.
            info.id_anagrafica = mng.contatore_record()
            If mng.inserimento_record(info) Then
                nuovo = False
                salvato = True
                id_anagrafica = info.id_anagrafica
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Messaggio")
                Me.Text = "Anagrafica - " & info.denominazione
            Else
                info.id_anagrafica = 0
            End If
        Else
            ' An update shows no message; on success salvato is set and the title is refreshed.
            If mng.aggiornamento_record(info) Then
                salvato = True
                Me.Text = "Anagrafica - " & info.denominazione
            End If
        End If
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        ' An unsaved subject cannot be deleted. After a successful delete the form is reset
        ' through the Nuovo handler, and salvato makes the caller see OK.
        If nuovo Or info.id_anagrafica <= 0 Then Exit Sub
        If mng.elimina_record(info) Then
            salvato = True
            tlsnuovo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the subject list modally and, on OK, loads the id in column 0 of its current row. Any
    ''' error, such as no current row, ends the search without a message.
    ''' </summary>
    Private Sub tlscerca_Click(sender As System.Object, e As System.EventArgs) Handles tlscerca.Click
        Try
            Dim lista As New view_lista_anagrafica
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_record(lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The subject's own lists need a saved subject.
    ''' </summary>
    Private Function soggetto_salvato() As Boolean
        ' Both the flag and the id are checked, so a subject whose insert failed still counts as
        ' unsaved.
        If nuovo Or info.id_anagrafica <= 0 Then
            MsgBox("Salvare prima il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the subject's contacts modally with the saved id; the three handlers below do the same
    ''' for extra addresses, plates and plots.
    ''' </summary>
    Private Sub tlscontatti_Click(sender As System.Object, e As System.EventArgs) Handles tlscontatti.Click
        If soggetto_salvato() = False Then Exit Sub
        Dim f As New view_dettagli_contatti(info.id_anagrafica)
        f.ShowDialog()
    End Sub

    Private Sub tlsindirizzi_Click(sender As System.Object, e As System.EventArgs) Handles tlsindirizzi.Click
        If soggetto_salvato() = False Then Exit Sub
        Dim f As New view_lista_indirizzi_aggiuntivi(info.id_anagrafica)
        f.ShowDialog()
    End Sub

    Private Sub tlstarghe_Click(sender As System.Object, e As System.EventArgs) Handles tlstarghe.Click
        If soggetto_salvato() = False Then Exit Sub
        Dim f As New view_targhe(info.id_anagrafica)
        f.ShowDialog()
    End Sub

    Private Sub tlsfondi_Click(sender As System.Object, e As System.EventArgs) Handles tlsfondi.Click
        If soggetto_salvato() = False Then Exit Sub
        Dim f As New view_fondi(info.id_anagrafica)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The city list's columns are 1 postal code, 2 city, 3 province and 4 ISTAT code.
    ''' </summary>
    Private Sub btncercacitta_Click(sender As System.Object, e As System.EventArgs) Handles btncercacitta.Click
        Try
            Dim lista As New view_lista_citta_comuni
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim r As Integer = lista.dtgrid.CurrentCell.RowIndex
                txtcap.Text = lista.dtgrid.Item(1, r).Value & ""
                txtcitta.Text = lista.dtgrid.Item(2, r).Value & ""
                txtprov.Text = lista.dtgrid.Item(3, r).Value & ""
                ' The ISTAT code splits into the SIAN municipality code (last three characters)
                ' and province code (the rest, three digits), as view_importa does.
                Dim istat As String = lista.dtgrid.Item(4, r).Value & ""
                ' For example, "001272" gives municipality "272" and prefix "001", which CInt
                ' turns into 1 and ToString back into "001". "1272", with its leading zeros lost,
                ' gives the same pair. A code of three characters or fewer, or one with a
                ' non-numeric prefix, leaves both boxes as they were.
                If istat.Length > 3 AndAlso IsNumeric(istat.Substring(0, istat.Length - 3)) Then
                    txtcodcomune.Text = istat.Substring(istat.Length - 3)
                    txtcodprovincia.Text = CInt(istat.Substring(0, istat.Length - 3)).ToString("000")
                End If
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each lookup here stores the id from column 0 into info and shows the description from column
    ''' 1; cancelling changes nothing.
    ''' </summary>
    Private Sub btnpagamento_Click(sender As System.Object, e As System.EventArgs) Handles btnpagamento.Click
        Dim lista As New view_lista_tipi_pagamenti
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            info.fk_pagamento = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtpagamento.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btniva_Click(sender As System.Object, e As System.EventArgs) Handles btniva.Click
        Dim lista As New view_lista_aliquoteiva
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            info.fk_iva = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtiva.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnbanca_Click(sender As System.Object, e As System.EventArgs) Handles btnbanca.Click
        ' This list is shown with attivadoppoclick set, unlike the other lookups here.
        Dim lista As New view_nostrebanche
        lista.attivadoppoclick = True
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            info.fk_banca = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtbanca.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnlistino_Click(sender As System.Object, e As System.EventArgs) Handles btnlistino.Click
        Dim lista As New view_lista_listino_vendite
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            info.fk_listino = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtlistino.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnagente_Click(sender As System.Object, e As System.EventArgs) Handles btnagente.Click
        Dim lista As New view_lista_agente
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            info.fk_agente = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtagente.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    ''' <summary>
    ''' Clears a choice by setting its id to 0 and emptying the shown description; the four handlers
    ''' below do the same for VAT, bank, price list and agent.
    ''' </summary>
    Private Sub btnnopagamento_Click(sender As System.Object, e As System.EventArgs) Handles btnnopagamento.Click
        info.fk_pagamento = 0
        txtpagamento.Text = ""
    End Sub

    Private Sub btnnoiva_Click(sender As System.Object, e As System.EventArgs) Handles btnnoiva.Click
        info.fk_iva = 0
        txtiva.Text = ""
    End Sub

    Private Sub btnnobanca_Click(sender As System.Object, e As System.EventArgs) Handles btnnobanca.Click
        info.fk_banca = 0
        txtbanca.Text = ""
    End Sub

    Private Sub btnnolistino_Click(sender As System.Object, e As System.EventArgs) Handles btnnolistino.Click
        info.fk_listino = 0
        txtlistino.Text = ""
    End Sub

    Private Sub btnnoagente_Click(sender As System.Object, e As System.EventArgs) Handles btnnoagente.Click
        info.fk_agente = 0
        txtagente.Text = ""
    End Sub
End Class
