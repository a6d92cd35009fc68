' Records a third-party milling operation in the magazzino table as a single transaction on a
' fresh OleDb connection. The five optional movement records are handled in the fixed order
' objscarico_olive, objscarico_olio, objcarico_olio, objcarico_sansa, objcarico_acqua. Each one
' gets a -1 key check and a verifica_id check before it is inserted. Every row in the list is then
' updated in place with milling results, and the commit comes only after all these commands have
' run. A failed key check shows a message and returns False without committing, while any
' exception rolls back, shows its message and returns False.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' inserimento molitura conto terzi
    ''' </summary>
    Public Function inserimento_molitura_conto_terzi(objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objscarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' query is not a local of this method, so it keeps whichever SQL text was assigned last.
        ' Each block below assigns its own statement before building the command that uses it, so
        ' nothing depends on the value it had before the call.
        query = ""
        ' Starts as False and becomes True only after the commit and cleanup at the end of the Try
        ' block. Every early exit and every failure therefore ends with a False result.
        Dim risposta As Boolean = False
        query = ""
        ' Declared and set to Nothing outside the Try so the Catch can test both. If Open or
        ' BeginTransaction throws, transazione is still Nothing and no rollback is attempted.
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            ' Every call opens its own connection from the connection string held in
            ' stringa_di_connesione. No connection is shared with other methods, so this method's
            ' transaction covers only the commands issued below.
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' All inserts and updates below run in this one transaction, which is why every
            ' command has its Transaction property set. ReadUncommitted is the isolation level
            ' requested from the provider.
            transazione = connessione.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' Each movement record is optional, and Nothing skips its whole block. A call can
            ' therefore insert anywhere from zero to five rows before the update loop, and passing
            ' all five as Nothing only performs the updates.
            If IsNothing(objscarico_olive) = False Then
                ' An id_magazzino of -1 is rejected before any database lookup, with the 'Errore
                ' contatore record' message. Every optional record gets this same check before its
                ' key is looked up.
                If objscarico_olive.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    ' On this path transazione is dropped with neither Commit nor Rollback, and
                    ' the connection is closed. Rows inserted earlier in this call are never
                    ' committed by this method.
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    ' Exit Function skips Return risposta and yields the function's implicit
                    ' Boolean result, which is False, so the caller sees the same value as on the
                    ' Catch path.
                    Exit Function
                End If
                ' verifica_id receives the table name, the key and year column names, this
                ' record's id_magazzino and anno, and the open connection and transaction. A False
                ' result ends the call with 'Indice già inserito'. It runs after any earlier block
                ' of this call has already executed its insert on the same transaction.
                If verifica_id("magazzino", "id_magazzino", "anno", objscarico_olive.id_magazzino, objscarico_olive.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                ' A new command is built for each record, so no parameter from one record carries
                ' over into the next. It is bound to the open connection here and to the
                ' transaction just before execution.
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                ' OleDb binds parameters by position, not by name, so the @ names only help the
                ' reader. The parameters added below must follow exactly the order of the
                ' placeholders in VALUES. Only this statement names fktracciaimb, as its last
                ' column; the later INSERTs in this method leave it out.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1,fktracciaimb) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1,@fktracciaimb)"
                With objscarico_olive
                    ' The order of these calls is the binding order. Inserting, removing or moving
                    ' one call shifts every later value into the wrong column, or fails if the
                    ' types don't fit.
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    ' Concatenating with an empty string turns a Nothing string into "", so text
                    ' columns receive an empty value rather than a null. A missing
                    ' denominazione_anagrafica, for example, is stored as "".
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' For this record both quantities come straight from the object. The two oil
                    ' records below differ: each forces one of the two quantities to zero.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    ' The row date is the object's data_documento field, checked with IsDate so
                    ' only a value it accepts is sent as a date.
                    If IsDate(.data_documento) = True Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        ' A rejected date is added through AddWithValue with DBNull, bypassing
                        ' aggiungi_parametro. The null still occupies the @data slot, so the
                        ' positional order of the following parameters is kept.
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    ' The annotazione column takes the object's annotazioni field. The column
                    ' names and field names differ throughout this list, so the pairing must be
                    ' read from these calls, not from the names.
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    ' The category and origin keys are integers, while the specific origin goes
                    ' into fk_orspecsian as text from descrizione_origine_specifica_sian, despite
                    ' the column's fk prefix.
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    ' The Boolean flags are copied as they are; this method derives none of them
                    ' from other fields.
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    ' @data_operazione receives the full value of data_operazione. @dataop1, near
                    ' the end of the list, receives the same value reduced to day, month and year
                    ' text.
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    ' numero_operazione and numero_operazioni_sian are written as given. This
                    ' method assigns no sequence numbers, so their uniqueness, if needed, is the
                    ' caller's concern.
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    ' conto_terzi is copied from the object and not forced True here, even though
                    ' the whole call records a third-party milling. The flag on each row is
                    ' whatever the caller set.
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    ' The packages-in, packages-out and total-packages columns are Doubles while
                    ' pedane is an Integer. Fractional package counts are stored as given, but a
                    ' fractional pedane value has to be converted to fit the Integer type.
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    ' The harvest date follows the same rule as @data. A value IsDate rejects
                    ' becomes DBNull in its own positional slot.
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    ' The quantities and yields are copied from the object as given; this method
                    ' computes none of them. Any consistency between the milled quantity and the
                    ' oil, pomace and water amounts is up to the caller.
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    ' fk_linea_lavorazione, the processing line, is written on the inserted rows
                    ' here and again on the updated rows in the loop below, so both sides of the
                    ' operation can carry the same line.
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' The operation date is passed as text formatted day/month/year, so any time
                    ' of day is dropped. For a data_operazione at 14:30, @data_operazione carries
                    ' 14:30 while this parameter carries only the day, month and year. The text is
                    ' handed over with the Date type, so turning it back into a date is left to
                    ' aggiungi_parametro or the provider.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    ' fktracciaimb is always written as 0 for the objscarico_olive row. The other
                    ' four INSERTs don't name the column, so their rows get whatever the table
                    ' itself supplies for it.
                    aggiungi_parametro(comando, "@fktracciaimb", OleDbType.Integer, 0)
                End With
                ' CommandText is set only after all parameters are added. That order causes no
                ' problem, because nothing is sent to the database until ExecuteNonQuery.
                comando.CommandText = (query)
                ' The command must be enlisted. ADO.NET refuses to execute a command on a
                ' connection with a pending local transaction unless the command's Transaction is
                ' that transaction, so removing this line makes ExecuteNonQuery throw.
                comando.Transaction = transazione
                ' A failure here jumps to the Catch, which rolls back this insert together with
                ' everything executed earlier in the transaction.
                comando.ExecuteNonQuery()
                ' The command is disposed as soon as it has run; only the connection and the
                ' transaction live across blocks.
                comando.Dispose()
                comando = Nothing
            End If
            'scarico olio
            If IsNothing(objscarico_olio) = False Then
                If objscarico_olio.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                If verifica_id("magazzino", "id_magazzino", "anno", objscarico_olio.id_magazzino, objscarico_olio.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                ' A separate comando is declared inside this If block, so it cannot be confused
                ' with the disposed command of the previous block.
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                ' Uses the same column list as the first INSERT without fktracciaimb, so this
                ' command takes exactly one parameter fewer and ends with @dataop1.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                With objscarico_olio
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' carico is written as 0 whatever the object holds, so this row records only
                    ' an outgoing quantity. An object with carico 12 and scarico 40 is stored with
                    ' carico 0 and scarico 40.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, 0)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) = True Then
                        ' When data_documento passes IsDate it is bound with the Date type.
                        ' Otherwise the DBNull branch keeps the slot, exactly as for the first
                        ' record.
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' This is the last parameter, matching the last placeholder @dataop1. No
                    ' @fktracciaimb follows, because this INSERT doesn't name that column.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With
                comando.CommandText = (query)
                comando.Transaction = transazione
                ' Executes after the objscarico_olive insert, if any, inside the same uncommitted
                ' transaction. An exception here undoes both inserts in the Catch.
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If
            ' Processed third. Nothing here skips straight to the objcarico_sansa block, and the
            ' loop still runs afterwards.
            If IsNothing(objcarico_olio) = False Then
                If objcarico_olio.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                ' This key check is followed by another with identical arguments before the
                ' insert. Either one returning False ends the call with the same message and
                ' early-exit cleanup.
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_olio.id_magazzino, objcarico_olio.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_olio.id_magazzino, objcarico_olio.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                ' The command is built exactly as in the other blocks: connection now, transaction
                ' just before execution, disposal right after.
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                With objcarico_olio
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' This is the mirror of the objscarico_olio row: carico comes from the object
                    ' and scarico is forced to 0. An object with carico 350 and scarico 8 is
                    ' stored with carico 350 and scarico 0.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, 0)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    ' anno is half of the key that verifica_id checked, together with
                    ' id_magazzino, and the update loop below uses the same pair to find rows.
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) = True Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With
                comando.CommandText = (query)
                comando.Transaction = transazione
                ' If this insert fails, the rollback in the Catch also removes the two rows
                ' inserted before it in this call.
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If
            ' Processed fourth. Unlike the two oil rows, both carico and scarico are taken from
            ' the object, so the caller decides which side carries the quantity.
            If IsNothing(objcarico_sansa) = False Then
                ' The -1 check comes first, so a record without a usable key never reaches
                ' verifica_id or the insert.
                If objcarico_sansa.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_sansa.id_magazzino, objcarico_sansa.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                ' Same statement text as the other records apart from the first, so the parameter
                ' sequence below must match the objscarico_olio and objcarico_olio lists one for
                ' one.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                With objcarico_sansa
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' Both quantities are passed through. An object with carico 90 and scarico 0
                    ' stores exactly those values, and so does any other combination, including
                    ' both non-zero.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) = True Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With
                comando.CommandText = (query)
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If
            ' The last optional record. Like objcarico_sansa, its carico and scarico both come
            ' from the object unchanged.
            If IsNothing(objcarico_acqua) = False Then
                If objcarico_acqua.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                ' Checked only after the previous four blocks have run. By this point up to four
                ' rows of this call already sit in the uncommitted transaction, and a False here
                ' abandons them through the early exit.
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_acqua.id_magazzino, objcarico_acqua.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    risposta = False
                    Exit Function
                End If
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                With objcarico_acqua
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' Passed through as given, so the water row can be recorded on either side
                    ' depending on the object.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) = True Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With
                comando.CommandText = (query)
                comando.Transaction = transazione
                ' This is the last insert before the update loop. If it throws, every insert of
                ' this call is rolled back together.
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If
            ' Updates each existing row listed in obj, after all inserts and inside the same
            ' transaction. With an empty list the bounds are 0 To -1 and the body never runs; with
            ' three rows, i takes 0, 1 and 2.
            For i = 0 To obj.Count - 1
                ' A fresh command per row keeps its parameter collection limited to this row's
                ' fourteen values.
                Dim comando2 As New OleDbCommand
                comando2.Connection = connessione
                ' Writes twelve milling columns on the row identified by the pair id_magazzino and
                ' anno. The SET placeholders come first and the two key placeholders last, and the
                ' parameters must be added in that same order because OleDb binds by position.
                query = "UPDATE magazzino SET molite=@molite,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,fkrecmol=@fkrecmol,datamol=@datamol,idltrec=@idltrec,idtracciamol=@idtracciamol,rifcodmol=@rifcodmol,fkartmol=@fkartmol,annatamol=@annatamol WHERE id_magazzino=@id_magazzino AND anno=@anno"
                With obj
                    ' Each value is read through obj(i), so the With obj block adds nothing to
                    ' these lines.
                    aggiungi_parametro(comando2, "@molite", OleDbType.Boolean, obj(i).molite)
                    ' Oil, pomace and water quantities replace whatever the row held before; they
                    ' are not added to the stored values.
                    aggiungi_parametro(comando2, "@qtaolio", OleDbType.Double, obj(i).qta_olio)
                    aggiungi_parametro(comando2, "@qtasansa", OleDbType.Double, obj(i).qta_sansa)
                    aggiungi_parametro(comando2, "@qtaacqua", OleDbType.Double, obj(i).qta_acqua)
                    aggiungi_parametro(comando2, "@fklinea", OleDbType.Integer, obj(i).fk_linea_lavorazione)
                    ' fkrecmol, datamol, rifcodmol, fkartmol and annatamol are written only by
                    ' this UPDATE. None of the INSERTs above name these columns.
                    aggiungi_parametro(comando2, "@fkrecmol", OleDbType.Integer, obj(i).fkrecipiente_per_molitura)
                    ' A data_molitura that IsDate rejects sets datamol to DBNull instead of
                    ' leaving the stored value untouched, because the column is always part of the
                    ' SET list.
                    If IsDate(obj(i).data_molitura) = True Then
                        aggiungi_parametro(comando2, "@datamol", OleDbType.Date, obj(i).data_molitura)
                    Else
                        comando2.Parameters.AddWithValue("@datamol", DBNull.Value)
                    End If
                    ' idltrec is overwritten with an empty string when idlottorec is Nothing,
                    ' because of the concatenation with "".
                    aggiungi_parametro(comando2, "@idltrec", OleDbType.VarChar, obj(i).idlottorec & "")
                    ' id_traccia_molitura is also written on each inserted row through
                    ' @idtracciamol. Setting the same value on both lets the inserted movements
                    ' and the updated source rows be matched.
                    aggiungi_parametro(comando2, "@idtracciamol", OleDbType.Integer, obj(i).id_traccia_molitura)
                    aggiungi_parametro(comando2, "@rifcodmol", OleDbType.Integer, obj(i).riferimento_codice_molitura)
                    aggiungi_parametro(comando2, "@fkartmol", OleDbType.Integer, obj(i).fkarticolo_molitura)
                    aggiungi_parametro(comando2, "@annatamol", OleDbType.VarChar, obj(i).annata_molitura & "")
                    ' The key parameters go last to line up with the WHERE placeholders. Moving
                    ' either of them before a SET parameter would write the key into a data column
                    ' and match the wrong row.
                    aggiungi_parametro(comando2, "@id_magazzino", OleDbType.Integer, obj(i).id_magazzino)
                    aggiungi_parametro(comando2, "@anno", OleDbType.Integer, obj(i).anno)
                End With
                comando2.CommandText = (query)
                ' Enlisting is required here too, for the same reason as with the inserts. It also
                ' keeps these updates inside the same commit or rollback as the inserts.
                comando2.Transaction = transazione
                ' The affected-row count is not checked. A key that matches no row updates
                ' nothing, raises no error, and the loop moves on to the next element.
                comando2.ExecuteNonQuery()
                ' Disposed per row, so only one update command exists at a time however long the
                ' list is.
                comando2.Dispose()
                comando2 = Nothing
            Next
            ' The commit runs only after every insert and update has executed, so the whole
            ' milling operation becomes visible at once. Nothing in this call is committed
            ' earlier.
            transazione.Commit()
            ' Cleanup on the success path releases the transaction before closing the connection.
            ' If Commit itself throws, these lines are skipped and the Catch does the cleanup.
            transazione.Dispose()
            transazione = Nothing
            ' Closing and disposing here means the connection is never reused, and the next call
            ' opens a new one.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            ' Reached only after the commit and cleanup have succeeded.
            risposta = True
        Catch ex As Exception
            ' transazione is still Nothing when the failure happened before BeginTransaction, so a
            ' rollback is attempted only once a transaction exists. It undoes every insert and
            ' update this call executed.
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            ' Also covers failures in Open or BeginTransaction, where the connection object exists
            ' but no transaction does.
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            risposta = False
            ' The exception text is shown to the user instead of being rethrown, so callers see
            ' only the False result and never the exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Only the normal path and the Catch reach this line. The key-check exits leave earlier
        ' through Exit Function, also with False.
        Return risposta
    End Function

End Class
