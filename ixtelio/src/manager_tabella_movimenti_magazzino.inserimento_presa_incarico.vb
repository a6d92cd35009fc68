Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' Records a third-party milling in the magazzino table. It inserts up to four new movements
    ''' (olives out; oil, pomace and water in), then updates each movement in obj with its milling
    ''' results, all in one transaction. It returns True only after commit. On a -1 record number,
    ''' an id/anno pair already present, or any exception, it shows a message box and returns False
    ''' with nothing committed.
    ''' </summary>
    Public Function inserimento_molitura_conto_terzi_presa_incarico(ByVal objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' query is not declared in this method. It is reset here and reassigned before every
        ' command, so after the call it holds the last statement run.
        query = ""
        ' risultato is only what the two Return statements hand back, the one in the Catch and the
        ' one after End Try. The early Exit Function paths do not return it. In Visual Basic, Exit
        ' Function returns the function's own implicit result, which nothing in this method
        ' assigns, so it keeps the Boolean default of False. Changing risultato before one of
        ' those exits therefore does not change what the caller receives.
        Dim risultato As Boolean = False
        '----------INIZIO TRANSAZIONE------------
        Dim trans As OleDbTransaction = Nothing
        ' trans and conn are declared outside the Try so the Catch can still reach them. By
        ' testing each for Nothing, the Catch decides whether there is a transaction to roll back
        ' and a connection to close.
        Dim conn As OleDbConnection = Nothing
        ' Every step from creating the connection to the commit sits in this one Try. An exception
        ' at any step, including inside verifica_id or aggiungi_parametro, reaches the same Catch,
        ' which rolls back, closes the connection and gives a False result.
        Try

            ' Each call opens its own connection and closes it on the success path and on the
            ' early exits.
            conn = New OleDbConnection()
            ' stringa_di_connesione is not declared in this method. Whatever value it holds when
            ' the call starts decides where all the inserts, the duplicate checks and the updates
            ' are sent.
            conn.ConnectionString = stringa_di_connesione
            ' Open is the first step that can fail on a bad connection string or an unreachable
            ' data source. At that point trans is still Nothing, so the Catch only closes and
            ' disposes the connection object and shows the error text.
            conn.Open()

            ' All inserts and updates below share this one connection and transaction. verifica_id
            ' is handed the same pair, so its check runs inside the transaction too. At
            ' ReadUncommitted, reads can include rows that other transactions have written but not
            ' yet committed.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Each of the four records is optional: Nothing skips both its check and its insert.
            ' The order is olives out, then oil, pomace and water in, then the updates of the
            ' milled batches in obj.
            If Not IsNothing(objscarico_olive) Then
                ' A value of -1 is treated as a failed record counter, as the message says. The
                ' whole operation stops before any part of this record is written.
                If objscarico_olive.id_magazzino = -1 Then
                    ' MsgBox is modal and runs before the cleanup lines below it. While the box
                    ' waits for the user, the connection stays open and the transaction stays
                    ' pending. For the later records this means rows already inserted in this call
                    ' are held uncommitted until the box is dismissed.
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    ' Leaving here returns False before Commit is ever reached, because Commit
                    ' runs only after all inserts and updates. The transaction object is dropped
                    ' and the connection closed. The caller sees only the False result after the
                    ' message box.
                    trans = Nothing
                    ' OleDbConnection.Close rolls back any transaction still pending on the
                    ' connection. That is what undoes rows inserted earlier in this call when a
                    ' later record stops at one of these exits. Rollback is never called on these
                    ' paths, and setting trans to Nothing only drops the reference.
                    conn.Close()
                    conn = Nothing
                    risultato = False
                    ' Exit Function leaves the Try normally, so the Catch does not run on this
                    ' path. The undo of earlier work depends entirely on the Close call above.
                    Exit Function
                Else
                    ' verifica_id returns True when this id_magazzino/anno pair is free, and only
                    ' then does the insert run; a taken pair shows "Indice già inserito" and
                    ' stops. Each record is checked just before its own insert. So a stop on
                    ' a later record happens after the earlier inserts have already run in the
                    ' uncommitted transaction.
                    If verifica_id("magazzino", "id_magazzino", "anno", objscarico_olive.id_magazzino, objscarico_olive.anno, conn, trans) = True Then
                        ' A new command is built for every insert, so no parameters from an
                        ' earlier record remain in its collection. Reusing one command would
                        ' append these parameters after the previous record's and break the
                        ' positional match with the column list.
                        Dim cmd As New OleDbCommand
                        ' Only the connection is set at this point; the transaction is attached
                        ' just before execution. Both must be in place by the time ExecuteNonQuery
                        ' runs, and the parameters and the text may be added in any order before
                        ' that.
                        cmd.Connection = conn

                        ' This statement lists 81 columns, and the block below adds 81 parameters.
                        ' The oil, pomace and water statements list the same columns without the
                        ' last one, 80 in all. Placeholder names copy the column names, but
                        ' several bound properties are named differently: annotazione takes
                        ' annotazioni, cod_lotto takes codice_lotto and contatorebilancia takes
                        ' numero_bilancia. Match them by position, not by spelling.
                        query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1,fktracciaimb) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1,@fktracciaimb)"
                        ' Inside this With block, a leading dot reads a member of
                        ' objscarico_olive. Each of the four insert blocks reads its own record
                        ' this way, so the parameter lines can look identical across blocks while
                        ' drawing from different objects.
                        With objscarico_olive

                            ' OLE DB binds these parameters by position, not by name. The calls
                            ' below must follow the exact column order of the INSERT. Moving,
                            ' adding or dropping one call shifts every later value into the wrong
                            ' column, and no error is raised as long as the types still convert.
                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                            ' Concatenating with "" turns a Nothing string into an empty string,
                            ' so text columns receive "" rather than a null parameter.
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, .um & "")
                            ' carico and scarico are separate columns, each bound from its own
                            ' property. Nothing here derives one from the other or checks that
                            ' only one of them is non-zero.
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, .scarico)
                            ' prezzo_netto and iva are bound as Double values taken from the
                            ' record. No rounding or recomputation from other fields happens in
                            ' this method.
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, .iva)
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                            ' fk_testata_documento and fk_rigo_documento are written as the record
                            ' holds them. This method does not check that they refer to existing
                            ' document rows.
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                            ' A value that IsDate rejects is stored as NULL instead of raising a
                            ' conversion error. data_operazione has no such guard and is always
                            ' passed as is.
                            If IsDate(.data_documento) Then
                                ' IsDate judges the value under the current regional settings.
                                ' Whether a text value counts as a date can therefore differ
                                ' between machines, and with it whether the data column receives a
                                ' date or NULL.
                                aggiungi_parametro(cmd, "@data", OleDbType.Date, .data_documento)
                            Else
                                ' Whichever branch runs, exactly one parameter must be added here.
                                ' Otherwise every later parameter moves one position.
                                cmd.Parameters.AddWithValue("@data", DBNull.Value)
                            End If

                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, .fk_listino)
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                            ' fk_magazzino is not the same field as id_magazzino. id_magazzino,
                            ' together with anno, is the key used by the duplicate check and by
                            ' the later updates. fk_magazzino is only copied into its own column.
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                            ' The three SIAN-related columns differ in type. fk_catsian and
                            ' fk_orsian are bound as Integer. fk_orspecsian, despite its fk
                            ' prefix, is bound as text from descrizione_origine_specifica_sian.
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                            ' Boolean and numeric parameters get no & "" step. Only text columns
                            ' are guarded that way against Nothing.
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, .prima_spremitura)
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, .estratto_freddo)
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, .biologico)
                            ' fk_cultivar, fk_registro and fk_recipiente are bound as Integer.
                            ' This method does no lookup against the tables they refer to, so any
                            ' value is written as it comes.
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, .fk_registro)
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                            ' & "" only replaces Nothing with an empty string. An empty or blank
                            ' annata or lotto_carico passes through as it is, and no trimming is
                            ' done.
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, .annata & "")
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                            ' fk_recdest and fk_magdest are filled from fk_rec_destinazione and
                            ' fk_idmagazzino_destinazione. The short column names and the long
                            ' property names line up only by their position in the list.
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                            ' nop is filled from numero_operazione, and nopsian, a few columns
                            ' later, from numero_operazioni_sian. These are two distinct
                            ' properties, easy to swap when editing the list.
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                            ' fkcommittente is bound as an Integer key, while codice_committente
                            ' and denominazione_committente further down are bound as text copies.
                            ' The method does not check that the three agree with each other.
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                            ' ctz and incvz are Boolean columns fed from conto_terzi and
                            ' in_conversione. No value here is derived from the committente
                            ' fields.
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, .conto_terzi)
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, .in_conversione)
                            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                            ' ivato, pagato and fatturato are three independent Boolean columns;
                            ' prezzo_ivato feeds ivato. None of them is computed from the price
                            ' fields above.
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, .pagato)
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, .fatturato)
                            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, .fkfondo)
                            ' molite is written here when the row is inserted. The UPDATE loop
                            ' later writes molite on the rows listed in obj, which are other rows
                            ' unless an id_magazzino/anno pair in obj matches one of the rows just
                            ' inserted.
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, .molite)
                            ' idltrec and idltrecdest are bound as text, although most id and fk
                            ' columns around them are Integer.
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, .fkimballo)
                            ' collic, collis and collitot are Double, while pdne is Integer.
                            ' collitot comes from colli_totali and is not computed from
                            ' colli_carico and colli_scarico.
                            aggiungi_parametro(cmd, "@collic", OleDbType.Double, .colli_carico)
                            aggiungi_parametro(cmd, "@collis", OleDbType.Double, .colli_scarico)
                            aggiungi_parametro(cmd, "@pdne", OleDbType.Integer, .pedane)
                            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, .colli_totali)

                            ' Each row has two VAT columns. iva, above, is a Double taken from
                            ' iva, while fkivart is an Integer taken from fk_iva.
                            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, .fk_iva)
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, .posizione & "")
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, .targa & "")
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, .bilancia & "")
                            ' contatorebilancia is an Integer from numero_bilancia, while bilancia
                            ' just above is text from bilancia.
                            aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, .autofattura)
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, .fattura)
                            ' The harvest date follows the same rule as the document date. A
                            ' record without a valid one is still inserted, with NULL in
                            ' dataraccolta.
                            If IsDate(.data_raccolta) Then
                                aggiungi_parametro(cmd, "@dataraccolta", OleDbType.Date, .data_raccolta)
                            Else
                                cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                            ' qtamol and qtadamol come from qta_molita and qta_da_molire. Neither
                            ' is derived from the other here, so keeping them consistent is the
                            ' caller's job.
                            aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, .qta_molita)
                            aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, .qta_da_molire)
                            ' qtaolio, qtasansa and qtaacqua are set here on insert. The UPDATE
                            ' loop sets the same three columns again, but only on the rows listed
                            ' in obj.
                            aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, .qta_olio)
                            aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, .qta_sansa)
                            aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, .qta_acqua)
                            aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                            aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                            ' The three resa columns are stored as the record carries them.
                            ' Nothing in this method computes them from the quantity columns.
                            aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                            aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                            aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                            ' idtracciamol is set from id_traccia_molitura on insert. The UPDATE
                            ' loop also writes this column on each row in obj, from that item's
                            ' own id_traccia_molitura.
                            aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                            ' dataop1 receives data_operazione as day/month/year text, while
                            ' @data_operazione above receives the value itself. Both columns are
                            ' filled from the same field.
                            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                            ' Only the olive insert names the fktracciaimb column, and it always
                            ' writes 0 there. The oil, pomace and water queries leave that column
                            ' out, so their parameter lists end at @dataop1.
                            aggiungi_parametro(cmd, "@fktracciaimb", OleDbType.Integer, 0)

                        End With
                        ' The text is assigned after the parameters. What matters for binding is
                        ' the order of the parameters, not when CommandText is set, as long as it
                        ' is set before execution.
                        cmd.CommandText = query
                        ' The connection has a pending transaction, so OleDbCommand refuses to
                        ' execute unless Transaction is set to it.
                        cmd.Transaction = trans
                        ' Any failure here, for example a value the provider cannot convert, jumps
                        ' to the Catch. The Catch rolls back everything this call has done so far.
                        cmd.ExecuteNonQuery()

                        ' Disposing the command does not affect the row it wrote. That row stays
                        ' pending in the transaction, which this method owns and which outlives
                        ' each command.
                        cmd.Dispose()
                        cmd = Nothing
                    Else
                        ' If the olive record reaches this message, nothing has been written yet.
                        ' For a later record the same message also discards, through the Close
                        ' below, the rows inserted before it in this call.
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        trans = Nothing
                        conn.Close()
                        conn = Nothing
                        risultato = False
                        Exit Function
                    End If
                End If
            End If
            ' This runs the same checks and insert as the olive record. The query here omits
            ' fktracciaimb, and scarico is fixed to 0.
            If Not IsNothing(objcarico_olio) Then
                ' A -1 here stops the call even when the olive row has already been inserted
                ' above. That pending row is undone when the connection is closed on this path.
                If objcarico_olio.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    trans = Nothing
                    conn.Close()
                    conn = Nothing
                    risultato = False
                    Exit Function
                Else
                    ' When an olive record was given, this check runs after the olive row has gone
                    ' in, with that row already pending in the same transaction and on the same
                    ' connection.
                    If verifica_id("magazzino", "id_magazzino", "anno", objcarico_olio.id_magazzino, objcarico_olio.anno, conn, trans) = True Then
                        Dim cmd As New OleDbCommand
                        cmd.Connection = conn

                        query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                        With objcarico_olio

                            ' Apart from the fixed scarico and the missing fktracciaimb, this list
                            ' binds the same properties in the same order as the olive list. A
                            ' change to one list normally belongs in all four.
                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, .um & "")
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                            ' The oil row always writes scarico as 0, whatever objcarico_olio
                            ' carries. The olive, pomace and water rows pass their own scarico
                            ' value.
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, 0)
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, .iva)
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                            ' The document date here is guarded in the same way as in the olive
                            ' block, so an oil record without a valid data_documento is inserted
                            ' with NULL in data.
                            If IsDate(.data_documento) Then
                                aggiungi_parametro(cmd, "@data", OleDbType.Date, .data_documento)
                            Else
                                cmd.Parameters.AddWithValue("@data", DBNull.Value)
                            End If

                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, .fk_listino)
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, .prima_spremitura)
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, .estratto_freddo)
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, .biologico)
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, .fk_registro)
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, .annata & "")
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                            ' data_operazione is bound twice in this list: here as the value
                            ' itself, and at the end as dd/MM/yyyy text for dataop1. A change to
                            ' how one is filled should keep the other consistent.
                            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, .conto_terzi)
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, .in_conversione)
                            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, .pagato)
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, .fatturato)
                            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, .fkfondo)
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, .molite)
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, .fkimballo)
                            aggiungi_parametro(cmd, "@collic", OleDbType.Double, .colli_carico)
                            aggiungi_parametro(cmd, "@collis", OleDbType.Double, .colli_scarico)
                            aggiungi_parametro(cmd, "@pdne", OleDbType.Integer, .pedane)
                            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, .colli_totali)

                            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, .fk_iva)
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, .posizione & "")
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, .targa & "")
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, .bilancia & "")
                            aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, .autofattura)
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, .fattura)
                            ' Whichever branch runs, dataraccolta gets exactly one parameter. That
                            ' keeps the ten quantity and resa parameters after it in line with
                            ' their columns.
                            If IsDate(.data_raccolta) Then
                                aggiungi_parametro(cmd, "@dataraccolta", OleDbType.Date, .data_raccolta)
                            Else
                                cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                            aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, .qta_molita)
                            aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, .qta_da_molire)
                            aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, .qta_olio)
                            aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, .qta_sansa)
                            aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, .qta_acqua)
                            aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                            aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                            aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                            aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                            aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                            aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                            ' This is the 80th and last parameter, matching dataop1, the last
                            ' column of this shorter list. Adding a parameter after it without
                            ' adding a column makes the two counts differ.
                            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))


                        End With
                        cmd.CommandText = query
                        cmd.Transaction = trans
                        ' The oil insert runs in the same transaction as the olive insert. If it
                        ' throws, the Catch rolls back both rows.
                        cmd.ExecuteNonQuery()

                        cmd.Dispose()
                        cmd = Nothing
                    Else
                        ' Here the olive row, if one was inserted, is still pending and is
                        ' discarded by the Close below.
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        trans = Nothing
                        conn.Close()
                        conn = Nothing
                        risultato = False
                        Exit Function
                    End If
                End If
            End If
            ' This follows the same flow as the oil record, except that scarico comes from the
            ' object.
            If Not IsNothing(objcarico_sansa) Then
                ' A -1 on the pomace record stops the call after up to two pending inserts, olive
                ' and oil, which the Close then undoes.
                If objcarico_sansa.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    trans = Nothing
                    conn.Close()
                    conn = Nothing
                    risultato = False
                    Exit Function
                Else

                    'IMPLEMENTO INSERIMENTO SANSA
                    If verifica_id("magazzino", "id_magazzino", "anno", objcarico_sansa.id_magazzino, objcarico_sansa.anno, conn, trans) = True Then
                        Dim cmd As New OleDbCommand
                        cmd.Connection = conn

                        ' The column list is identical to the oil statement. In the bound values,
                        ' the only difference is that scarico comes from objcarico_sansa instead
                        ' of a fixed 0.
                        query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                        With objcarico_sansa

                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, .um & "")
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                            ' Unlike the oil block, scarico is read here from the pomace record
                            ' itself, so whatever the caller put in it is stored.
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, .scarico)
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, .iva)
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                            If IsDate(.data_documento) Then
                                aggiungi_parametro(cmd, "@data", OleDbType.Date, .data_documento)
                            Else
                                cmd.Parameters.AddWithValue("@data", DBNull.Value)
                            End If

                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, .fk_listino)
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, .prima_spremitura)
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, .estratto_freddo)
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, .biologico)
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, .fk_registro)
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, .annata & "")
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                            ' As in the other blocks, data_operazione is bound without an IsDate
                            ' guard, and it is also used for dataop1 at the end of this list.
                            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, .conto_terzi)
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, .in_conversione)
                            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, .pagato)
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, .fatturato)
                            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, .fkfondo)
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, .molite)
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, .fkimballo)
                            aggiungi_parametro(cmd, "@collic", OleDbType.Double, .colli_carico)
                            aggiungi_parametro(cmd, "@collis", OleDbType.Double, .colli_scarico)
                            aggiungi_parametro(cmd, "@pdne", OleDbType.Integer, .pedane)
                            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, .colli_totali)

                            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, .fk_iva)
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, .posizione & "")
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, .targa & "")
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, .bilancia & "")
                            aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, .autofattura)
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, .fattura)
                            If IsDate(.data_raccolta) Then
                                aggiungi_parametro(cmd, "@dataraccolta", OleDbType.Date, .data_raccolta)
                            Else
                                cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                            aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, .qta_molita)
                            aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, .qta_da_molire)
                            aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, .qta_olio)
                            aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, .qta_sansa)
                            aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, .qta_acqua)
                            aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                            aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                            aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                            aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                            aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                            aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))


                        End With
                        cmd.CommandText = query
                        cmd.Transaction = trans
                        ' If this insert fails, the Catch also rolls back the olive and oil rows,
                        ' because all of them share trans.
                        cmd.ExecuteNonQuery()

                        cmd.Dispose()
                        cmd = Nothing
                    Else
                        ' At this point up to two earlier rows, olive and oil, are pending; the
                        ' Close below discards them along with the rest of the call.
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        trans = Nothing
                        conn.Close()
                        conn = Nothing
                        risultato = False
                        Exit Function
                    End If
                End If
            End If

            ' This follows the same flow and uses the same column list as the pomace record.
            If Not IsNothing(objcarico_acqua) Then
                ' The water record is the last optional insert. After it, only the updates for obj
                ' remain before the commit.
                If objcarico_acqua.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    trans = Nothing
                    conn.Close()
                    conn = Nothing
                    risultato = False
                    Exit Function
                Else

                    ' IMPLEMENTO INSERIMENTO ACQUA
                    If verifica_id("magazzino", "id_magazzino", "anno", objcarico_acqua.id_magazzino, objcarico_acqua.anno, conn, trans) = True Then
                        Dim cmd As New OleDbCommand
                        cmd.Connection = conn

                        ' The text is the same as the pomace statement, 80 columns ending at
                        ' dataop1, without fktracciaimb.
                        query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                        With objcarico_acqua

                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, .um & "")
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                            ' As in the pomace block, scarico comes from the record itself, unlike
                            ' the oil block's fixed 0.
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, .scarico)
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, .iva)
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                            If IsDate(.data_documento) Then
                                aggiungi_parametro(cmd, "@data", OleDbType.Date, .data_documento)
                            Else
                                cmd.Parameters.AddWithValue("@data", DBNull.Value)
                            End If

                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, .fk_listino)
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, .prima_spremitura)
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, .estratto_freddo)
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, .biologico)
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, .fk_registro)
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, .annata & "")
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, .conto_terzi)
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, .in_conversione)
                            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, .pagato)
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, .fatturato)
                            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, .fkfondo)
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, .molite)
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, .fkimballo)
                            aggiungi_parametro(cmd, "@collic", OleDbType.Double, .colli_carico)
                            aggiungi_parametro(cmd, "@collis", OleDbType.Double, .colli_scarico)
                            aggiungi_parametro(cmd, "@pdne", OleDbType.Integer, .pedane)
                            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, .colli_totali)

                            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, .fk_iva)
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, .posizione & "")
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, .targa & "")
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, .bilancia & "")
                            aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, .autofattura)
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, .fattura)
                            If IsDate(.data_raccolta) Then
                                aggiungi_parametro(cmd, "@dataraccolta", OleDbType.Date, .data_raccolta)
                            Else
                                cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                            aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, .qta_molita)
                            aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, .qta_da_molire)
                            aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, .qta_olio)
                            aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, .qta_sansa)
                            aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, .qta_acqua)
                            aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                            aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                            aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                            aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                            aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                            aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))


                        End With
                        cmd.CommandText = query
                        cmd.Transaction = trans
                        ' Once this succeeds, every insert the caller asked for is pending. None
                        ' of them becomes permanent until the commit after the update loop.
                        cmd.ExecuteNonQuery()

                        cmd.Dispose()
                        cmd = Nothing
                    Else
                        ' Up to three earlier rows, olive, oil and pomace, are pending here, and
                        ' closing the connection below discards them.
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        trans = Nothing
                        conn.Close()
                        conn = Nothing
                        risultato = False
                        Exit Function
                    End If
                End If
            End If

            ' obj must not be Nothing, because obj.Count would throw. The Catch would then roll
            ' back the inserts already done, and the method returns False. An empty list runs no
            ' updates, and the inserts are still committed.
            For i = 0 To obj.Count - 1
                ' Each list item gets its own command, for the same reason as the inserts: a
                ' reused command would still hold the previous item's parameters.
                Dim cmd As New OleDbCommand
                cmd.Connection = conn
                ' Rows are addressed by id_magazzino together with anno, the same pair verifica_id
                ' checks before each insert. An id is therefore only unique within its year.
                query = "UPDATE magazzino SET molite=@molite,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,fkrecmol=@fkrecmol,datamol=@datamol,idltrec=@idltrec,idtracciamol=@idtracciamol,rifcodmol=@rifcodmol,fkartmol=@fkartmol,annatamol=@annatamol WHERE id_magazzino=@id_magazzino AND anno=@anno"
                Dim objmovimento As List(Of tabella_movimenti_magazzino) = obj


                ' Only these twelve columns change on each batch row; the rest of the row keeps
                ' its stored values.
                aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, obj(i).molite)
                aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, obj(i).qta_olio)
                aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, obj(i).qta_sansa)
                aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, obj(i).qta_acqua)
                ' fklinea takes fk_linea_lavorazione, the same property the inserts use for that
                ' column.
                aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, obj(i).fk_linea_lavorazione)

                ' fkrecmol, datamol, rifcodmol, fkartmol and annatamol are written only by this
                ' UPDATE. The INSERT statements above do not list them, so the rows inserted in
                ' this call get whatever the table supplies for those columns.
                aggiungi_parametro(cmd, "@fkrecmol", OleDbType.Integer, obj(i).fkrecipiente_per_molitura)
                ' A batch without a valid milling date gets NULL in datamol instead of failing the
                ' whole transaction.
                If IsDate(obj(i).data_molitura) Then
                    aggiungi_parametro(cmd, "@datamol", OleDbType.Date, obj(i).data_molitura)
                Else
                    cmd.Parameters.AddWithValue("@datamol", DBNull.Value)
                End If
                ' idltrec is overwritten from the list item, and a Nothing value becomes an empty
                ' string.
                aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, obj(i).idlottorec & "")

                aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, obj(i).id_traccia_molitura)
                ' riferimento_codice_molitura is bound as an Integer into rifcodmol, and
                ' fkarticolo_molitura below goes into fkartmol the same way.
                aggiungi_parametro(cmd, "@rifcodmol", OleDbType.Integer, obj(i).riferimento_codice_molitura)

                aggiungi_parametro(cmd, "@fkartmol", OleDbType.Integer, obj(i).fkarticolo_molitura)
                ' annatamol is text, and & "" turns a Nothing annata_molitura into an empty string
                ' rather than NULL.
                aggiungi_parametro(cmd, "@annatamol", OleDbType.VarChar, obj(i).annata_molitura & "")

                ' These two go last because they fill the WHERE clause, which follows the SET list
                ' in the query text. Positional binding requires the same order.
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj(i).id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj(i).anno)

                cmd.CommandText = query
                ' The updates join the same transaction as the inserts. If any update fails, the
                ' inserts are rolled back as well, so the rows in obj and the new movements are
                ' saved together or not at all.
                cmd.Transaction = trans
                ' The affected row count is not read. An id_magazzino/anno pair that matches no
                ' row changes nothing and does not stop the commit.
                cmd.ExecuteNonQuery()
                ' Disposing each command inside the loop releases it before the next item. The
                ' update it ran stays pending until the commit.
                cmd.Dispose()
                cmd = Nothing
                objmovimento = Nothing
            Next


            ' Commit is the only point where any of the inserts and updates become permanent.
            ' Every earlier exit and every exception leaves them uncommitted.
            trans.Commit()
            ' Disposing after Commit only releases the transaction object. The committed changes
            ' are not affected.
            trans.Dispose()
            trans = Nothing
            ' The connection is closed and disposed before risultato becomes True. Nothing from it
            ' is kept between calls, and the next call opens a new one.
            conn.Close()
            conn.Dispose()
            conn = Nothing

            ' True is set only after the commit and the connection close have both completed.
            risultato = True
        Catch ex As Exception
            ' trans is still Nothing when the failure happens before BeginTransaction, for example
            ' while opening the connection. In that case there is nothing to roll back.
            If trans IsNot Nothing Then
                ' Rollback undoes every insert and update that ran in this call, before the
                ' connection is closed. If Rollback itself throws, that new exception leaves the
                ' Catch, and no message box is shown.
                trans.Rollback()
            End If
            ' conn is Nothing here only when the constructor itself failed. After any later
            ' failure it is closed and disposed here.
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
                conn = Nothing
            End If
            ' Setting risultato to False here is what the Return below hands back, unlike the Exit
            ' Function paths, which return the implicit result.
            risultato = False
            ' The message is shown here and the exception is not rethrown, so the caller sees only
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Returning from inside the Catch means the final Return after End Try is reached only
            ' when the Try finished without an exception.
            Return risultato
        End Try
        ' This is reached only on the success path, where risultato has just been set to True
        ' after the commit and the connection close.
        Return risultato
    End Function

End Class
