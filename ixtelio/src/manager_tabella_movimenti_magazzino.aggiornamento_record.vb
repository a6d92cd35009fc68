' Updates up to two existing rows of the magazzino table, an outgoing movement and an incoming
' one, inside a single OleDb transaction so that both writes commit together or neither does.
' Before each write the code reads the current stock of the container, article or packaged lot
' involved through the matching manager class. When the movement conflicts with that stock,
' message boxes warn the user and let them cancel, and cancelling rolls the transaction back. The
' outgoing row is checked and written first, then the incoming row, and only then is the
' transaction committed. Both UPDATE statements set the same column list and bind their parameters
' in the same order, and the class-level query member ends up holding the text of the last
' statement built.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino


    ''' <summary>
    ''' Returns True only after the commit has run, and False when the user declines a warning or
    ''' any exception is caught. Either argument may be Nothing, in which case its checks and its
    ''' UPDATE are skipped. With both Nothing, an empty transaction is committed and True is
    ''' returned. Each object must carry the id_magazzino and anno of an existing row, since these
    ''' form the WHERE key. A key that matches no row makes ExecuteNonQuery affect zero rows without
    ''' raising an error, so the function still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj_scarico As tabella_movimenti_magazzino, ByVal obj_carico As tabella_movimenti_magazzino) As Boolean

        ' query belongs to the class rather than being declared here. Clearing it first means it
        ' never keeps an earlier statement if this call exits before building its own.
        query = ""
        ' Assigning the function name sets the default return value. Every early exit and the
        ' Catch path rely on it still being False, because only the success path returns True
        ' explicitly.
        aggiornamento_record = False


        Dim cn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing


        cn = New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' The connection is opened and the transaction begun before the Try. A failure at either
        ' step is therefore not handled by the Catch below and propagates to the caller, with no
        ' message box.
        cn.Open()
        ' Both UPDATE commands are enlisted in this one transaction. Every exit path inside the
        ' Try either commits it or rolls it back before closing the connection.
        trans = cn.BeginTransaction(IsolationLevel.ReadUncommitted)

        ' The Try covers every stock check and both UPDATEs. The early exits on a refused warning
        ' do their own rollback and close instead of passing through Catch.
        Try


            ' Outgoing phase: validation first, then the UPDATE. It runs before the incoming
            ' phase, so if a later warning on the incoming row is refused, this already executed
            ' UPDATE is undone by the same rollback.
            If Not IsNothing(obj_scarico) Then
                ' When the flag is True, the container and article-only stock checks are skipped.
                ' The packaged-lot check further down sits outside this block and runs whatever
                ' value the flag holds.
                If obj_scarico.disattiva_controllo_giacenza_articoli = False Then
                    ' Container branch: a positive fk_recipiente means the movement draws from a
                    ' specific container. The container's content at the operation time is checked
                    ' for article, vintage and quantity, in that order.
                    If obj_scarico.fk_recipiente > 0 Then
                        Dim tab As New tabella_recipienti
                        Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
                        Dim data_filtro As Date


                        ' A time of exactly midnight is treated as a date without a time and
                        ' widened to 23:59 of the same day, so the stock lookup includes every
                        ' movement recorded that day. For example, 00:00 becomes 23:59 on that
                        ' date, while 14:30 is passed through unchanged. The widened value is
                        ' built by formatting the date as day/month/year text and parsing it back
                        ' with CDate.
                        If obj_scarico.data_operazione.ToString("HH:mm") = "00:00" Then
                            data_filtro = CDate(obj_scarico.data_operazione.ToString("dd/MM/yyyy") & " 23:59")
                        Else
                            data_filtro = obj_scarico.data_operazione
                        End If

                        ' Reads the container's stock at data_filtro. The manager is given only
                        ' the connection string, not cn or trans.
                        tab = manager.dettagli_giacenza_al(data_filtro, obj_scarico.fk_recipiente, True)
                        manager = Nothing

                        ' When the lookup returns Nothing, none of the container checks run and
                        ' the outgoing UPDATE goes ahead without them.
                        If Not IsNothing(tab) Then
                            ' Warns when the container holds a different article from the one the
                            ' movement names. Each check follows the same pattern: a critical
                            ' message, then a Yes/No prompt. Yes moves on to the next check, and
                            ' No ends the call.
                            If tab.fk_articolo <> obj_scarico.fk_articolo Then
                                ' The warnings only inform. Answering Yes overrides them, and the
                                ' row is still written with the object's own values.
                                MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                ' Declining rolls back, closes the connection and exits with
                                ' False. At this point nothing has been written yet, so the
                                ' rollback only ends the transaction.
                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If

                            ' Compares the container's annata text with the movement's, and
                            ' prompts on any difference.
                            If tab.annata <> obj_scarico.annata Then
                                MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If

                            ' Warns only when the amount taken out is strictly greater than the
                            ' stock, so emptying the container exactly is allowed. With giacenza
                            ' 100, a scarico of 100 passes and a scarico of 100.5 warns.
                            If obj_scarico.scarico > tab.giacenza Then
                                MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If

                            tab = Nothing
                        End If
                    End If

                    ' Article-only branch: it applies when the movement names an article but
                    ' neither a container nor a packaged lot. Stock is then looked up per article,
                    ' warehouse (fk_magazzino) and vintage. VB's And evaluates all three
                    ' comparisons, which have no side effects here.
                    If obj_scarico.fk_articolo > 0 And obj_scarico.fk_recipiente = 0 And obj_scarico.fk_lotto_confezionato = 0 Then
                        Dim tab As New tabella_articoli
                        Dim manager As New manager_tabella_articoli(stringa_di_connesione)

                        ' Unlike the container and lot lookups, this one passes data_operazione as
                        ' it is, without widening midnight to 23:59.
                        tab = manager.dettagli_giacenza_al(obj_scarico.data_operazione, obj_scarico.fk_articolo, obj_scarico.fk_magazzino, obj_scarico.annata, True)
                        manager = Nothing

                        ' A Nothing result skips the quantity check for the article.
                        If Not IsNothing(tab) Then
                            ' Uses the same strictly-greater rule as containers, so taking exactly
                            ' the available stock passes.
                            If obj_scarico.scarico > tab.giacenza Then
                                MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If

                            tab = Nothing
                        End If
                    End If
                End If

                ' Packaged-lot branch, reached when there is no container and
                ' fk_lotto_confezionato is positive. Because it sits outside the
                ' disattiva_controllo_giacenza_articoli test, the lot stock is checked even when
                ' the other outgoing checks are disabled.
                If obj_scarico.fk_recipiente = 0 And obj_scarico.fk_lotto_confezionato > 0 Then
                    Dim tab As New tabella_lotti
                    Dim manager As New manager_tabella_lotti(stringa_di_connesione)
                    Dim data_filtro As Date

                    ' Applies the same midnight-to-23:59 widening as the container branch, so
                    ' movements recorded later that day are included.
                    If obj_scarico.data_operazione.ToString("HH:mm") = "00:00" Then
                        data_filtro = CDate(obj_scarico.data_operazione.ToString("dd/MM/yyyy") & " 23:59")
                    Else
                        data_filtro = obj_scarico.data_operazione
                    End If

                    ' Reads the packaged lot's stock at data_filtro. A Nothing result skips the
                    ' quantity check below.
                    tab = manager.dettagli_giacenza_al(data_filtro, obj_scarico.fk_lotto_confezionato, True)
                    manager = Nothing

                    If Not IsNothing(tab) Then
                        ' Uses the strictly-greater comparison again: a scarico equal to the lot's
                        ' giacenza passes without a prompt.
                        If obj_scarico.scarico > tab.giacenza Then
                            MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                            Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                            If risposta = vbNo Then
                                tab = Nothing
                                aggiornamento_record = False
                                trans.Rollback()
                                cn.Close()
                                cn = Nothing
                                Exit Function
                            End If
                        End If

                        tab = Nothing
                    End If
                End If
                ' The command is bound to cn here and to trans just before it executes. A command
                ' on a connection with a pending local transaction must be enlisted in that
                ' transaction, or ExecuteNonQuery throws.
                Dim cmd_scarico As New OleDbCommand()
                cmd_scarico.Connection = cn
                ' Rewrites the whole row: every listed column is overwritten from obj_scarico, so
                ' fields left at their default in the object replace the stored values. The row is
                ' located by id_magazzino together with anno, and @anno appears twice, once in SET
                ' and once in WHERE.
                query = "UPDATE " & _
                                "magazzino " & _
                                "SET " & _
                                    "fk_anagrafica=@fk_anagrafica," & _
                                    "denominazione_anagrafica=@denominazione_anagrafica," & _
                                    "codice_anagrafica=@codice_anagrafica," & _
                                    "fk_articolo=@fk_articolo," & _
                                    "codice_articolo=@codice_articolo," & _
                                    "descrizione_articolo=@descrizione_articolo," & _
                                    "um=@um," & _
                                    "carico=@carico," & _
                                    "scarico=@scarico," & _
                                    "prezzo_netto=@prezzo_netto," & _
                                    "iva=@iva," & _
                                    "causale_documento=@causale_documento," & _
                                    "fk_testata_documento=@fk_testata_documento," & _
                                    "fk_rigo_documento=@fk_rigo_documento," & _
                                    "data=@data," & _
                                    "anno=@anno," & _
                                    "fk_listino=@fk_listino," & _
                                    "annotazione=@annotazione," & _
                                    "fk_magazzino=@fk_magazzino," & _
                                    "cod_lotto=@cod_lotto," & _
                                    "fk_catsian=@fk_catsian," & _
                                    "fk_orsian=@fk_orsian," & _
                                    "fk_orspecsian=@fk_orspecsian," & _
                                    "ps=@ps," & _
                                    "ef=@ef," & _
                                    "bio=@bio," & _
                                    "fk_cultivar=@fk_cultivar," & _
                                    "fk_registro=@fk_registro," & _
                                    "fk_recipiente=@fk_recipiente," & _
                                    "annata=@annata," & _
                                    "lotto_carico=@lotto_carico," & _
                                    "data_operazione=@data_operazione," & _
                                    "fk_recdest=@fk_recdest," & _
                                    "fk_magdest=@fk_magdest," & _
                                    "fk_nomeclatore=@fk_nomeclatore," & _
                                    "id_operazione_precedente=@id_operazione_precedente," & _
                                    "fk_lotto_confezionato=@fk_lotto_confezionato," & _
                                    "nop=@nop," & _
                                    "fkcommittente=@fkcommittente," & _
                                    "ndoc=@ndoc," & _
                                    "fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest," & _
                                    "nopsian=@nopsian," & _
                                    "ctz=@ctz," & _
                                    "incvz=@incvz," & _
                                    "fktipodoc=@fktipodoc," & _
                                    "codice_committente=@codice_committente," & _
                                    "denominazione_committente=@denominazione_committente," & _
                                    "ivato=@ivato," & _
                                    "pagato=@pagato," & _
                                    "fatturato=@fatturato," & _
                                    "fkfd=@fkfd," & _
                                    "molite=@molite," & _
                                    "idltrec=@idltrec," & _
                                    "idltrecdest=@idltrecdest," & _
                                    "fkimballo=@fkimballo," & _
                                    "collic=@collic," & _
                                    "collis=@collis," & _
                                    "pdne=@pdne," & _
                                                 "collitot=@collitot," & _
                            "fkivart=@fkivart," & _
                            "poszn=@poszn," & _
                            "targa=@targa," & _
                            "bilancia=@bilancia," & _
                            "contatorebilancia=@contatorebilancia," & _
                            "autofattura1=@autofattura1," & _
                            "fattura1=@fattura1," & _
                            "dataraccolta=@dataraccolta," & _
                            "qtamol=@qtamol," & _
                            "qtadamol=@qtadamol," & _
                            "qtaolio=@qtaolio," & _
                            "qtasansa=@qtasansa," & _
                            "qtaacqua=@qtaacqua," & _
                            "fklinea=@fklinea," & _
                            "idop_causale=@idop_causale," & _
                            "resa_olio_1=@resa_olio_1," & _
                            "resa_sansa_1=@resa_sansa_1," & _
                            "resa_acqua_1=@resa_acqua_1," & _
                            "idtracciamol=@idtracciamol," & _
                            "emricv=@emricv," & _
                            "fkrecmol=@fkrecmol," & _
                            "fktrasp11=@fktrasp11," & _
                            "dataop1=@dataop1," & _
                            "colore=@colore," & _
                            "taglia=@taglia," & _
                            "barcode1=@barcode1," & _
                            "fktracciaimb=@fktracciaimb," & _
                            "confezionato=@confezionato," & _
                            "caricoimb=@caricoimb," & _
                            "scaricoimb=@scaricoimb," & _
                            "datacert=@datacert," & _
                            "numerocert=@numerocert," & _
                            "coldal=@coldal," & _
                            "colal=@colal," & _
                            "capctconf=@capctconf," & _
                            "codusc=@codusc," & _
                            "lottorecipiente=@lottorecipiente " & _
                                    "WHERE id_magazzino=@id_magazzino AND anno=@anno"

                ' OleDb binds these placeholders by position, not by name. The calls below must
                ' therefore follow the exact order of the placeholders in the query, including a
                ' second @anno after @id_magazzino at the end. Adding, removing or moving a column
                ' means changing the query and this list in step, and doing the same for the
                ' incoming statement.
                With obj_scarico
                    ' Values reach aggiungi_parametro as text. Numbers and booleans go through
                    ' CStr, and strings go through & "", which turns a Nothing string into an
                    ' empty one, so text columns receive "" rather than a null.
                    aggiungi_parametro(cmd_scarico, "@fk_anagrafica", OleDbType.Integer, CStr(.fk_anagrafica))
                    aggiungi_parametro(cmd_scarico, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(cmd_scarico, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(cmd_scarico, "@fk_articolo", OleDbType.Integer, CStr(.fk_articolo))
                    aggiungi_parametro(cmd_scarico, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(cmd_scarico, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(cmd_scarico, "@um", OleDbType.VarChar, .um & "")
                    aggiungi_parametro(cmd_scarico, "@carico", OleDbType.Double, CStr(.carico))
                    aggiungi_parametro(cmd_scarico, "@scarico", OleDbType.Double, CStr(.scarico))
                    aggiungi_parametro(cmd_scarico, "@prezzo_netto", OleDbType.Double, CStr(.prezzo_netto))
                    aggiungi_parametro(cmd_scarico, "@iva", OleDbType.Double, CStr(.iva))
                    aggiungi_parametro(cmd_scarico, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(cmd_scarico, "@fk_testata_documento", OleDbType.Integer, CStr(.fk_testata_documento))
                    aggiungi_parametro(cmd_scarico, "@fk_rigo_documento", OleDbType.Integer, CStr(.fk_rigo_documento))

                    ' When data_documento is not recognised as a date, DBNull is stored instead,
                    ' added with AddWithValue because it has no text form. It still takes the
                    ' @data slot, which keeps the positional order intact.
                    If IsDate(.data_documento) Then
                        aggiungi_parametro(cmd_scarico, "@data", OleDbType.Date, CStr(.data_documento))
                    Else
                        cmd_scarico.Parameters.AddWithValue("@data", System.DBNull.Value)
                    End If

                    ' First of the two @anno values; this one fills the SET clause.
                    aggiungi_parametro(cmd_scarico, "@anno", OleDbType.Integer, CStr(.anno))
                    aggiungi_parametro(cmd_scarico, "@fk_listino", OleDbType.Integer, CStr(.fk_listino))
                    aggiungi_parametro(cmd_scarico, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(cmd_scarico, "@fk_magazzino", OleDbType.Integer, CStr(.fk_magazzino))
                    aggiungi_parametro(cmd_scarico, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(cmd_scarico, "@fk_catsian", OleDbType.Integer, CStr(.fk_categoria_sian))
                    aggiungi_parametro(cmd_scarico, "@fk_orsian", OleDbType.Integer, CStr(.fk_origine_sian))
                    aggiungi_parametro(cmd_scarico, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(cmd_scarico, "@ps", OleDbType.Boolean, CStr(.prima_spremitura))
                    aggiungi_parametro(cmd_scarico, "@ef", OleDbType.Boolean, CStr(.estratto_freddo))
                    aggiungi_parametro(cmd_scarico, "@bio", OleDbType.Boolean, CStr(.biologico))
                    aggiungi_parametro(cmd_scarico, "@fk_cultivar", OleDbType.Integer, CStr(.fk_cultivar))
                    aggiungi_parametro(cmd_scarico, "@fk_registro", OleDbType.Integer, CStr(.fk_registro))
                    aggiungi_parametro(cmd_scarico, "@fk_recipiente", OleDbType.Integer, CStr(.fk_recipiente))
                    aggiungi_parametro(cmd_scarico, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(cmd_scarico, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    ' Passes the full date and time of the operation as text through CStr.
                    aggiungi_parametro(cmd_scarico, "@data_operazione", OleDbType.Date, CStr(.data_operazione))
                    aggiungi_parametro(cmd_scarico, "@fk_recdest", OleDbType.Integer, CStr(.fk_rec_destinazione))
                    aggiungi_parametro(cmd_scarico, "@fk_magdest", OleDbType.Integer, CStr(.fk_idmagazzino_destinazione))
                    aggiungi_parametro(cmd_scarico, "@fk_nomeclatore", OleDbType.Integer, CStr(.fk_nomeclatore))
                    aggiungi_parametro(cmd_scarico, "@id_operazione_precedente", OleDbType.Integer, CStr(.id_operazione_precedente))
                    aggiungi_parametro(cmd_scarico, "@fk_lotto_confezionato", OleDbType.Integer, CStr(.fk_lotto_confezionato))
                    aggiungi_parametro(cmd_scarico, "@nop", OleDbType.Integer, CStr(.numero_operazione))
                    aggiungi_parametro(cmd_scarico, "@fkcommittente", OleDbType.Integer, CStr(.fkcommittente))
                    aggiungi_parametro(cmd_scarico, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(cmd_scarico, "@fk_lotto_confezionamento_dest", OleDbType.Integer, CStr(.fk_lotto_confezionamento_destinazione))
                    aggiungi_parametro(cmd_scarico, "@nopsian", OleDbType.Integer, CStr(.numero_operazioni_sian))
                    aggiungi_parametro(cmd_scarico, "@ctz", OleDbType.Boolean, CStr(.conto_terzi))
                    aggiungi_parametro(cmd_scarico, "@incvz", OleDbType.Boolean, CStr(.in_conversione))
                    aggiungi_parametro(cmd_scarico, "@fktipodoc", OleDbType.Integer, CStr(.fk_tipodocumento))
                    aggiungi_parametro(cmd_scarico, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(cmd_scarico, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(cmd_scarico, "@ivato", OleDbType.Boolean, CStr(.prezzo_ivato))
                    aggiungi_parametro(cmd_scarico, "@pagato", OleDbType.Boolean, CStr(.pagato))
                    aggiungi_parametro(cmd_scarico, "@fatturato", OleDbType.Boolean, CStr(.fatturato))
                    aggiungi_parametro(cmd_scarico, "@fkfd", OleDbType.Integer, CStr(.fkfondo))
                    aggiungi_parametro(cmd_scarico, "@molite", OleDbType.Boolean, CStr(.molite))
                    aggiungi_parametro(cmd_scarico, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(cmd_scarico, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(cmd_scarico, "@fkimballo", OleDbType.Integer, CStr(.fkimballo))
                    aggiungi_parametro(cmd_scarico, "@collic", OleDbType.Double, CStr(.colli_carico))
                    aggiungi_parametro(cmd_scarico, "@collis", OleDbType.Double, CStr(.colli_scarico))
                    aggiungi_parametro(cmd_scarico, "@pdne", OleDbType.Integer, CStr(.pedane))
                    aggiungi_parametro(cmd_scarico, "@collitot", OleDbType.Double, CStr(.colli_totali))
                    aggiungi_parametro(cmd_scarico, "@fkivart", OleDbType.Integer, CStr(.fk_iva))
                    aggiungi_parametro(cmd_scarico, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(cmd_scarico, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(cmd_scarico, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(cmd_scarico, "@contatorebilancia", OleDbType.Integer, CStr(.numero_bilancia))
                    aggiungi_parametro(cmd_scarico, "@autofattura1", OleDbType.Boolean, CStr(.autofattura))
                    aggiungi_parametro(cmd_scarico, "@fattura1", OleDbType.Boolean, CStr(.fattura))

                    If IsDate(.data_raccolta) Then
                        aggiungi_parametro(cmd_scarico, "@dataraccolta", OleDbType.Date, CStr(.data_raccolta))
                    Else
                        cmd_scarico.Parameters.AddWithValue("@dataraccolta", System.DBNull.Value)
                    End If

                    aggiungi_parametro(cmd_scarico, "@qtamol", OleDbType.Double, CStr(.qta_molita))
                    aggiungi_parametro(cmd_scarico, "@qtadamol", OleDbType.Double, CStr(.qta_da_molire))
                    aggiungi_parametro(cmd_scarico, "@qtaolio", OleDbType.Double, CStr(.qta_olio))
                    aggiungi_parametro(cmd_scarico, "@qtasansa", OleDbType.Double, CStr(.qta_sansa))
                    aggiungi_parametro(cmd_scarico, "@qtaacqua", OleDbType.Double, CStr(.qta_acqua))
                    aggiungi_parametro(cmd_scarico, "@fklinea", OleDbType.Integer, CStr(.fk_linea_lavorazione))
                    aggiungi_parametro(cmd_scarico, "@idop_causale", OleDbType.Integer, CStr(.cod_operazione_causale))
                    aggiungi_parametro(cmd_scarico, "@resa_olio_1", OleDbType.Double, CStr(.resa_olio))
                    aggiungi_parametro(cmd_scarico, "@resa_sansa_1", OleDbType.Double, CStr(.resa_sansa))
                    aggiungi_parametro(cmd_scarico, "@resa_acqua_1", OleDbType.Double, CStr(.resa_acqua))
                    aggiungi_parametro(cmd_scarico, "@idtracciamol", OleDbType.Integer, CStr(.id_traccia_molitura))
                    aggiungi_parametro(cmd_scarico, "@emricv", OleDbType.Boolean, CStr(.emette_ricevuta))
                    aggiungi_parametro(cmd_scarico, "@fkrecmol", OleDbType.Integer, CStr(.fkrecipiente_per_molitura))
                    aggiungi_parametro(cmd_scarico, "@fktrasp11", OleDbType.Integer, CStr(.fk_trasportatore))
                    ' Keeps only the day part for dataop1: the value is formatted as
                    ' day/month/year, so the time of data_operazione is dropped, unlike
                    ' @data_operazione above.
                    aggiungi_parametro(cmd_scarico, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmd_scarico, "@colore", OleDbType.VarChar, .colore & "")
                    aggiungi_parametro(cmd_scarico, "@taglia", OleDbType.VarChar, .taglia & "")
                    aggiungi_parametro(cmd_scarico, "@barcode1", OleDbType.VarChar, .barcode & "")
                    aggiungi_parametro(cmd_scarico, "@fktracciaimb", OleDbType.Integer, CStr(.fktracciaimballi))
                    aggiungi_parametro(cmd_scarico, "@confezionato", OleDbType.Boolean, CStr(.confezionato))
                    aggiungi_parametro(cmd_scarico, "@caricoimb", OleDbType.Double, CStr(.carico_imballi))
                    aggiungi_parametro(cmd_scarico, "@scaricoimb", OleDbType.Double, CStr(.scarico_imballi))

                    ' The certificate date follows the same rule: stored when IsDate accepts it,
                    ' otherwise DBNull in the same position.
                    If IsDate(.data_certificato) Then
                        aggiungi_parametro(cmd_scarico, "@datacert", OleDbType.Date, CStr(.data_certificato))
                    Else
                        cmd_scarico.Parameters.AddWithValue("@datacert", System.DBNull.Value)
                    End If

                    aggiungi_parametro(cmd_scarico, "@numerocert", OleDbType.VarChar, .numero_certificato & "")
                    aggiungi_parametro(cmd_scarico, "@coldal", OleDbType.VarChar, .serie_collarini_dal & "")
                    aggiungi_parametro(cmd_scarico, "@colal", OleDbType.VarChar, .serie_collarini_al & "")
                    aggiungi_parametro(cmd_scarico, "@capctconf", OleDbType.Double, CStr(.capacita_confezione))
                    aggiungi_parametro(cmd_scarico, "@codusc", OleDbType.VarChar, .codice_uscita_operzione_da_magazzino & "")
                    aggiungi_parametro(cmd_scarico, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")
                    ' Key of the row to update, matched in the WHERE clause together with the anno
                    ' that follows.
                    aggiungi_parametro(cmd_scarico, "@id_magazzino", OleDbType.Integer, CStr(.id_magazzino))
                    ' Second @anno, for the WHERE clause. It carries the same value as the first,
                    ' so the row's year is rewritten with the same value it is matched on.
                    aggiungi_parametro(cmd_scarico, "@anno", OleDbType.Integer, CStr(.anno))

                    ' The text is assigned after the parameters are built; only the final pairing
                    ' of text, parameters and transaction matters at execution.
                    cmd_scarico.CommandText = query
                    cmd_scarico.Transaction = trans
                    ' Runs inside the transaction, so the change stays uncommitted until the
                    ' Commit below. An exception here jumps to Catch and is rolled back.
                    cmd_scarico.ExecuteNonQuery()
                    ' The command is released right away, while the connection stays open for the
                    ' incoming update.
                    cmd_scarico.Dispose()
                    cmd_scarico = Nothing
                End With
            End If

            ' Incoming phase, run after the outgoing row has already been written within the
            ' transaction. Only a container check applies on this side. There is no article-only
            ' or packaged-lot check, and no disattiva_controllo_giacenza_articoli test.
            If Not IsNothing(obj_carico) Then
                ' Container branch for the incoming row, with the same lookup and the same
                ' midnight widening as on the outgoing side.
                If obj_carico.fk_recipiente > 0 Then
                    Dim tab As New tabella_recipienti
                    Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
                    Dim data_filtro As Date

                    If obj_carico.data_operazione.ToString("HH:mm") = "00:00" Then
                        data_filtro = CDate(obj_carico.data_operazione.ToString("dd/MM/yyyy") & " 23:59")
                    Else
                        data_filtro = obj_carico.data_operazione
                    End If

                    tab = manager.dettagli_giacenza_al(data_filtro, obj_carico.fk_recipiente, True)
                    manager = Nothing

                    ' A Nothing result skips all three incoming checks, and the UPDATE proceeds.
                    If Not IsNothing(tab) Then
                        ' The article is compared only when the container already records one. An
                        ' fk_articolo of 0 on the container accepts any article without a prompt.
                        If tab.fk_articolo > 0 Then
                            If tab.fk_articolo <> obj_carico.fk_articolo Then
                                MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    ' Rolling back here also undoes the outgoing UPDATE executed
                                    ' earlier in this call, so refusing an incoming warning leaves
                                    ' neither row changed.
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If
                        End If

                        ' The vintage check runs only when the movement carries an annata and the
                        ' container still has stock. With giacenza 0 and a different annata it
                        ' passes silently, and with giacenza 50 and a different annata it prompts.
                        If obj_carico.annata <> "" And tab.giacenza > 0 Then
                            If tab.annata <> obj_carico.annata Then
                                MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risposta = vbNo Then
                                    tab = Nothing
                                    aggiornamento_record = False
                                    trans.Rollback()
                                    cn.Close()
                                    cn = Nothing
                                    Exit Function
                                End If
                            End If
                        End If

                        ' The loaded quantity is compared with disponibilità rather than giacenza,
                        ' and the check warns only when carico is strictly greater. With
                        ' disponibilità 200, a carico of 250 prompts and a carico of 200 passes.
                        If obj_carico.carico > tab.disponibilità Then
                            MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical, "DrateZo")
                            Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                            If risposta = vbNo Then
                                tab = Nothing
                                aggiornamento_record = False
                                trans.Rollback()
                                cn.Close()
                                cn = Nothing
                                Exit Function
                            End If
                        End If

                        tab = Nothing
                    End If
                End If

                ' Second command on the same connection and transaction, built independently of
                ' cmd_scarico.
                Dim cmd_carico As New OleDbCommand()
                cmd_carico.Connection = cn
                ' Uses the same column list, WHERE key and placeholder order as the outgoing
                ' statement. It overwrites query, which therefore holds this text when both
                ' objects are supplied.
                query = "UPDATE " & _
                               "magazzino " & _
                               "SET " & _
                                   "fk_anagrafica=@fk_anagrafica," & _
                                   "denominazione_anagrafica=@denominazione_anagrafica," & _
                                   "codice_anagrafica=@codice_anagrafica," & _
                                   "fk_articolo=@fk_articolo," & _
                                   "codice_articolo=@codice_articolo," & _
                                   "descrizione_articolo=@descrizione_articolo," & _
                                   "um=@um," & _
                                   "carico=@carico," & _
                                   "scarico=@scarico," & _
                                   "prezzo_netto=@prezzo_netto," & _
                                   "iva=@iva," & _
                                   "causale_documento=@causale_documento," & _
                                   "fk_testata_documento=@fk_testata_documento," & _
                                   "fk_rigo_documento=@fk_rigo_documento," & _
                                   "data=@data," & _
                                   "anno=@anno," & _
                                   "fk_listino=@fk_listino," & _
                                   "annotazione=@annotazione," & _
                                   "fk_magazzino=@fk_magazzino," & _
                                   "cod_lotto=@cod_lotto," & _
                                   "fk_catsian=@fk_catsian," & _
                                   "fk_orsian=@fk_orsian," & _
                                   "fk_orspecsian=@fk_orspecsian," & _
                                   "ps=@ps," & _
                                   "ef=@ef," & _
                                   "bio=@bio," & _
                                   "fk_cultivar=@fk_cultivar," & _
                                   "fk_registro=@fk_registro," & _
                                   "fk_recipiente=@fk_recipiente," & _
                                   "annata=@annata," & _
                                   "lotto_carico=@lotto_carico," & _
                                   "data_operazione=@data_operazione," & _
                                   "fk_recdest=@fk_recdest," & _
                                   "fk_magdest=@fk_magdest," & _
                                   "fk_nomeclatore=@fk_nomeclatore," & _
                                   "id_operazione_precedente=@id_operazione_precedente," & _
                                   "fk_lotto_confezionato=@fk_lotto_confezionato," & _
                                   "nop=@nop," & _
                                   "fkcommittente=@fkcommittente," & _
                                   "ndoc=@ndoc," & _
                                   "fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest," & _
                                   "nopsian=@nopsian," & _
                                   "ctz=@ctz," & _
                                   "incvz=@incvz," & _
                                   "fktipodoc=@fktipodoc," & _
                                   "codice_committente=@codice_committente," & _
                                   "denominazione_committente=@denominazione_committente," & _
                                   "ivato=@ivato," & _
                                   "pagato=@pagato," & _
                                   "fatturato=@fatturato," & _
                                   "fkfd=@fkfd," & _
                                   "molite=@molite," & _
                                   "idltrec=@idltrec," & _
                                   "idltrecdest=@idltrecdest," & _
                                   "fkimballo=@fkimballo," & _
                                   "collic=@collic," & _
                                   "collis=@collis," & _
                                   "pdne=@pdne," & _
                             "collitot=@collitot," & _
                            "fkivart=@fkivart," & _
                            "poszn=@poszn," & _
                            "targa=@targa," & _
                            "bilancia=@bilancia," & _
                            "contatorebilancia=@contatorebilancia," & _
                            "autofattura1=@autofattura1," & _
                            "fattura1=@fattura1," & _
                            "dataraccolta=@dataraccolta," & _
                            "qtamol=@qtamol," & _
                            "qtadamol=@qtadamol," & _
                            "qtaolio=@qtaolio," & _
                            "qtasansa=@qtasansa," & _
                            "qtaacqua=@qtaacqua," & _
                            "fklinea=@fklinea," & _
                            "idop_causale=@idop_causale," & _
                            "resa_olio_1=@resa_olio_1," & _
                            "resa_sansa_1=@resa_sansa_1," & _
                            "resa_acqua_1=@resa_acqua_1," & _
                            "idtracciamol=@idtracciamol," & _
                            "emricv=@emricv," & _
                            "fkrecmol=@fkrecmol," & _
                            "fktrasp11=@fktrasp11," & _
                            "dataop1=@dataop1," & _
                            "colore=@colore," & _
                            "taglia=@taglia," & _
                            "barcode1=@barcode1," & _
                            "fktracciaimb=@fktracciaimb," & _
                            "confezionato=@confezionato," & _
                            "caricoimb=@caricoimb," & _
                            "scaricoimb=@scaricoimb," & _
                            "datacert=@datacert," & _
                            "numerocert=@numerocert," & _
                            "coldal=@coldal," & _
                            "colal=@colal," & _
                            "capctconf=@capctconf," & _
                            "codusc=@codusc," & _
                            "lottorecipiente=@lottorecipiente " & _
                               "WHERE id_magazzino=@id_magazzino AND anno=@anno"

                ' Parameters for obj_carico, in the same positional order as the outgoing block.
                ' The two lists must stay aligned with their queries for each statement to bind
                ' correctly.
                With obj_carico
                    aggiungi_parametro(cmd_carico, "@fk_anagrafica", OleDbType.Integer, CStr(.fk_anagrafica))
                    aggiungi_parametro(cmd_carico, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(cmd_carico, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(cmd_carico, "@fk_articolo", OleDbType.Integer, CStr(.fk_articolo))
                    aggiungi_parametro(cmd_carico, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(cmd_carico, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(cmd_carico, "@um", OleDbType.VarChar, .um & "")
                    aggiungi_parametro(cmd_carico, "@carico", OleDbType.Double, CStr(.carico))
                    aggiungi_parametro(cmd_carico, "@scarico", OleDbType.Double, CStr(.scarico))
                    aggiungi_parametro(cmd_carico, "@prezzo_netto", OleDbType.Double, CStr(.prezzo_netto))
                    aggiungi_parametro(cmd_carico, "@iva", OleDbType.Double, CStr(.iva))
                    aggiungi_parametro(cmd_carico, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(cmd_carico, "@fk_testata_documento", OleDbType.Integer, CStr(.fk_testata_documento))
                    aggiungi_parametro(cmd_carico, "@fk_rigo_documento", OleDbType.Integer, CStr(.fk_rigo_documento))

                    ' Same DBNull fallback when the document date is not recognised as a date.
                    If IsDate(.data_documento) Then
                        aggiungi_parametro(cmd_carico, "@data", OleDbType.Date, CStr(.data_documento))
                    Else
                        cmd_carico.Parameters.AddWithValue("@data", System.DBNull.Value)
                    End If

                    aggiungi_parametro(cmd_carico, "@anno", OleDbType.Integer, CStr(.anno))
                    aggiungi_parametro(cmd_carico, "@fk_listino", OleDbType.Integer, CStr(.fk_listino))
                    aggiungi_parametro(cmd_carico, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(cmd_carico, "@fk_magazzino", OleDbType.Integer, CStr(.fk_magazzino))
                    aggiungi_parametro(cmd_carico, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(cmd_carico, "@fk_catsian", OleDbType.Integer, CStr(.fk_categoria_sian))
                    aggiungi_parametro(cmd_carico, "@fk_orsian", OleDbType.Integer, CStr(.fk_origine_sian))
                    aggiungi_parametro(cmd_carico, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(cmd_carico, "@ps", OleDbType.Boolean, CStr(.prima_spremitura))
                    aggiungi_parametro(cmd_carico, "@ef", OleDbType.Boolean, CStr(.estratto_freddo))
                    aggiungi_parametro(cmd_carico, "@bio", OleDbType.Boolean, CStr(.biologico))
                    aggiungi_parametro(cmd_carico, "@fk_cultivar", OleDbType.Integer, CStr(.fk_cultivar))
                    aggiungi_parametro(cmd_carico, "@fk_registro", OleDbType.Integer, CStr(.fk_registro))
                    aggiungi_parametro(cmd_carico, "@fk_recipiente", OleDbType.Integer, CStr(.fk_recipiente))
                    aggiungi_parametro(cmd_carico, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(cmd_carico, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(cmd_carico, "@data_operazione", OleDbType.Date, CStr(.data_operazione))
                    aggiungi_parametro(cmd_carico, "@fk_recdest", OleDbType.Integer, CStr(.fk_rec_destinazione))
                    aggiungi_parametro(cmd_carico, "@fk_magdest", OleDbType.Integer, CStr(.fk_idmagazzino_destinazione))
                    aggiungi_parametro(cmd_carico, "@fk_nomeclatore", OleDbType.Integer, CStr(.fk_nomeclatore))
                    aggiungi_parametro(cmd_carico, "@id_operazione_precedente", OleDbType.Integer, CStr(.id_operazione_precedente))
                    aggiungi_parametro(cmd_carico, "@fk_lotto_confezionato", OleDbType.Integer, CStr(.fk_lotto_confezionato))
                    aggiungi_parametro(cmd_carico, "@nop", OleDbType.Integer, CStr(.numero_operazione))
                    aggiungi_parametro(cmd_carico, "@fkcommittente", OleDbType.Integer, CStr(.fkcommittente))
                    aggiungi_parametro(cmd_carico, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(cmd_carico, "@fk_lotto_confezionamento_dest", OleDbType.Integer, CStr(.fk_lotto_confezionamento_destinazione))
                    aggiungi_parametro(cmd_carico, "@nopsian", OleDbType.Integer, CStr(.numero_operazioni_sian))
                    aggiungi_parametro(cmd_carico, "@ctz", OleDbType.Boolean, CStr(.conto_terzi))
                    aggiungi_parametro(cmd_carico, "@incvz", OleDbType.Boolean, CStr(.in_conversione))
                    aggiungi_parametro(cmd_carico, "@fktipodoc", OleDbType.Integer, CStr(.fk_tipodocumento))
                    aggiungi_parametro(cmd_carico, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(cmd_carico, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(cmd_carico, "@ivato", OleDbType.Boolean, CStr(.prezzo_ivato))
                    aggiungi_parametro(cmd_carico, "@pagato", OleDbType.Boolean, CStr(.pagato))
                    aggiungi_parametro(cmd_carico, "@fatturato", OleDbType.Boolean, CStr(.fatturato))
                    aggiungi_parametro(cmd_carico, "@fkfd", OleDbType.Integer, CStr(.fkfondo))
                    aggiungi_parametro(cmd_carico, "@molite", OleDbType.Boolean, CStr(.molite))
                    aggiungi_parametro(cmd_carico, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(cmd_carico, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(cmd_carico, "@fkimballo", OleDbType.Integer, CStr(.fkimballo))
                    aggiungi_parametro(cmd_carico, "@collic", OleDbType.Double, CStr(.colli_carico))
                    aggiungi_parametro(cmd_carico, "@collis", OleDbType.Double, CStr(.colli_scarico))
                    aggiungi_parametro(cmd_carico, "@pdne", OleDbType.Integer, CStr(.pedane))
                    aggiungi_parametro(cmd_carico, "@collitot", OleDbType.Double, CStr(.colli_totali))
                    aggiungi_parametro(cmd_carico, "@fkivart", OleDbType.Integer, CStr(.fk_iva))
                    aggiungi_parametro(cmd_carico, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(cmd_carico, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(cmd_carico, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(cmd_carico, "@contatorebilancia", OleDbType.Integer, CStr(.numero_bilancia))
                    aggiungi_parametro(cmd_carico, "@autofattura1", OleDbType.Boolean, CStr(.autofattura))
                    aggiungi_parametro(cmd_carico, "@fattura1", OleDbType.Boolean, CStr(.fattura))

                    ' The harvest date is stored when IsDate accepts it and replaced by DBNull
                    ' otherwise, still in the @dataraccolta slot.
                    If IsDate(.data_raccolta) Then
                        aggiungi_parametro(cmd_carico, "@dataraccolta", OleDbType.Date, CStr(.data_raccolta))
                    Else
                        cmd_carico.Parameters.AddWithValue("@dataraccolta", System.DBNull.Value)
                    End If

                    aggiungi_parametro(cmd_carico, "@qtamol", OleDbType.Double, CStr(.qta_molita))
                    aggiungi_parametro(cmd_carico, "@qtadamol", OleDbType.Double, CStr(.qta_da_molire))
                    aggiungi_parametro(cmd_carico, "@qtaolio", OleDbType.Double, CStr(.qta_olio))
                    aggiungi_parametro(cmd_carico, "@qtasansa", OleDbType.Double, CStr(.qta_sansa))
                    aggiungi_parametro(cmd_carico, "@qtaacqua", OleDbType.Double, CStr(.qta_acqua))
                    aggiungi_parametro(cmd_carico, "@fklinea", OleDbType.Integer, CStr(.fk_linea_lavorazione))
                    aggiungi_parametro(cmd_carico, "@idop_causale", OleDbType.Integer, CStr(.cod_operazione_causale))
                    aggiungi_parametro(cmd_carico, "@resa_olio_1", OleDbType.Double, CStr(.resa_olio))
                    aggiungi_parametro(cmd_carico, "@resa_sansa_1", OleDbType.Double, CStr(.resa_sansa))
                    aggiungi_parametro(cmd_carico, "@resa_acqua_1", OleDbType.Double, CStr(.resa_acqua))
                    aggiungi_parametro(cmd_carico, "@idtracciamol", OleDbType.Integer, CStr(.id_traccia_molitura))
                    aggiungi_parametro(cmd_carico, "@emricv", OleDbType.Boolean, CStr(.emette_ricevuta))
                    aggiungi_parametro(cmd_carico, "@fkrecmol", OleDbType.Integer, CStr(.fkrecipiente_per_molitura))
                    aggiungi_parametro(cmd_carico, "@fktrasp11", OleDbType.Integer, CStr(.fk_trasportatore))
                    ' Date-only text for dataop1, with the time part dropped as on the outgoing
                    ' side.
                    aggiungi_parametro(cmd_carico, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmd_carico, "@colore", OleDbType.VarChar, .colore & "")
                    aggiungi_parametro(cmd_carico, "@taglia", OleDbType.VarChar, .taglia & "")
                    aggiungi_parametro(cmd_carico, "@barcode1", OleDbType.VarChar, .barcode & "")
                    aggiungi_parametro(cmd_carico, "@fktracciaimb", OleDbType.Integer, CStr(.fktracciaimballi))
                    aggiungi_parametro(cmd_carico, "@confezionato", OleDbType.Boolean, CStr(.confezionato))
                    aggiungi_parametro(cmd_carico, "@caricoimb", OleDbType.Double, CStr(.carico_imballi))
                    aggiungi_parametro(cmd_carico, "@scaricoimb", OleDbType.Double, CStr(.scarico_imballi))

                    If IsDate(.data_certificato) Then
                        aggiungi_parametro(cmd_carico, "@datacert", OleDbType.Date, CStr(.data_certificato))
                    Else
                        cmd_carico.Parameters.AddWithValue("@datacert", System.DBNull.Value)
                    End If

                    aggiungi_parametro(cmd_carico, "@numerocert", OleDbType.VarChar, .numero_certificato & "")
                    aggiungi_parametro(cmd_carico, "@coldal", OleDbType.VarChar, .serie_collarini_dal & "")
                    aggiungi_parametro(cmd_carico, "@colal", OleDbType.VarChar, .serie_collarini_al & "")
                    aggiungi_parametro(cmd_carico, "@capctconf", OleDbType.Double, CStr(.capacita_confezione))
                    aggiungi_parametro(cmd_carico, "@codusc", OleDbType.VarChar, .codice_uscita_operzione_da_magazzino & "")
                    aggiungi_parametro(cmd_carico, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")
                    ' Row key for the incoming UPDATE, followed by the WHERE copy of @anno.
                    aggiungi_parametro(cmd_carico, "@id_magazzino", OleDbType.Integer, CStr(.id_magazzino))
                    aggiungi_parametro(cmd_carico, "@anno", OleDbType.Integer, CStr(.anno))

                    cmd_carico.CommandText = query
                    cmd_carico.Transaction = trans
                    ' Runs within trans. A failure here jumps to Catch, whose rollback also
                    ' discards the outgoing UPDATE.
                    cmd_carico.ExecuteNonQuery()
                    cmd_carico.Dispose()
                    cmd_carico = Nothing
                End With
            End If

            ' The commit is reached only after both phases have passed or overridden their checks
            ' and executed, which makes the two row updates durable together.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            ' The connection is closed and disposed only after the commit, since closing it with
            ' the transaction still pending would end that transaction without committing.
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ' The only exit that yields True.
            Return True
        Catch ex As Exception
            ' Rolls back whichever UPDATE has already run, then closes and releases the
            ' connection.
            trans.Rollback()
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ' Keeps the result False, since the function carries on past this block and returns
            ' the function-name variable.
            aggiornamento_record = False
            ' The error text is shown to the user and not rethrown, so a caller sees only the
            ' False result and no exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

    End Function


End Class
