Imports ixtelio
''' <summary>
''' Surpluses and losses (Frantoio ▸ Superi e Perdite): one warehouse movement of the SIAN
''' operation passed to the constructor (-14 superi di sansa, -11 perdite/cali olio), saved through
''' manager_tabella_movimenti_magazzino as view_uscita_merce saves its own. Whether the movement is
''' a load or an unload, and whether it goes through a container, comes from the operation's
''' nomeclatore_sian row (carico/scarico, opz_recipiente), with its default article.
''' </summary>
Public Class view_superi_e_cali_merce

    ''' <summary>
    ''' The movement being edited. nuovo_movimento replaces it with a blank record and
    ''' btncerca_Click replaces it with the loaded one. The warehouse, container and article pickers
    ''' write their keys into it until save, which reads a 0 in fk_magazzino, fk_recipiente or
    ''' fk_articolo as not chosen.
    ''' </summary>
    Private info_magazzino As New tabella_movimenti_magazzino
    ''' <summary>
    ''' The operation this screen was opened for; loading a record replaces info_magazzino.
    ''' </summary>
    Private idnomcl As Integer
    ''' <summary>
    ''' Set once in the constructor. It decides whether the quantity is saved as carico or scarico,
    ''' which argument slot receives the record on insert or update, and which of the two fields
    ''' btncerca_Click shows.
    ''' </summary>
    Private carico As Boolean
    ''' <summary>
    ''' The operation's default article (fk_articolo_destinazione), proposed on every new movement.
    ''' </summary>
    Private articolo_default As Integer
    ''' <summary>
    ''' Also fixed in the constructor: it enables the container button and makes a container
    ''' mandatory in btnsalva_Click.
    ''' </summary>
    Private usa_recipiente As Boolean
    ''' <summary>
    ''' True until a stored movement is loaded. On save it chooses insert over update and gates the
    ''' id, year and SIAN number; delete acts only when it is False.
    ''' </summary>
    Private nuovo As Boolean = True
    ''' <summary>
    ''' Company row read on Load with id 1. If it is Nothing, the time stays 00:00 and the lot
    ''' warning and stock-check option are skipped.
    ''' </summary>
    Private iaz As New tabella_azienda

    ''' <summary>
    ''' The nomenclature row is read here, before Load, so carico, usa_recipiente and
    ''' articolo_default are ready when Load calls nuovo_movimento.
    ''' </summary>
    Public Sub New(ByVal id_operazione As Integer, ByVal titolo As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.Text = titolo
        lbltitolo.Text = titolo
        idnomcl = id_operazione

        Dim nom As New tabella_nomeclatore_magazzino
        nom.id_nomeclatore = id_operazione
        Dim man_nom As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        nom = man_nom.dettagli_record(nom)
        man_nom = Nothing
        ' A Nothing result leaves the three fields at their defaults and falls through to the
        ' fallback below.
        If Not IsNothing(nom) Then
            carico = nom.carico
            usa_recipiente = nom.opz_recipiente
            ' nuovo_movimento never clears txtnote, so these notes, or whatever was typed last,
            ' carry over to each following movement.
            If nom.annotazioni <> "" Then txtnote.Text = nom.annotazioni
            articolo_default = nom.fk_articolo_destinazione
        End If
        ' A surplus is a load, a loss an unload, when the operation row says neither.
        If IsNothing(nom) OrElse (nom.carico = False And nom.scarico = False) Then
            ' For example, -14 gives a load and -11 an unload; any other id whose row sets neither
            ' flag also becomes an unload.
            carico = (id_operazione = -14)
        End If
        ' Oil losses are taken from a container.
        If id_operazione = -11 Then usa_recipiente = True
        ' Because usa_recipiente is not changed after this, the button keeps this state for the
        ' life of the form.
        btnrecipiente.Enabled = usa_recipiente
    End Sub

    Private Sub view_superi_e_cali_merce_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        iaz.id_azienda = 1
        Dim con_az As New manager_tabella_azienda(stringa_di_connesione)
        iaz = con_az.dettagli_record(iaz)
        ' Must follow the company read, since nuovo_movimento uses iaz.attiva_orario to choose the
        ' time.
        nuovo_movimento()
    End Sub

    Private Sub nuovo_movimento()
        ' A fresh record drops the id, year and container of any loaded movement, so the next save
        ' inserts rather than updates.
        info_magazzino = New tabella_movimenti_magazzino
        info_magazzino.fk_nomeclatore = idnomcl
        nuovo = True
        txtrecipiente.Text = ""
        txtgiacenza.Text = ""
        txtarticolo.Text = ""
        txtannata.Text = ""
        txtqta.Text = ""
        ' The date is written as dd/MM/yyyy but btnsalva_Click reads it back with IsDate and CDate
        ' under the current culture.
        txtdtopz.Text = Date.Today.ToString("dd/MM/yyyy")
        ' With no company row, or with the clock option off, every movement is timed 00:00.
        If IsNothing(iaz) OrElse iaz.attiva_orario = False Then
            txtora.Text = "00:00"
        Else
            txtora.Text = DateTime.Now.ToString("HH:mm")
        End If
        ' The article is set before the warehouse because dettaglio_articolo fills only article
        ' fields and leaves fk_magazzino alone.
        If articolo_default > 0 Then dettaglio_articolo(articolo_default)
        carica_magazzino_predefinito()
        ' The counters are re-read on every reset, so after a save the next suggested numbers come
        ' fresh from the managers.
        suggerisci_contatori()
    End Sub

    Private Sub suggerisci_contatori()
        Dim con_1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' The register number is counted within the fiscal year from settings, while txtnum below
        ' is counted per operation.
        txtnmanno.Text = con_1.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
        con_1 = Nothing
        Dim con_2 As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        txtnum.Text = con_2.contatore_numero_operazione(idnomcl)
        con_2 = Nothing
    End Sub

    Private Sub carica_magazzino_predefinito()
        Try
            Dim con_mag_1 As New manager_tabella_magazzini(stringa_di_connesione)
            Dim mag_1 As tabella_magazzini = con_mag_1.record_predefinito
            ' When no default warehouse comes back, fk_magazzino keeps the 0 of the new record,
            ' and save then asks for one.
            If Not IsNothing(mag_1) Then
                info_magazzino.fk_magazzino = mag_1.id_magazzino
                cmbmagazzino.Text = mag_1.denominazione
            End If
        Catch ex As Exception
            ' On a read error the warehouse is cleared the same way, so save cannot go ahead
            ' without a choice.
            info_magazzino.fk_magazzino = 0
            cmbmagazzino.Text = ""
        End Try
    End Sub

    Private Sub dettaglio_articolo(ByVal idarticolo As Integer)
        Try
            Dim con_1 As New manager_tabella_articoli(stringa_di_connesione)
            Dim ar1 As New tabella_articoli
            ar1.id_prodotto = idarticolo
            ar1 = con_1.dettagli_record(ar1)
            con_1 = Nothing
            ' An unknown id leaves the previous article fields untouched.
            If IsNothing(ar1) Then Exit Sub
            ' Copies the article's SIAN classification, flags, cultivar and register onto the
            ' movement, so these are what the save stores.
            With info_magazzino
                .fk_articolo = ar1.id_prodotto
                .descrizione_articolo = ar1.descrizione
                .um = ar1.descrizione_um
                .fk_categoria_sian = ar1.fk_categoria_sian
                .fk_origine_sian = ar1.fk_origine_sian
                .descrizione_origine_specifica_sian = ar1.descrizione_origine_specifica_sian
                .prima_spremitura = ar1.prima_spremitura
                .estratto_freddo = ar1.estratto_a_freddo
                .biologico = ar1.biologico
                .fk_cultivar = ar1.fk_cultivar
                .conto_terzi = ar1.conto_terzi
                .in_conversione = ar1.in_conversione
                .fk_registro = ar1.fkregistro
            End With
            txtarticolo.Text = ar1.descrizione
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub btnmagazzino_Click(sender As Object, e As EventArgs) Handles btnmagazzino.Click
        Dim v_m As New view_lista_magazzini
        If v_m.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim con_mag_1 As New manager_tabella_magazzini(stringa_di_connesione)
            Dim mag_1 As New tabella_magazzini
            ' Column 0 of the picker grid holds the warehouse id.
            mag_1.id_magazzino = v_m.dtgrid.Item(0, v_m.dtgrid.CurrentCell.RowIndex).Value
            mag_1 = con_mag_1.dettagli_record(mag_1)
            If Not IsNothing(mag_1) Then
                cmbmagazzino.Text = mag_1.denominazione
                ' Another warehouse drops the container chosen in the old one.
                If info_magazzino.fk_magazzino <> mag_1.id_magazzino Then
                    info_magazzino.fk_recipiente = 0
                    txtrecipiente.Text = ""
                    txtgiacenza.Text = ""
                End If
                info_magazzino.fk_magazzino = mag_1.id_magazzino
            End If
        End If
        v_m.Close()
    End Sub

    ''' <summary>
    ''' Picks the container from the warehouse's list at this operation's date and time, as
    ''' view_sposta does; the container's article and vintage become the movement's.
    ''' </summary>
    Private Sub btnrecipiente_Click(sender As Object, e As EventArgs) Handles btnrecipiente.Click
        ' The container list is per warehouse, so it cannot open without one.
        If info_magazzino.fk_magazzino = 0 Then
            MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim vlr As New view_lista_recipienti(info_magazzino.fk_magazzino, cmbmagazzino.Text)
        vlr.data_proveniente_da_altri_form = True
        vlr.txtdtop.Text = txtdtopz.Text
        vlr.txtora.Text = txtora.Text
        If vlr.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Columns used: 0 id, 1 description, 4 vintage, 8 stock, 12 article, 13 lot. Appending
            ' "" turns an empty cell into an empty string.
            Dim r As Integer = vlr.dtgrid.CurrentCell.RowIndex
            txtrecipiente.Text = vlr.dtgrid.Item(1, r).Value
            txtgiacenza.Text = vlr.dtgrid.Item(8, r).Value
            txtannata.Text = vlr.dtgrid.Item(4, r).Value & ""
            With info_magazzino
                .fk_recipiente = vlr.dtgrid.Item(0, r).Value
                ' The same container is also stored as the milling container.
                .fkrecipiente_per_molitura = .fk_recipiente
                .lottorecipiente = vlr.dtgrid.Item(13, r).Value & ""
            End With
            ' Only a container holding an article (id > 0) replaces the movement's article; an
            ' empty one keeps the current article.
            If IsNumeric(vlr.dtgrid.Item(12, r).Value) AndAlso vlr.dtgrid.Item(12, r).Value > 0 Then
                dettaglio_articolo(vlr.dtgrid.Item(12, r).Value)
            End If
        End If
        vlr.Close()
    End Sub

    Private Sub btnarticolo_Click(sender As Object, e As EventArgs) Handles btnarticolo.Click
        Dim lista As New view_lista_prodotti_sian
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            dettaglio_articolo(lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value)
        End If
        lista.Close()
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        nuovo_movimento()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Date and time are checked as one string, and the same concatenation is parsed when the
        ' record is filled.
        If IsDate(txtdtopz.Text & " " & txtora.Text) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' Both counters must be numeric because they are assigned to numero_operazione and
        ' cod_operazione_causale.
        If IsNumeric(txtnmanno.Text) = False Or IsNumeric(txtnum.Text) = False Then
            MsgBox("Specificare il numero operazione", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If
        If info_magazzino.fk_magazzino = 0 Then
            MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The container is required only for operations that use one.
        If usa_recipiente And info_magazzino.fk_recipiente = 0 Then
            MsgBox("Specificare il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_magazzino.fk_articolo = 0 Then
            MsgBox("Specificare un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' A non-numeric quantity becomes 0 so the next test rejects it. For example, "abc" becomes
        ' 0 and shows the greater-than-zero message.
        If IsNumeric(txtqta.Text) = False Then txtqta.Text = 0
        If CDbl(txtqta.Text) <= 0 Then
            MsgBox("Specificare una quantità maggiore di zero", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If Not IsNothing(iaz) Then
            ' The warning appears only when the company tracks container lots and a container
            ' without a lot is chosen; answering No cancels the save.
            If iaz.lavora_lotti_recipiente = True And info_magazzino.fk_recipiente <> 0 And info_magazzino.lottorecipiente = "" Then
                If MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo") = vbNo Then Exit Sub
            End If
            ' The company's stock-check setting travels on each saved record.
            info_magazzino.disattiva_controllo_giacenza_articoli = iaz.disattiva_controllo_giacenze
        End If

        Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        With info_magazzino
            .fk_nomeclatore = idnomcl
            ' Only new records get an id, year and SIAN number; an update keeps the values loaded
            ' with the record.
            If nuovo Then
                .id_magazzino = mng.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                ' The SIAN number is counted from the operation date and warehouse.
                .numero_operazioni_sian = mng.contatore_numero_operazione_sian(CDate(txtdtopz.Text), .fk_magazzino)
            End If
            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = CDate(txtdtopz.Text & " " & txtora.Text)
            ' One side gets the quantity and the other side 0. For example, 50 on an unload gives
            ' scarico 50 and carico 0.
            If carico Then
                .carico = CDbl(txtqta.Text)
                .scarico = 0
            Else
                .scarico = CDbl(txtqta.Text)
                .carico = 0
            End If
            .annata = txtannata.Text
            .annotazioni = txtnote.Text
        End With

        ' As in view_uscita_merce, the argument slot gives the direction: (record, Nothing) is an
        ' unload, (Nothing, record) a load.
        Dim riuscito As Boolean
        If nuovo Then
            If carico Then
                riuscito = mng.inserimento_record(Nothing, info_magazzino)
            Else
                riuscito = mng.inserimento_record(info_magazzino, Nothing)
            End If
            ' The operation counter advances only after a successful insert, using the number
            ' typed in txtnum.
            If riuscito Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                Dim mnomope As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                If mnomope.aggiorna_numero_operazione(idnomcl, info_magazzino.cod_operazione_causale) = False Then
                    MsgBox("Attenzione l'operazione è stata inserita" & vbCrLf & "ma il progressivo di operazione non è stato aggiornato" & vbCrLf & "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                ' Clearing only on success leaves the fields filled for a retry when the insert
                ' fails.
                nuovo_movimento()
            End If
        Else
            If carico Then
                riuscito = mng.aggiornamento_record(Nothing, info_magazzino)
            Else
                riuscito = mng.aggiornamento_record(info_magazzino, Nothing)
            End If
            If riuscito Then
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                nuovo_movimento()
            End If
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        ' Only a stored movement that has been loaded can be deleted; on a new form the button
        ' does nothing.
        If info_magazzino.id_magazzino > 0 And nuovo = False Then
            If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina") = vbNo Then Exit Sub
            Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If mng.elimina_record(info_magazzino) = True Then
                nuovo_movimento()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the movement register and loads the chosen movement, if it is of this operation.
    ''' </summary>
    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        Try
            Dim view_lst As New view_lista_movimenti_magazzino
            If view_lst.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim r As Integer = view_lst.dtgrid.CurrentCell.RowIndex
                ' A row whose column 0 is 0 is refused with the document message.
                If view_lst.dtgrid.Item(0, r).Value = 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
                Dim man1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                Dim mov As New tabella_movimenti_magazzino
                mov.id_magazzino = view_lst.dtgrid.Item(0, r).Value
                ' Column 23 holds the year; the id and year together are the key given to
                ' dettagli_record.
                mov.anno = view_lst.dtgrid.Item(23, r).Value
                mov = man1.dettagli_record(mov)
                If IsNothing(mov) Then Exit Sub
                ' Movements of other operations are refused, so carico for this form matches the
                ' loaded record.
                If mov.fk_nomeclatore <> idnomcl Then
                    MsgBox("Attenzione non puoi modificare i dati da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
                ' The loaded record is kept whole, so an update writes back its own id, year and
                ' SIAN number.
                info_magazzino = mov
                nuovo = False
                With info_magazzino
                    txtnmanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    cmbmagazzino.Text = .descrizione_magazzino
                    txtrecipiente.Text = .descrizione_recipiente
                    ' Stock is not reloaded; it shows again only after a container is picked.
                    txtgiacenza.Text = ""
                    txtarticolo.Text = .descrizione_articolo
                    txtannata.Text = .annata
                    ' Shows whichever side matches this operation's direction.
                    If carico Then
                        txtqta.Text = .carico
                    Else
                        txtqta.Text = .scarico
                    End If
                    txtnote.Text = .annotazioni
                End With
            End If
            view_lst.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Class
