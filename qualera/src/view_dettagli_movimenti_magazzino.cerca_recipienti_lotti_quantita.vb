' Lets the user fill both sides of a warehouse movement, load (carico) and unload (scarico), by
' picking rows from lookup dialogs: lots from view_lista_lotti, containers from
' view_lista_recipienti, the nomenclature from view_lista_nomeclatore_sian and articles from
' view_lista_prodotti_sian. Each pick copies cells of the dialog grid's current row, and records
' reloaded through the manager classes, into info_magazzino_carico or info_magazzino_scarico and
' into the matching text boxes. The nomenclature chosen in btncercanom_Click decides which sides
' are active: abilita_campi shows piccarico and picscarico from its carico and scarico flags, and
' every search routine does nothing while its side's picture is hidden. A side holds either a
' container or a lot, so choosing one zeroes the other's key on that side. The quantity boxes turn
' a typed dot into a comma and change colour while focused.
Imports System
Imports ixtelio
Imports System.Windows.Forms

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the lot list with the search text already set to txtlottocar, reloads the full lot
    ''' record for the chosen row, and copies its lot, packaging, vintage, article and, when it has
    ''' a supplier, its party, fondo and document data into the load side; it acts only while
    ''' piccarico is visible, which abilita_campi sets from the nomenclature's carico flag.
    ''' </summary>
    Private Sub cercalottoconf_caricoF10()
        If piccarico.Visible Then
            'effettuo la ricerca del lotto nell'intero magazzino
            Dim view_lista_lotti As New view_lista_lotti()
            view_lista_lotti.txtcerca.Text = txtlottocar.Text
            If view_lista_lotti.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lotto_scelto As New tabella_lotti
                ' The lot id is read from column 0 of whichever row is current in the dialog grid
                ' when OK is pressed, and dettagli_record uses it as the key to load the rest of
                ' the lot.
                lotto_scelto.id_lotto_indice = view_lista_lotti.dtgrid.Item(0, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                Dim manager_tabella_lotti As New manager_tabella_lotti(stringa_di_connesione)
                lotto_scelto = manager_tabella_lotti.dettagli_record(lotto_scelto)

                ' When the nomenclature both loads and unloads, a lot tied to a supplier
                ' (fk_fornitore > 0) is refused, and because Exit Sub runs before anything is
                ' written, the load side keeps its previous container, lot and fields.
                If info_nomeclatore.carico And info_nomeclatore.scarico Then
                    If lotto_scelto.fk_fornitore > 0 Then
                        MsgBox("Attenzione non può essere associato un lotto con soggetto in fase di produzione", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                End If

                ' A side holds either a container or a lot, never both, so picking a lot clears
                ' the load container. This clearing happens only once the production check above
                ' accepts the lot.
                txtreccarico.Text = "" 'inizializzo il recipiente a zero, dato che c'è il lotto
                info_magazzino_carico.fk_recipiente = 0

                With info_magazzino_carico
                    .fk_lotto_confezionato = lotto_scelto.id_lotto_indice
                    ' Column 15 of the lot grid holds the packaging id; for a positive id the
                    ' packaging record is loaded only to show its description, while a zero id and
                    ' a Nothing result both reset fkimballo to 0 and blank txtimbcar, so no
                    ' packaging from an earlier pick survives.
                    If view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                        Dim info_imballo As New tabella_imballi
                        info_imballo.id_imballo = view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                        Dim manager_imballi As New manager_tabella_imballi(stringa_di_connesione)
                        info_imballo = manager_imballi.dettagli_record(info_imballo)
                        manager_imballi = Nothing

                        If Not IsNothing(info_imballo) Then
                            .fkimballo = view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                            txtimbcar.Text = info_imballo.descrizione_imballo
                            info_imballo = Nothing
                        Else
                            .fkimballo = 0
                            txtimbcar.Text = ""
                        End If
                    Else
                        .fkimballo = 0
                        txtimbcar.Text = ""
                    End If


                    ' Article, cultivar and vintage are first taken from the lot; when the lot has
                    ' an article, the article block below overwrites fk_articolo and fk_cultivar
                    ' with the values of the article record.
                    .fk_articolo = lotto_scelto.fk_articolo
                    .fk_cultivar = lotto_scelto.fk_cultivar
                    .annata = lotto_scelto.annata
                    txtannatacarico.Text = lotto_scelto.annata

                    'se il lotto ha un fornitire associato segnalo sul carico
                    If lotto_scelto.fk_fornitore > 0 Then
                        ' These fields are written only for a lot with a supplier; for a lot
                        ' without one, the party, fondo, number and document date already on the
                        ' form stay as they were, not blanked.
                        .fk_anagrafica = lotto_scelto.fk_fornitore
                        txtcercaanagrafica.Text = lotto_scelto.denominazione_fornitore
                        .fkfondo = lotto_scelto.fkfondo_1
                        txtdsfd.Text = lotto_scelto.descrizione_fondo

                        'se il lotto è riferito ad un soggetto conterzi è giusto segnalare sul carico il numero ed il
                        'documento del lotto.
                        txtnum.Text = lotto_scelto.numero_documento
                        txtdatadocumento.Text = lotto_scelto.data_documento
                    End If
                    'punto i caratteri del codice lotto
                    txtlottocar.Text = lotto_scelto.codice_lotto
                End With

                'rimetto l'annata nel caso di annata del confezionamento
                If info_nomeclatore.confezionamento Then
                    ' Only the text box is replaced with the unload vintage;
                    ' info_magazzino_carico.annata still keeps the lot's vintage written above.
                    txtannatacarico.Text = txtannatascarico.Text
                End If

                ' For a lot with an article, focus moves to the load quantity first, then the
                ' article record fills the load side's article, category, origin, organic,
                ' cultivar, third-party and register fields and the article, variety and unit
                ' boxes; a lot with fk_articolo 0 leaves them as they were.
                If lotto_scelto.fk_articolo > 0 Then
                    'se la codifica è vuota è corretto andare a selezionare l'articolo di carico
                    'ma se invece è settata allora lascio stare
                    txtqtacarico.Focus()
                    Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                    Dim dati_articolo As New tabella_articoli
                    dati_articolo.id_prodotto = lotto_scelto.fk_articolo
                    dati_articolo = manager_articolo.dettagli_record(dati_articolo)

                    With info_magazzino_carico
                        .fk_articolo = dati_articolo.id_prodotto
                        .descrizione_articolo = dati_articolo.descrizione
                        .fk_categoria_sian = dati_articolo.fk_categoria_sian
                        .fk_origine_sian = dati_articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = dati_articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = dati_articolo.prima_spremitura
                        .estratto_freddo = dati_articolo.estratto_a_freddo
                        .biologico = dati_articolo.biologico
                        .fk_cultivar = dati_articolo.fk_cultivar
                        .conto_terzi = dati_articolo.conto_terzi
                        .in_conversione = dati_articolo.in_conversione
                        .fk_registro = dati_articolo.fkregistro
                    End With

                    cmbartcarico.Text = dati_articolo.descrizione
                    txtvarietacarico.Text = dati_articolo.descrizione_cultivar
                    cmbumcarico.Text = dati_articolo.descrizione_um
                End If

            End If


        End If
    End Sub

    ''' <summary>
    ''' Runs the unload container search, then for nomenclature codes L and L7 copies the unload
    ''' vintage to the load side when it is numeric; this check also runs when the dialog was
    ''' cancelled, so any numeric vintage already on the unload side is copied, while empty or
    ''' non-numeric text leaves the load vintage alone.
    ''' </summary>
    Private Sub btncercarecscar_Click(sender As Object, e As EventArgs) Handles btncercarecscar.Click
        Call cercarecipienti_scaricof5()
        Select Case info_nomeclatore.codice_sian
            Case "L"
                'sia loto che annata sono chiave preimpostata, salvo poi possibile cambiamento
                If (IsNumeric(txtannatascarico.Text)) Then
                    txtannatacarico.Text = txtannatascarico.Text
                End If
            Case "L7"
                If (IsNumeric(txtannatascarico.Text)) Then
                    txtannatacarico.Text = txtannatascarico.Text
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Searches containers in the unload warehouse, passing the warehouse id and name from
    ''' cmbmagazzino and the operation date and time boxes to the dialog; on OK it clears the unload
    ''' article, vintage and lot, then fills container, stock, quantity, vintage, article, variety
    ''' and unit from the chosen row.
    ''' </summary>
    Private Sub cercarecipienti_scaricof5()
        'effettuo la ricerca dei recipienti solo se non ho selezionato il lotto
        If picscarico.Visible = True Then
            ' A missing warehouse ends the routine before the closing Focus call, so the cursor
            ' stays where it was.
            If info_magazzino_scarico.fk_magazzino = 0 Then
                MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            Dim view_lista_recipienti As New view_lista_recipienti(info_magazzino_scarico.fk_magazzino, cmbmagazzino.Text)
            view_lista_recipienti.data_proveniente_da_altri_form = True
            view_lista_recipienti.txtdtop.Text = txtdtop.Text
            view_lista_recipienti.txtora.Text = txtorario.Text
            If view_lista_recipienti.ShowDialog = Windows.Forms.DialogResult.OK Then
                'pulisco vecchia combo articolo, di importazione vecchia, volendo poi possibilita di richiamare i lovri
                cmbartscarico.Text = ""
                txtvarietascarico.Text = ""
                txtannatascarico.Text = ""
                'pulisco l'articolo dove estraggo l'articolo

                With info_magazzino_scarico
                    .fk_articolo = 0
                End With

                txtlottoscar.Text = ""
                info_magazzino_scarico.fk_lotto_confezionato = 0 'non può essere gia impostato un recipiente e un lotto

                ' Column 8 goes into both the stock and the quantity box, so the quantity defaults
                ' to the whole stock: a row showing 120 puts 120 in both, and the user can then
                ' lower the quantity.
                txtgiac.Text = view_lista_recipienti.dtgrid.Item(8, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtqtascarico.Text = view_lista_recipienti.dtgrid.Item(8, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value 'di norma rimetto quanto già giacente, nel caso costringere a snapshot
                txtrecscarico.Text = view_lista_recipienti.dtgrid.Item(1, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                'solo nel caso di nomeclatore di confezionamento poso filtrare questa voce
                Me.solorecperconfezionamento = view_lista_recipienti.dtgrid.Item(14, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtannatascarico.Text = view_lista_recipienti.dtgrid.Item(4, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                cmbartscarico.Text = view_lista_recipienti.dtgrid.Item(2, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtvarietascarico.Text = view_lista_recipienti.dtgrid.Item(3, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                cmbumscarico.Text = view_lista_recipienti.dtgrid.Item(9, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                'porto qua il cursore per non stopparmi con il gotfocus=null
                txtqtascarico.Focus()

                With info_magazzino_scarico
                    ' The keys are set after the text boxes: column 0 is the container id, column
                    ' 12 the article id, written even when it is 0 (the load side skips a 0), and
                    ' column 13 the container's own lot.
                    .fk_recipiente = view_lista_recipienti.dtgrid.Item(0, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                    .fk_articolo = view_lista_recipienti.dtgrid.Item(12, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                    .lottorecipiente = view_lista_recipienti.dtgrid.Item(13, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value 'utile se non ha movimentazione di lotti
                End With
            End If
        End If
        ' Runs whether the dialog was confirmed, cancelled or never opened because the unload side
        ' is hidden.
        txtqtascarico.Focus()
    End Sub

    Private Sub btncrcreccar_Click(sender As Object, e As EventArgs) Handles btncrcreccar.Click
        Call cercarecipienti_caricoF9()
    End Sub

    ''' <summary>
    ''' Same container search for the load side, with these differences: column 8 goes to
    ''' giacenza_sfuso and txtgiaccarico, column 6 to txtdisp, the quantity is not prefilled, and
    ''' the vintage, article, variety and article id are only overwritten when the row has a value,
    ''' so a default article set by the nomenclature can survive.
    ''' </summary>
    Private Sub cercarecipienti_caricoF9()
        'effettuo la ricerca dei recipienti solo se non ho selezionato il lotto
        If piccarico.Visible = True Then
            If info_magazzino_carico.fk_magazzino = 0 Then
                MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            Dim view_lista_recipienti As New view_lista_recipienti(info_magazzino_carico.fk_magazzino, cmbmagazzino.Text)
            view_lista_recipienti.data_proveniente_da_altri_form = True
            view_lista_recipienti.txtdtop.Text = txtdtop.Text
            view_lista_recipienti.txtora.Text = txtorario.Text
            If view_lista_recipienti.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtlottocar.Text = ""
                ' Picking a container clears the load lot, keeping the one-or-the-other rule for
                ' this side.
                info_magazzino_carico.fk_lotto_confezionato = 0

                giacenza_sfuso = view_lista_recipienti.dtgrid.Item(8, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtgiaccarico.Text = view_lista_recipienti.dtgrid.Item(8, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtdisp.Text = view_lista_recipienti.dtgrid.Item(6, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtreccarico.Text = view_lista_recipienti.dtgrid.Item(1, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                'lunedì 11 aprile 2016
                'associazione su nomeclatori di confermi di null sui rispettivi campi
                'aggiunto anche imballo sui recipienti
                If view_lista_recipienti.dtgrid.Item(4, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value <> "" Then
                    txtannatacarico.Text = view_lista_recipienti.dtgrid.Item(4, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                End If
                If view_lista_recipienti.dtgrid.Item(2, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value <> "" Then
                    cmbartcarico.Text = view_lista_recipienti.dtgrid.Item(2, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                End If
                If view_lista_recipienti.dtgrid.Item(3, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value <> "" Then
                    txtvarietacarico.Text = view_lista_recipienti.dtgrid.Item(3, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                End If

                cmbumcarico.Text = view_lista_recipienti.dtgrid.Item(9, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                txtqtacarico.Focus()

                With info_magazzino_carico
                    .fk_recipiente = view_lista_recipienti.dtgrid.Item(0, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value

                    ' A zero in column 12 keeps the article already in info_magazzino_carico, for
                    ' instance the nomenclature's destination article; only a positive id replaces
                    ' it.
                    If Convert.ToInt32(view_lista_recipienti.dtgrid.Item(12, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value) > 0 Then
                        .fk_articolo = view_lista_recipienti.dtgrid.Item(12, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value
                    End If
                    .lottorecipiente = view_lista_recipienti.dtgrid.Item(13, view_lista_recipienti.dtgrid.CurrentCell.RowIndex).Value 'utile se non ha movimentazione di lotti
                End With
            End If
        End If
    End Sub


    Private Sub btncercalottoscar_Click(sender As Object, e As EventArgs) Handles btncercalottoscar.Click
        Call cercalottoconf_scaricoF6()
    End Sub
    ''' <summary>
    ''' Searches lots for the unload side, only while picscarico is visible and the nomenclature
    ''' unloads; unlike the load side, the search text is not prefilled, and on OK the container,
    ''' article and every unload box are cleared before the lot's data is written.
    ''' </summary>
    Private Sub cercalottoconf_scaricoF6()
        'se il nomeclatore selezionato è un confezionamento
        If picscarico.Visible = True Then
            'effettuo la ricerca del lotto nell'intero magazzino
            If info_nomeclatore.scarico Then
                Dim view_lista_lotti As New view_lista_lotti()
                If view_lista_lotti.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'se c'e selezionato un lotto allora porto la qta sullo scarico

                    info_magazzino_scarico.fk_recipiente = 0
                    info_magazzino_scarico.fk_articolo = 0

                    'pulisco vecchia combo articolo, di importazione vecchia, volendo poi possibilita di richiamare i lovri
                    cmbartscarico.Text = ""
                    txtvarietascarico.Text = ""
                    txtannatascarico.Text = ""
                    'pulisco l'articolo dove estraggo l'articolo
                    txtrecscarico.Text = ""
                    txtgiac.Text = ""
                    txtqtascarico.Text = ""
                    cmbumscarico.Text = ""

                    Dim lotto_scelto As New tabella_lotti
                    lotto_scelto.id_lotto_indice = view_lista_lotti.dtgrid.Item(0, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                    ' Column 8 of the lot grid fills txtgiac, while txtqtascarico stays empty
                    ' after the clearing above, so unlike a container pick the user must type the
                    ' quantity.
                    txtgiac.Text = view_lista_lotti.dtgrid.Item(8, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                    Dim manager_tabella_lotti As New manager_tabella_lotti(stringa_di_connesione)
                    lotto_scelto = manager_tabella_lotti.dettagli_record(lotto_scelto)
                    manager_tabella_lotti = Nothing

                    With info_magazzino_scarico
                        .fk_lotto_confezionato = lotto_scelto.id_lotto_indice
                        If view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                            Dim info_imballo As New tabella_imballi
                            info_imballo.id_imballo = view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                            Dim manager_imballi As New manager_tabella_imballi(stringa_di_connesione)
                            info_imballo = manager_imballi.dettagli_record(info_imballo)
                            manager_imballi = Nothing

                            If Not IsNothing(info_imballo) Then
                                .fkimballo = view_lista_lotti.dtgrid.Item(15, view_lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                                txtimballoscar.Text = info_imballo.descrizione_imballo
                                info_imballo = Nothing
                            Else
                                .fkimballo = 0
                                txtimballoscar.Text = ""
                            End If
                        Else
                            .fkimballo = 0
                            txtimballoscar.Text = ""
                        End If

                        'punto i caratteri del codice lotto
                        txtlottoscar.Text = lotto_scelto.codice_lotto

                        ' Article, description, cultivar, unit and vintage come straight from the
                        ' lot record, with no article lookup, unlike the load-side lot pick.
                        .fk_articolo = lotto_scelto.fk_articolo
                        cmbartscarico.Text = lotto_scelto.descrizione_articolo
                        txtvarietascarico.Text = lotto_scelto.descrizione_cultivar
                        cmbumscarico.Text = lotto_scelto.um
                        txtannatascarico.Text = lotto_scelto.annata
                    End With
                    lotto_scelto = Nothing

                End If
            End If
        End If
        ' Focus moves even when the dialog was cancelled or the side is hidden.
        txtqtascarico.Focus()
    End Sub
    ''' <summary>
    ''' Fills txtnopcaus with the counter that the manager returns for the nomenclature: a negative
    ''' id always fetches it, a zero id never does, and a positive id only does when the box is
    ''' empty and both nuovo_carico and nuovo_scarico are True; for example id 5 with an empty box
    ''' on a new movement gets contatore_numero_operazione(5), while a filled box is left alone.
    ''' </summary>
    Private Sub suggerisci_contatore_generale(ByVal fk_nomeclatore As Integer)
        'se non avevo inserito la codifica nomeclatore allora posso recuperarla
        If fk_nomeclatore < 0 Or (fk_nomeclatore > 0 And txtnopcaus.Text = "" And Me.nuovo_carico And Me.nuovo_scarico) Then
            Dim manager_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            txtnopcaus.Text = manager_nomeclatore.contatore_numero_operazione(fk_nomeclatore)
            manager_nomeclatore = Nothing
        End If
    End Sub

    ''' <summary>
    ''' After a nomenclature is confirmed, the form is reset through azzera_variabili and
    ''' azzera_campi, the full nomenclature is reloaded, and its id goes to both sides; a default
    ''' destination article is applied and abilita_campi shows the active sides; for a packaging
    ''' nomenclature the product picker then sets the load article.
    ''' </summary>
    Private Sub btncercanom_Click(sender As Object, e As EventArgs) Handles btncercanom.Click
        Try
            Dim view_lista_nomeclatore_sian = New view_lista_nomeclatore_sian()
            If view_lista_nomeclatore_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call azzera_variabili()
                Call azzera_campi()

                info_nomeclatore.id_nomeclatore = 0
                info_nomeclatore.codice = ""

                Dim manager_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                info_nomeclatore.id_nomeclatore = view_lista_nomeclatore_sian.dtgrid.Item(0, view_lista_nomeclatore_sian.dtgrid.CurrentCell.RowIndex).Value
                info_nomeclatore = manager_nomeclatore.dettagli_record(info_nomeclatore)
                'sul carico con prelievo se vuoto disabilito il bottone relativo di aggregazione, se c'è regole l'acquisibilita del bottone
                If info_nomeclatore.carico Then
                    ' Exactly one of Button14 and Button15 ends up enabled, chosen by the carico
                    ' flag.
                    Button14.Enabled = False
                    Button15.Enabled = True
                Else
                    Button14.Enabled = True
                    Button15.Enabled = False
                End If
                'suggerisce automaticamente il contatore del nomeclatore generale
                Call suggerisci_contatore_generale(info_nomeclatore.id_nomeclatore)

                cmbnomeclatore.Text = info_nomeclatore.descrizione
                info_magazzino_scarico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                info_magazzino_carico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                txtnote.Text = info_nomeclatore.annotazioni
                'seleziono l'articolo di default se ho inserito
                If info_nomeclatore.fk_articolo_destinazione > 0 And info_nomeclatore.carico Then
                    Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                    Dim dati_articolo As New tabella_articoli
                    dati_articolo.id_prodotto = info_nomeclatore.fk_articolo_destinazione
                    dati_articolo = manager_articolo.dettagli_record(dati_articolo)

                    With Me.info_magazzino_carico
                        .fk_articolo = dati_articolo.id_prodotto
                        .descrizione_articolo = dati_articolo.descrizione
                        .um = dati_articolo.descrizione_um
                        .fk_categoria_sian = dati_articolo.fk_categoria_sian
                        .fk_origine_sian = dati_articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = dati_articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = dati_articolo.prima_spremitura
                        .estratto_freddo = dati_articolo.estratto_a_freddo
                        .biologico = dati_articolo.biologico
                        .fk_cultivar = dati_articolo.fk_cultivar
                        .conto_terzi = dati_articolo.conto_terzi
                        .in_conversione = dati_articolo.in_conversione
                        .fk_registro = dati_articolo.fkregistro
                    End With
                    cmbartcarico.Text = dati_articolo.descrizione
                    txtvarietacarico.Text = dati_articolo.descrizione_cultivar
                    cmbumcarico.Text = dati_articolo.descrizione_um
                End If

                ' Must run after info_nomeclatore is reloaded, because it reads the carico and
                ' scarico flags to show piccarico and picscarico, and every search routine checks
                ' those pictures.
                Call abilita_campi()

                cmbnomeclatore.Focus()
            End If

            ' This block is outside the OK check, so it also runs after a cancel, using whatever
            ' nomenclature info_nomeclatore already held.
            If info_nomeclatore.confezionamento Then
                Dim view_lista_prodotti_sian As New view_lista_prodotti_sian()
                If view_lista_prodotti_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                    Dim dati_articolo As New tabella_articoli
                    dati_articolo.id_prodotto = view_lista_prodotti_sian.dtgrid.Item(0, view_lista_prodotti_sian.dtgrid.CurrentCell.RowIndex).Value
                    dati_articolo = manager_articoli.dettagli_record(dati_articolo)
                    manager_articoli = Nothing

                    'sul nomeclatore di confezionamento possono essere associati articoli sian, come nessun articolo,  se =L7 --articolo sian
                    'se =L articolo non sian, se =N nessun articolo
                    If info_nomeclatore.codice = "L7" And dati_articolo.sian Then
                        MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                        dati_articolo = Nothing
                        Exit Sub
                    End If
                    If info_nomeclatore.codice = "L" And dati_articolo.sian = False Then
                        MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                        dati_articolo = Nothing
                        Exit Sub
                    End If

                    'se non ho selezionato il testo tra in confezionamento vuol dire che sono riuscito a valorizzare l'articolo direttamente per codice sian.
                    With info_magazzino_carico
                        ' The picked article overwrites any default destination article set above,
                        ' including unit, category, origin and register.
                        .fk_articolo = dati_articolo.id_prodotto
                        .descrizione_articolo = dati_articolo.descrizione
                        .um = dati_articolo.descrizione_um
                        .fk_categoria_sian = dati_articolo.fk_categoria_sian
                        .fk_origine_sian = dati_articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = dati_articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = dati_articolo.prima_spremitura
                        .estratto_freddo = dati_articolo.estratto_a_freddo
                        .biologico = dati_articolo.biologico
                        .fk_cultivar = dati_articolo.fk_cultivar
                        .conto_terzi = dati_articolo.conto_terzi
                        .in_conversione = dati_articolo.in_conversione
                        .fk_registro = dati_articolo.fkregistro
                    End With
                    cmbartcarico.Text = dati_articolo.descrizione
                    txtvarietacarico.Text = dati_articolo.descrizione_cultivar
                    cmbumcarico.Text = dati_articolo.descrizione_um
                End If
                view_lista_prodotti_sian.Close()
                view_lista_prodotti_sian = Nothing

            End If

        Catch ex As Exception
            ' Any exception from the dialogs or lookups is only shown as a message, so fields
            ' written before the failure keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables each side from the nomenclature flags; a disabled side also has its
    ''' boxes blanked and its picture hidden, but the fields of info_magazzino_carico and
    ''' info_magazzino_scarico are not reset here; the load side additionally toggles
    ''' txtannatacarico and, when disabled, clears txtreccarico, which the unload side does not do
    ''' for its boxes.
    ''' </summary>
    Private Sub abilita_campi()
        If info_nomeclatore.scarico Then
            cmbumscarico.Enabled = True
            txtqtascarico.Enabled = True
            txtcolliscarico.Enabled = True
            picscarico.Visible = True
        Else
            cmbumscarico.Enabled = False
            txtqtascarico.Enabled = False
            cmbumscarico.Text = ""
            cmbartscarico.Text = ""
            txtannatascarico.Text = ""
            txtlottoscar.Text = ""
            picscarico.Visible = False
            txtvariantescarico.Text = ""
            txtcolliscarico.Enabled = False
            txtcolliscarico.Text = ""
        End If

        If info_nomeclatore.carico Then
            cmbumcarico.Enabled = True
            txtqtacarico.Enabled = True
            txtcollicarico.Enabled = True
            txtannatacarico.Enabled = True
            piccarico.Visible = True
        Else
            cmbumcarico.Enabled = False
            txtqtacarico.Enabled = False
            txtreccarico.Text = ""
            cmbumcarico.Text = ""
            cmbartcarico.Text = ""
            txtannatacarico.Text = ""
            txtlottocar.Text = ""
            piccarico.Visible = False
            txtvariantecarico.Text = ""
            txtcollicarico.Enabled = False
            txtcollicarico.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Opens the container details form without a modal dialog, only while the load side is
    ''' visible; any exception is ignored.
    ''' </summary>
    Private Sub brnaggreccarico_Click(sender As Object, e As EventArgs) Handles brnaggreccarico.Click
        Try
            If piccarico.Visible Then
                Dim view_dettagli_recipienti As New view_dettagli_recipienti()
                view_dettagli_recipienti.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "imposto io il punto"
    ''' <summary>
    ''' Each quantity box turns bisque while it has focus and back to white when it loses focus.
    ''' </summary>
    Private Sub txtqtascarico_GotFocus(sender As Object, e As EventArgs) Handles txtqtascarico.GotFocus
        txtqtascarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtqtascarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqtascarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the unload quantity jumps to the load container box, moving entry from one
            ' side to the other.
            txtreccarico.Focus()
        End If
    End Sub

    Private Sub txtqtascarico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtqtascarico.KeyPress
        ' A typed dot is swapped for a comma as it is typed, so keying 12.5 puts 12,5 in the box.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtascarico_LostFocus(sender As Object, e As EventArgs) Handles txtqtascarico.LostFocus
        txtqtascarico.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Both TextChanged handlers only return early when their side is hidden and do nothing else
    ''' when it is visible.
    ''' </summary>
    Private Sub txtqtascarico_TextChanged(sender As Object, e As EventArgs) Handles txtqtascarico.TextChanged
        If picscarico.Visible = False Then
            Exit Sub
        End If

    End Sub

    Private Sub txtqtacarico_GotFocus(sender As Object, e As EventArgs) Handles txtqtacarico.GotFocus
        txtqtacarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtqtacarico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtqtacarico.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtacarico_LostFocus(sender As Object, e As EventArgs) Handles txtqtacarico.LostFocus
        txtqtacarico.BackColor = Color.White

    End Sub

    Private Sub txtqtacarico_TextChanged(sender As Object, e As EventArgs) Handles txtqtacarico.TextChanged
        If piccarico.Visible = False Then
            Exit Sub
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The link label reloads the nomenclature through carica_nomeclatore_f1.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Call carica_nomeclatore_f1()
    End Sub

End Class
