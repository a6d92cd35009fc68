' Manages the recipienti table of an OleDb database written in Access SQL syntax (YESNO columns,
' #date# literals): it creates the table, validates and writes container records, and reads them
' back with stock computed from magazzino movements as SUM(carico)-SUM(scarico). Each public
' method opens its own connection from the string passed to the constructor. The private helpers
' giacenza, dettagli_record_mag, suggerisci_ultimo_lotto_caricato_al and data_ultima_operazione
' run on a connection the caller already holds open. Writes run in a transaction that is committed
' on success and rolled back in the Catch. Failures are mostly shown with MsgBox and reported to
' the caller as False, Nothing or -1.
Imports System.Data.OleDb
Public Class manager_tabella_recipienti
    ''' <summary>
    ''' Scratch SQL text shared by every method of the instance. Each method reassigns it, and
    ''' helpers called partway through a method (giacenza, data_ultima_operazione,
    ''' dettagli_record_mag) overwrite it again. For that reason each caller copies it into a
    ''' command's CommandText before invoking any such helper.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string stored by the constructor; every public method opens and closes its own
    ''' OleDbConnection from it.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the string; no connection is opened until a method needs one.
    ''' </summary>
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Issues a CREATE TABLE for recipienti and returns True only if ExecuteNonQuery completes. Any
    ''' exception, such as the table already existing, returns False without showing a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim cns As New OleDbConnection
        Try
            ' idrecipiente is a plain INTEGER key with no autonumber, so the id must arrive
            ' already set on insert; contatore_record hands out such numbers.
            query = "CREATE TABLE recipienti (" _
             & "idrecipiente INTEGER PRIMARY KEY," _
             & "dataregistrazione DATETIME," _
             & "fkmagazzino INTEGER," _
             & "codice VARCHAR(50)," _
             & "capacita DOUBLE," _
             & "affitto YESNO," _
             & "cfpiloc VARCHAR(50)," _
             & "datafinecontratto DATETIME," _
             & "espsian YESNO," _
             & "fkregistro INTEGER," _
             & "posizione INTEGER," _
             & "ums VARCHAR(50)," _
             & "idltrec1 VARCHAR(50)," _
             & "blocco YESNO," _
             & "nascrec YESNO)"
            Dim cmdc As OleDbCommand
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            cmdc = New OleDbCommand(query, cns)
            cmdc.ExecuteNonQuery()
            cmdc = Nothing
            cns.Close()
            cns = Nothing
            crea_tabella = True
        Catch ex As Exception
            ' The connection is closed on failure too; calling Close on a connection that never
            ' opened does not throw.
            If cns IsNot Nothing Then cns.Close()
            crea_tabella = False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when a required field is missing, the opposite of a pass flag: callers abort on
    ''' True. Only the first missing field is reported, checked in the order id, codice, magazzino,
    ''' capacità, then, for rented containers, the lessor's tax code and the contract end date.
    ''' Example: an empty codice together with capacita 0 produces a single 'codice' message and
    ''' returns True.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_recipienti) As Boolean
        campi_obbligatori = False
        ' 0 counts as unset for the numeric fields. A negative id such as -1 passes this check;
        ' inserimento_record tests for -1 separately.
        If obj.id_recipiente = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        ' In VB a Nothing string compares equal to "", so an unset code is caught here as well as
        ' an empty one.
        If obj.codice_recipiente = "" Then
            MsgBox("Campo codice obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        If obj.fk_magazzino = 0 Then
            MsgBox("Campo magazzino obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        ' Only exactly 0 is refused; a negative capacity passes this test.
        If obj.capacita = 0 Then
            MsgBox("Campo capacità obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        ' The lessor fields are required only when affitto is True; owned containers may leave
        ' them empty.
        If obj.affitto = True Then
            If obj.codfisc_locatore = "" Then
                MsgBox("Campo cod.Fisc/P.iva obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
                campi_obbligatori = True
                Exit Function
            End If
            ' Validity is decided by IsDate, so any value that is neither a date nor a string that
            ' parses as one is refused.
            If IsDate(obj.data_fine_contratto) = False Then
                MsgBox("Campo data fine contratto obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
                campi_obbligatori = True
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Validates the record, then inserts one row inside a transaction. Returns True after the
    ''' commit. On any exception it rolls back, disposes the command and connection, shows the error
    ''' and returns False.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_recipienti) As Boolean
        inserimento_record = False
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Exit Function
        End If
        ' -1 is the value contatore_record returns when it fails, so an id taken from a failed
        ' counter read is refused here before any SQL runs.
        If obj.id_recipiente = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
            Exit Function
        End If
        Dim tns As OleDbTransaction
        tns = Nothing
        Dim cns As New OleDbConnection
        Dim cmd As New OleDbCommand
        Try

            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            ' The insert runs in a transaction, so a failing ExecuteNonQuery leaves no row behind
            ' once the Catch rolls back.
            tns = cns.BeginTransaction

            cmd.Connection = cns
            ' The column list and the VALUES list are built in parallel. datafinecontratto and its
            ' placeholder are both added only when the contract end is a date; otherwise the
            ' column is left out of the insert. blocco is never written here.
            query = "INSERT INTO recipienti (idrecipiente,dataregistrazione,fkmagazzino,codice,capacita,affitto,cfpiloc"
            If IsDate(obj.data_fine_contratto) Then
                query = query & ",datafinecontratto"
            End If
            query = query & ",espsian,fkregistro,posizione,ums,idltrec1,nascrec)" _
                & " VALUES (@idrecipiente,@dataregistrazione,@fkmagazzino,@codice,@capacita,@affitto,@cfpiloc"
            If IsDate(obj.data_fine_contratto) Then
                query = query & ",@datafinecontratto"
            End If
            ' OleDb binds parameters by position, not by name. The aggiungi_parametro calls below
            ' therefore follow the exact order of the placeholders, and the optional
            ' @datafinecontratto is added under the same IsDate test as its placeholder.
            query = query & ",@espsian,@fkregistro,@posizione,@ums,@idltrec1,@nascrec)"
            'aggiungi parametri
            aggiungi_parametro(cmd, "@idrecipiente", OleDbType.Integer, obj.id_recipiente)
            aggiungi_parametro(cmd, "@dataregistrazione", OleDbType.Date, obj.data_registrazione)
            aggiungi_parametro(cmd, "@fkmagazzino", OleDbType.Integer, obj.fk_magazzino)
            ' Concatenating with "" turns a Nothing string into an empty one before it is bound.
            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice_recipiente & "")
            aggiungi_parametro(cmd, "@capacita", OleDbType.Double, obj.capacita)
            aggiungi_parametro(cmd, "@affitto", OleDbType.Boolean, obj.affitto)
            aggiungi_parametro(cmd, "@cfpiloc", OleDbType.VarChar, obj.codfisc_locatore & "")
            If IsDate(obj.data_fine_contratto) Then
                aggiungi_parametro(cmd, "@datafinecontratto", OleDbType.Date, obj.data_fine_contratto)
            End If
            aggiungi_parametro(cmd, "@espsian", OleDbType.Boolean, obj.esporta_sian)
            aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, obj.fkregistro)
            aggiungi_parametro(cmd, "@posizione", OleDbType.Integer, obj.posizione)
            aggiungi_parametro(cmd, "@ums", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@idltrec1", OleDbType.VarChar, obj.idlottorec & "")
            aggiungi_parametro(cmd, "@nascrec", OleDbType.Boolean, obj.nascondi_recipiente)
            cmd.CommandText = query
            cmd.Transaction = tns
            cmd.ExecuteNonQuery()
            ' The commit must come before the transaction is disposed; disposing a transaction
            ' that is still pending ends it without keeping the insert.
            tns.Commit()
            cmd.Dispose()
            cmd = Nothing
            tns.Dispose()
            tns = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
            inserimento_record = True
            Call conferma_inserimento()
        Catch ex As Exception
            ' tns is Nothing before BeginTransaction and again after the success path clears it.
            ' Rollback is therefore called only on a transaction that is still pending.
            If tns IsNot Nothing Then
                tns.Rollback()
            End If
            If cmd IsNot Nothing Then cmd.Dispose()
            If cns IsNot Nothing Then
                cns.Close()
                cns.Dispose()
            End If
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
    End Function
    ''' <summary>
    ''' Overwrites every editable column of the row whose idrecipiente matches, inside a
    ''' transaction; the id itself is not changed. An id with no matching row updates nothing and
    ''' still returns True, since the affected-row count is not read. Validation failure or any
    ''' exception returns False.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_recipienti) As Boolean
        aggiornamento_record = False
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Exit Function
        End If
        Dim tns As OleDbTransaction
        tns = Nothing
        Try
            Dim ccn As New OleDbConnection
            ccn.ConnectionString = stringa_di_connesione
            ccn.Open()
            tns = ccn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = ccn
            ' The SET placeholders appear in the same order in which the parameters are added
            ' below, with the WHERE id last.
            query = "UPDATE recipienti SET dataregistrazione=@dataregistrazione,fkmagazzino=@fkmagazzino,codice=@codice,capacita=@capacita,affitto=@affitto,cfpiloc=@cfpiloc"
            ' Unlike the insert, datafinecontratto is always in the SET list, so an update can
            ' clear a date stored earlier.
            query = query & ",datafinecontratto=@datafinecontratto"
            query = query & ",espsian=@espsian,fkregistro=@fkregistro,posizione=@posizione,ums=@ums,idltrec1=@idltrec1,nascrec=@nascrec" _
                & " WHERE idrecipiente=@idrecipiente"
            aggiungi_parametro(cmd, "@dataregistrazione", OleDbType.Date, obj.data_registrazione)
            aggiungi_parametro(cmd, "@fkmagazzino", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice_recipiente & "")
            aggiungi_parametro(cmd, "@capacita", OleDbType.Double, obj.capacita)
            aggiungi_parametro(cmd, "@affitto", OleDbType.Boolean, obj.affitto)
            aggiungi_parametro(cmd, "@cfpiloc", OleDbType.VarChar, obj.codfisc_locatore & "")
            ' When there is no date the slot is still filled, with DBNull. This keeps the
            ' positional order intact and writes NULL to the column.
            If IsDate(obj.data_fine_contratto) Then
                aggiungi_parametro(cmd, "@datafinecontratto", OleDbType.Date, obj.data_fine_contratto)
            Else
                cmd.Parameters.AddWithValue("@datafinecontratto", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@espsian", OleDbType.Boolean, obj.esporta_sian)
            aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, obj.fkregistro)
            aggiungi_parametro(cmd, "@posizione", OleDbType.Integer, obj.posizione)
            aggiungi_parametro(cmd, "@ums", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@idltrec1", OleDbType.VarChar, obj.idlottorec & "")
            aggiungi_parametro(cmd, "@nascrec", OleDbType.Boolean, obj.nascondi_recipiente)
            ' Added last because @idrecipiente comes last in the text, in the WHERE clause; adding
            ' it earlier would shift every bound value by one slot.
            aggiungi_parametro(cmd, "@idrecipiente", OleDbType.Integer, obj.id_recipiente)
            cmd.CommandText = query
            cmd.Transaction = tns
            cmd.ExecuteNonQuery()
            tns.Commit()
            cmd.Dispose()
            cmd = Nothing
            tns.Dispose()
            tns = Nothing
            ccn.Close()
            ccn.Dispose()
            ccn = Nothing
            aggiornamento_record = True
        Catch ex As Exception
            ' Rollback undoes the pending update when the failure happened after BeginTransaction.
            If tns IsNot Nothing Then
                tns.Rollback()
            End If
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
    End Function
    ''' <summary>
    ''' Asks for confirmation, then deletes the container only if no magazzino movement references
    ''' it. The count and the delete share one transaction. Returns True only when the delete is
    ''' committed.
    ''' </summary>
    Public Function elimina_record(obj As tabella_recipienti) As Boolean
        elimina_record = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only an explicit No stops here; the dialog offers just Yes and No.
        If risposta = vbNo Then
            elimina_record = False
            Exit Function
        End If
        Dim tns As OleDbTransaction
        tns = Nothing
        Dim cns As New OleDbConnection
        Try
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            tns = cns.BeginTransaction
            Dim insertcmd As New OleDbCommand
            insertcmd.Connection = cns
            ' Counts every magazzino row pointing at this container, loads and unloads alike, so
            ' any history blocks deletion whatever the resulting stock. Example: a container that
            ' was filled and later emptied has at least two rows, so codp is 2 or more and the
            ' delete is refused.
            query = "SELECT COUNT(fk_recipiente) FROM magazzino  WHERE fk_recipiente=" & obj.id_recipiente
            insertcmd.CommandText = query
            ' The count runs inside the same transaction as the delete that may follow it.
            insertcmd.Transaction = tns
            Dim codp As Integer
            ' ExecuteScalar returns the COUNT as an Object, which is converted to Integer on
            ' assignment.
            codp = insertcmd.ExecuteScalar
            If codp > 0 Then
                elimina_record = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                ' Nothing has been written yet, so the rollback only ends the open transaction
                ' before the early exit.
                tns.Rollback()
                insertcmd = Nothing
                cns.Close()
                cns.Dispose()
                cns = Nothing
                Exit Function
            End If
            Dim cmd As New OleDbCommand
            cmd.Connection = cns
            ' Reached only when the count was 0, so the deleted id had no magazzino rows at the
            ' time of the check.
            query = "DELETE FROM recipienti " _
                & " WHERE idrecipiente=@idrecipiente"
            aggiungi_parametro(cmd, "@idrecipiente", OleDbType.Integer, obj.id_recipiente)
            cmd.CommandText = query
            cmd.Transaction = tns
            cmd.ExecuteNonQuery()
            tns.Commit()
            cmd.Dispose()
            cmd = Nothing
            tns.Dispose()
            tns = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
            elimina_record = True
        Catch ex As Exception
            If tns IsNot Nothing Then
                tns.Rollback()
            End If
            If cns IsNot Nothing Then
                cns.Close()
                cns.Dispose()
            End If
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
    End Function
    ''' <summary>
    ''' Lists the containers of warehouse fk_magazzino, optionally narrowed to one codice and
    ''' filtered on the hidden flag, in posizione order. Each container gets its stock from
    ''' giacenza, bounded by obj.data_giacenza. Returns Nothing both when no container matches and
    ''' when an error occurs.
    ''' </summary>
    Public Function elenco_record_zero(obj As tabella_recipienti) As List(Of tabella_recipienti)
        elenco_record_zero = Nothing
        Try
            ' The warehouse description is aliased as dsmag. The LEFT JOIN keeps containers whose
            ' warehouse row is missing; their description comes out empty.
            query = "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,posizione,ums,blocco FROM recipienti " _
                     & " LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino " _
                     & "WHERE fkmagazzino=@fkmagazzino "
            ' An empty codice means no code filter.
            If Not obj.codice_recipiente = "" Then
                query = query & " AND codice=@codice"
            End If
            ' The Boolean is concatenated into the SQL text as its string form, so nascrec is
            ' compared with True or False.
            query = query & " AND nascrec=" & obj.nascondi_recipiente
            query = query & " ORDER BY posizione"
            Dim cns As New OleDb.OleDbConnection
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            Dim cmd As New OleDb.OleDbCommand
            Call aggiungi_parametro(cmd, "@fkmagazzino", OleDbType.Integer, obj.fk_magazzino)
            ' @codice is bound whether or not the codice clause was appended. Because binding is
            ' positional, @fkmagazzino must stay first so that it meets the first placeholder in
            ' both forms of the query.
            Call aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice_recipiente)
            cmd.Connection = cns
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            ' When there are no rows the list is never created, so the method returns Nothing
            ' rather than an empty list.
            If dr.HasRows Then
                elenco_record_zero = New List(Of tabella_recipienti)
                While dr.Read
                    Dim oggrc As New tabella_recipienti
                    With oggrc
                        .id_recipiente = dr("idrecipiente")
                        .data_registrazione = dr("dataregistrazione")
                        .fk_magazzino = dr("fkmagazzino")
                        .denominazione_magazzino = dr("dsmag").ToString
                        .codice_recipiente = dr("codice").ToString
                        .capacita = dr("capacita")
                        .affitto = dr("affitto")
                        .codfisc_locatore = dr("cfpiloc").ToString
                        ' A NULL or non-date contract end becomes Nothing on the record.
                        If IsDate(dr("datafinecontratto")) Then
                            .data_fine_contratto = dr("datafinecontratto")
                        Else
                            .data_fine_contratto = Nothing
                        End If
                        .esporta_sian = dr("espsian")
                        .posizione = dr("posizione")
                        .um = dr("ums").ToString

                        ' giacenza reads the date bound from the record itself, so it is copied
                        ' from the request first. giacenza then fills the article fields and the
                        ' stock on oggrc, using the connection that is already open.
                        .data_giacenza = obj.data_giacenza
                        Call giacenza(oggrc, cns)
                        ' Free capacity is capacity minus stock. Example: capacita 1000 with
                        ' giacenza 650 gives disponibilità 350, while giacenza 1200 gives -200,
                        ' which is flagged below.
                        .disponibilità = .capacita - .giacenza

                        ' Negative stock means more was unloaded than loaded. The error text also
                        ' replaces the article description so that it shows in the article column.
                        ' The second check runs after this one, so its text prevails when both
                        ' apply.
                        If .giacenza < 0 Then
                            .tipo_errore = "Giacenza inferiore a zero"
                            .descrizione_articolo = .tipo_errore
                        End If
                        If .disponibilità < 0 Then
                            .tipo_errore = "Giacenza supera disponibilità"
                            .descrizione_articolo = .tipo_errore
                        End If
                    End With
                    elenco_record_zero.Add(oggrc)
                    oggrc = Nothing
                End While
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record_zero = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Computes a container's stock per article, optionally only up to objrc.data_giacenza, and
    ''' writes it onto objrc. With exactly one non-zero article the record takes that article and
    ''' its stock. With two or more it is marked 'Doppia Giacenza' with stock 0. With none the
    ''' article fields are cleared and giacenza keeps the value objrc carried in. Errors are shown,
    ''' not rethrown.
    ''' </summary>
    Private Sub giacenza(ByRef objrc As tabella_recipienti, ccn As OleDbConnection)
        Try
            query = "SELECT fk_articolo,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult,SUM(carico)-SUM(scarico) AS GIAC" _
      & " FROM ( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" _
      & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar" _
      & " WHERE fk_recipiente=@fk_recipiente"
            ' The bound is written as a #MM/dd/yyyy HH:mm# literal, the month-first form Access
            ' SQL reads; movements at or before that minute are counted.
            If Not IsNothing(objrc.data_giacenza) Then
                If IsDate(objrc.data_giacenza) Then
                    Dim data_agg As DateTime
                    data_agg = CDate(objrc.data_giacenza)
                    query = query & " AND data_operazione<=#" & data_agg.ToString("MM/dd/yyyy HH:mm") & "#"
                End If
            End If
            query = query & " GROUP BY fk_articolo,annata,articoli.descrizione,cultivar.descrizione_cultivar"
            'eliminata gestione reparti
            query = query & " HAVING SUM(carico)-SUM(scarico) <>0"
            Dim cmd As New OleDbCommand
            Call aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objrc.id_recipiente)
            cmd.Connection = ccn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            ' Row counter; the only thing that matters is whether it exceeds 1.
            Dim conta As Single
            If dr.HasRows Then
                While dr.Read
                    With objrc
                        .fk_articolo = dr("fk_articolo")
                        .descrizione_articolo = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscult").ToString
                        .annata = dr("annata").ToString
                        ' Each row overwrites these fields, so after the loop they hold the last
                        ' row's values; they are kept only when there was a single row.
                        .giacenza = dr("GIAC")
                    End With
                    conta = conta + 1
                End While
                'gestione doppia giacenza
                If conta > 1 Then
                    ' Example: rows for two articles with stocks of 400 and 250 leave conta at 2,
                    ' so the article data and stock are cleared and the error text takes the place
                    ' of the description.
                    objrc.fk_articolo = 0
                    objrc.descrizione_articolo = ""
                    objrc.descrizione_cultivar = ""
                    objrc.annata = ""
                    objrc.giacenza = 0
                    objrc.tipo_errore = "Doppia Giacenza"
                    objrc.descrizione_articolo = objrc.tipo_errore
                End If

            Else
                ' The stock field is not reset here; it keeps whatever value objrc brought in.
                With objrc
                    .fk_articolo = 0
                    .descrizione_articolo = ""
                    .descrizione_cultivar = ""
                    .annata = ""
                End With
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Reads one container by id, joined with its warehouse and register descriptions, then adds
    ''' stock through giacenza, all on the caller's connection. Returns Nothing when the id has no
    ''' row or on error.
    ''' </summary>
    Private Function dettagli_record_mag(obj As tabella_recipienti, cns As OleDbConnection) As tabella_recipienti
        dettagli_record_mag = Nothing
        Try
            query = "" _
            & "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,fkregistro,registro_movimenti.descrizione_registro AS dsreg" _
            & " ,posizione,ums" _
            & " FROM (recipienti " _
            & " LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino)" _
            & " LEFT JOIN registro_movimenti ON recipienti.fkregistro=registro_movimenti.id_registro" _
            & " WHERE idrecipiente=@idrecipiente"

            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@idrecipiente", OleDbType.Integer, obj.id_recipiente)
            cmd.Connection = cns
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            ' Only the first row is read; idrecipiente is the table's primary key, so there is at
            ' most one.
            If dr.HasRows Then
                dr.Read()
                Dim oggrc As New tabella_recipienti
                With oggrc
                    .id_recipiente = dr("idrecipiente")
                    .data_registrazione = dr("dataregistrazione")
                    .fk_magazzino = dr("fkmagazzino")
                    .denominazione_magazzino = dr("dsmag").ToString
                    .codice_recipiente = dr("codice").ToString
                    .capacita = dr("capacita")
                    .affitto = dr("affitto")
                    .codfisc_locatore = dr("cfpiloc").ToString
                    If IsDate(dr("datafinecontratto")) Then
                        .data_fine_contratto = dr("datafinecontratto")
                    Else
                        .data_fine_contratto = Nothing
                    End If
                    .esporta_sian = dr("espsian")
                    .fkregistro = dr("fkregistro")
                    .descrizione_registro = dr("dsreg").ToString
                    .posizione = dr("posizione")
                    .um = dr("ums").ToString
                End With
                'campi post lettura
                Dim objrc As New tabella_recipienti
                ' giacenza takes its record ByRef, and objrc is assigned back to oggrc afterwards,
                ' so the stock and article fields it sets reach the returned record. data_giacenza
                ' is copied from the request so that the stock respects its date bound.
                objrc = oggrc
                objrc.data_giacenza = obj.data_giacenza
                Call giacenza(objrc, cns)
                oggrc = objrc
                dettagli_record_mag = oggrc
                oggrc = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record_mag = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds the warehouse's container list in two passes over one connection. The first pass
    ''' takes containers with non-zero stock per article up to obj.data_giacenza; the second adds
    ''' every other container of the warehouse, without stock data. A container holding two articles
    ''' appears once, marked 'Doppia Giacenza'. This method returns an empty list when nothing
    ''' matches; Nothing means an error.
    ''' </summary>
    Public Function elenco_record(obj As tabella_recipienti) As List(Of tabella_recipienti)
        elenco_record = Nothing
        Try
            'GIACENZE
            Dim data_giacenza As Date
            ' The date is held as a Date and used both in the SQL literal and in the last-lot
            ' lookup.
            data_giacenza = obj.data_giacenza
            ' Produces one row per container and article. The LEFT JOIN chain brings in movements,
            ' articles and cultivar, and GROUP BY repeats every container column so they can be
            ' selected next to the SUM. Containers with no movement have a NULL data_operazione,
            ' which fails the date condition, so they come only from the second pass.
            query = "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc,capacita,affitto,cfpiloc,datafinecontratto" _
               & ",espsian,posizione,ums,blocco," _
               & "SUM(carico)-SUM(scarico) AS GIAC" _
               & ",annata,fk_articolo,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult" _
               & " FROM (((recipienti " _
               & " LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino)" _
               & " LEFT JOIN magazzino ON magazzino.fk_recipiente=recipienti.idrecipiente)" _
               & " LEFT JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" _
               & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar" _
               & " WHERE fkmagazzino= " & obj.fk_magazzino _
               & " AND magazzino.data_operazione <= #" & data_giacenza.ToString("MM/dd/yyyy HH:mm") & "#"



            query = query & " AND nascrec=" & obj.nascondi_recipiente

            'eliminata gestione reparti
            query = query & " GROUP BY idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino,recipienti.codice,capacita,affitto,cfpiloc,datafinecontratto" _
                & ",espsian,posizione,ums,blocco,annata,fk_articolo,articoli.descrizione,cultivar.descrizione_cultivar"
            ' Zero balances are dropped as well, so emptied containers also come only from the
            ' second pass.
            query = query & " HAVING SUM(carico)-SUM(scarico) <>0"
            Dim cns As New OleDb.OleDbConnection
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cns
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            'controllo se nella tabella ci sono più recipienti
            Dim listarecipienti As New List(Of tabella_recipienti)
            If dr.HasRows Then
                While dr.Read
                    'cerco dettagli recipiente
                    Dim oggdrecp As New tabella_recipienti
                    With oggdrecp
                        .id_recipiente = dr("idrecipiente")
                        .data_registrazione = dr("dataregistrazione")
                        .fk_magazzino = dr("fkmagazzino")
                        .denominazione_magazzino = dr("dsmag").ToString
                        .codice_recipiente = dr("cdrc").ToString
                        .capacita = dr("capacita")
                        .affitto = dr("affitto")
                        .codfisc_locatore = dr("cfpiloc").ToString
                        If IsDate(dr("datafinecontratto")) Then
                            .data_fine_contratto = dr("datafinecontratto")
                        Else
                            .data_fine_contratto = Nothing
                        End If
                        .esporta_sian = dr("espsian")
                        .posizione = dr("posizione")
                        .um = dr("ums").ToString
                        'queste proprietà derivano dagli aggregati
                        If IsNumeric(dr("fk_articolo")) Then
                            .fk_articolo = dr("fk_articolo")
                        Else
                            .fk_articolo = 0
                        End If

                        .descrizione_articolo = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscult").ToString
                        .annata = dr("annata").ToString

                        If IsNumeric(dr("GIAC")) Then
                            .giacenza = dr("GIAC")
                        Else
                            .giacenza = 0
                        End If
                        ' Same rule as in the other lists: free capacity is capacita minus stock,
                        ' and a record is flagged when its stock is negative or exceeds capacity.
                        .disponibilità = .capacita - .giacenza
                        If .giacenza < 0 Then
                            .tipo_errore = "Giacenza inferiore a zero"
                            .descrizione_articolo = .tipo_errore
                        End If
                        If .disponibilità < 0 Then
                            .tipo_errore = "Giacenza supera disponibilità"
                            .descrizione_articolo = .tipo_errore
                        End If
                    End With
                    ' When requested, the highest lot code loaded up to the stock date is appended
                    ' to the displayed code. For example, codice 'S12' with lot 'L3' becomes
                    ' 'S12:L3'.
                    If obj.suggerisci_ultimo_lotto Then
                        Dim ultimo_lotto As String
                        ultimo_lotto = suggerisci_ultimo_lotto_caricato_al(oggdrecp.id_recipiente, data_giacenza, cns)
                        If Not ultimo_lotto = "" Then
                            oggdrecp.codice_recipiente = oggdrecp.codice_recipiente & ":" & ultimo_lotto
                        End If
                    End If
                    'se la lista contiene già lo stesso recipiente lo segnalo come doppia giacenza
                    'perchè vuol dire che quel recipiente contiene giacenza per 2 olii
                    Dim elimina_record As Boolean
                    ' If the container is already listed, this second article row turns the
                    ' existing entry into 'Doppia Giacenza' with stock and free capacity 0, and
                    ' the current row is discarded. Example: container 7 with article rows of 500
                    ' and 200 keeps one entry with stock 0 and error 'Doppia Giacenza'.
                    elimina_record = False
                    For n = 0 To listarecipienti.Count - 1
                        If listarecipienti(n).id_recipiente = oggdrecp.id_recipiente Then
                            listarecipienti(n).tipo_errore = "Doppia Giacenza"
                            listarecipienti(n).descrizione_articolo = "Doppia Giacenza"
                            listarecipienti(n).giacenza = 0
                            listarecipienti(n).disponibilità = 0
                            elimina_record = True
                        End If
                    Next
                    If Not elimina_record Then
                        listarecipienti.Add(oggdrecp)
                    End If
                    oggdrecp = Nothing
                End While
            End If
            dr.Close()
            dr = Nothing
            cmd = Nothing
            'FINE GIACENZE
            'SALDO ZERO
            Dim cmd2 As New OleDb.OleDbCommand
            ' Second pass: every container of the warehouse, with the same hidden-flag filter,
            ' without stock columns and without a date bound.
            query = "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,posizione,ums,blocco FROM recipienti " _
                     & " LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino " _
                     & "WHERE fkmagazzino= " & obj.fk_magazzino _
                     & " AND nascrec=" & obj.nascondi_recipiente
            cmd2.Connection = cns
            cmd2.CommandText = query
            Dim drsld As OleDbDataReader
            drsld = cmd2.ExecuteReader

            If drsld.HasRows Then
                While drsld.Read
                    'cerco dettagli recipiente
                    Dim oggdrcp As New tabella_recipienti
                    With oggdrcp
                        .id_recipiente = drsld("idrecipiente")
                        .data_registrazione = drsld("dataregistrazione")
                        .fk_magazzino = drsld("fkmagazzino")
                        .denominazione_magazzino = drsld("dsmag").ToString
                        .codice_recipiente = drsld("codice").ToString
                        .capacita = drsld("capacita")
                        .affitto = drsld("affitto")
                        .codfisc_locatore = drsld("cfpiloc").ToString
                        If IsDate(drsld("datafinecontratto")) Then
                            .data_fine_contratto = drsld("datafinecontratto")
                        Else
                            .data_fine_contratto = Nothing
                        End If
                        .esporta_sian = drsld("espsian")
                        .posizione = drsld("posizione")
                        .um = drsld("ums").ToString
                        .data_giacenza = obj.data_giacenza
                        ' The stock is not assigned on this record, so disponibilità is derived
                        ' from the value a new record starts with.
                        .disponibilità = .capacita - .giacenza
                    End With
                    Dim esiste_in_giacenza As Boolean
                    esiste_in_giacenza = False
                    ' Containers already listed by the first pass, including those marked 'Doppia
                    ' Giacenza', are skipped, so each id appears only once in the result.
                    For n = 0 To listarecipienti.Count - 1
                        If listarecipienti(n).id_recipiente = oggdrcp.id_recipiente Then
                            esiste_in_giacenza = True
                            Exit For
                        End If
                    Next
                    ' The last-lot suffix is applied only to containers added here, so entries
                    ' from the first pass are not suffixed a second time.
                    If Not esiste_in_giacenza Then
                        'gestione ultimo lotto
                        If obj.suggerisci_ultimo_lotto Then
                            Dim ultimo_lotto As String
                            ultimo_lotto = suggerisci_ultimo_lotto_caricato_al(oggdrcp.id_recipiente, data_giacenza, cns)
                            If Not ultimo_lotto = "" Then
                                oggdrcp.codice_recipiente = oggdrcp.codice_recipiente & ":" & ultimo_lotto
                            End If
                        End If
                        'lista zero
                        listarecipienti.Add(oggdrcp)
                    End If
                    oggdrcp = Nothing
                End While
            End If
            drsld.Close()
            drsld = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
            ' Stock rows come first, in reader order, followed by the zero-stock containers; no
            ' further sorting is applied.
            elenco_record = listarecipienti
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns one record with the stock, article and free capacity of container id_rec as of
    ''' data_op; the id and code fields are not set. With aggiorna False, movements at data_op are
    ''' included; with True, only earlier ones count. Example: a movement stamped exactly at data_op
    ''' is counted when aggiorna is False and left out when it is True. Returns Nothing on error.
    ''' </summary>
    Public Function dettagli_giacenza_al(data_op As Date, id_rec As Integer, aggiorna As Boolean) As tabella_recipienti
        dettagli_giacenza_al = Nothing
        Try
            query = "SELECT fk_articolo,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult" _
    & ",SUM(carico)-SUM(scarico) AS GIAC,recipienti.capacita AS capt" _
    & " FROM (( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" _
    & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" _
    & " INNER JOIN recipienti ON recipienti.idrecipiente=magazzino.fk_recipiente" _
    & " WHERE fk_recipiente=@fk_recipiente"
            If Not aggiorna Then
                query = query & " AND data_operazione<=#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            Else
                query = query & " AND data_operazione<#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            End If


            ' recipienti.capacita is included in the grouping so that the container's capacity can
            ' be selected beside each article sum.
            query = query & " GROUP BY fk_articolo,annata,articoli.descrizione,cultivar.descrizione_cultivar,recipienti.capacita"
            query = query & " HAVING SUM(carico)-SUM(scarico) <> 0"
            Dim ccn As New OleDb.OleDbConnection
            ccn.ConnectionString = stringa_di_connesione
            ccn.Open()
            Dim cmd As New OleDb.OleDbCommand
            Call aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, id_rec)
            cmd.Connection = ccn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            ' Number of non-zero articles found; it drives the three-way choice below.
            Dim conta As Single
            If dr.HasRows Then
                Dim listag As New List(Of tabella_recipienti)
                While dr.Read
                    Dim oggrc As New tabella_recipienti
                    With oggrc
                        .fk_articolo = dr("fk_articolo")
                        .descrizione_articolo = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscult").ToString
                        .annata = dr("annata").ToString
                        ' GIAC and capt come straight from the aggregate, so each row's free
                        ' capacity is capacity minus that article's stock alone.
                        .giacenza = dr("GIAC")
                        .capacita = dr("capt")
                        .disponibilità = .capacita - .giacenza
                    End With
                    listag.Add(oggrc)
                    conta = conta + 1
                    oggrc = Nothing
                End While
                ' One article: its record is returned as it is.
                If conta = 1 Then
                    dettagli_giacenza_al = listag(0)
                ElseIf conta = 2 Then
                    'errore sono stati trovati 2 recipienti con giacenza 2 olii diversi
                    Dim obj As New tabella_recipienti
                    ' Two articles: the first row is returned with both stocks subtracted from
                    ' capacity. Example: capacity 1000 with stocks of 400 and 250 gives
                    ' disponibilità 350, while giacenza still shows only 400.
                    obj = listag(0)
                    obj.disponibilità = listag(0).capacita - listag(0).giacenza - listag(1).giacenza
                    dettagli_giacenza_al = obj
                    obj = Nothing
                Else
                    ' Three or more articles: an all-zero record is returned and the user is
                    ' warned.
                    Dim oggvuoto As New tabella_recipienti
                    With oggvuoto
                        .fk_articolo = 0
                        .descrizione_articolo = ""
                        .descrizione_cultivar = ""
                        .annata = ""
                        .giacenza = 0
                        .capacita = 0
                        .disponibilità = 0
                    End With
                    dettagli_giacenza_al = oggvuoto
                    oggvuoto = Nothing
                    ' The caller still receives a non-Nothing record in this case, with capacity
                    ' and free capacity at 0.
                    MsgBox("Attenzione sono stati rilevati più olii all'interno del recipiente", MsgBoxStyle.Critical, "DrateZo")
                End If
                listag = Nothing
            Else
                ' No non-zero stock: capacity is looked up through dettagli_record, and the whole
                ' capacity is reported as free.
                Dim oggzero As New tabella_recipienti
                With oggzero
                    .fk_articolo = 0
                    .descrizione_articolo = ""
                    .descrizione_cultivar = ""
                    .annata = ""
                    .giacenza = 0
                    Dim objrc As New tabella_recipienti
                    objrc.id_recipiente = id_rec
                    ' A separate instance has its own query field, so this call does not touch
                    ' this instance's text. dettagli_record opens its own connection and has no
                    ' Try, so its errors reach this method's Catch.
                    Dim clsrc As New manager_tabella_recipienti(stringa_di_connesione)
                    objrc = clsrc.dettagli_record(objrc)
                    clsrc = Nothing
                    ' dettagli_record also runs giacenza, but only the capacity it returns is used
                    ' here.
                    .capacita = objrc.capacita
                    .disponibilità = objrc.capacita
                    objrc = Nothing
                End With
                dettagli_giacenza_al = oggzero
                oggzero = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            ccn.Close()
            ccn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo Giacenza")
            dettagli_giacenza_al = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the full container row by id, including idltrec1 and nascrec, which
    ''' dettagli_record_mag does not read, then fills the stock through giacenza bounded by
    ''' obj.data_giacenza. Returns Nothing when no row matches. It has no Try, so connection and
    ''' query errors propagate to the caller.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_recipienti) As tabella_recipienti
        dettagli_record = Nothing
        query = "" _
        & "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,fkregistro,registro_movimenti.descrizione_registro AS dsreg" _
        & " ,posizione,ums,idltrec1,nascrec" _
        & " FROM (recipienti " _
        & " LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino)" _
        & " LEFT JOIN registro_movimenti ON recipienti.fkregistro=registro_movimenti.id_registro" _
        & " WHERE idrecipiente=@idrecipiente"
        Dim cns As New OleDbConnection
        cns.ConnectionString = stringa_di_connesione
        cns.Open()
        Dim cmd As New OleDbCommand
        aggiungi_parametro(cmd, "@idrecipiente", OleDbType.Integer, obj.id_recipiente)
        cmd.Connection = cns
        cmd.CommandText = query
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            Dim oggrc As New tabella_recipienti
            With oggrc
                .id_recipiente = dr("idrecipiente")
                .data_registrazione = dr("dataregistrazione")
                .fk_magazzino = dr("fkmagazzino")
                .denominazione_magazzino = dr("dsmag").ToString
                .codice_recipiente = dr("codice").ToString
                .capacita = dr("capacita")
                .affitto = dr("affitto")
                .codfisc_locatore = dr("cfpiloc").ToString
                If IsDate(dr("datafinecontratto")) Then
                    .data_fine_contratto = dr("datafinecontratto")
                Else
                    .data_fine_contratto = Nothing
                End If
                .esporta_sian = dr("espsian")
                .fkregistro = dr("fkregistro")
                .descrizione_registro = dr("dsreg").ToString
                .posizione = dr("posizione")
                .um = dr("ums").ToString
                .idlottorec = dr("idltrec1").ToString
                .nascondi_recipiente = dr("nascrec")
            End With
            'campi post lettura
            Dim objrc As New tabella_recipienti
            ' As in dettagli_record_mag, giacenza works ByRef on objrc, which is then assigned
            ' back, so the stock fields end up on the returned record.
            objrc = oggrc
            objrc.data_giacenza = obj.data_giacenza
            Call giacenza(objrc, cns)
            oggrc = objrc
            dettagli_record = oggrc
            oggrc = Nothing
        End If
        dr.Close()
        dr = Nothing
        cmd.Dispose()
        cmd = Nothing
        cns.Close()
        cns.Dispose()
        cns = Nothing
        Return dettagli_record

    End Function
    ''' <summary>
    ''' Hands out the next number from a row of indici: it reads numeroindice, adds one, writes the
    ''' result back and returns it, all in one transaction. Example: a stored 41 becomes 42, which
    ''' is both saved and returned. Any failure rolls back and returns -1, the value
    ''' inserimento_record refuses.
    ''' </summary>
    Public Function contatore_record() As Integer
        contatore_record = -1
        Dim tns As OleDbTransaction = Nothing
        Dim cns As New OleDbConnection
        Dim dr As OleDbDataReader = Nothing
        Try
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            tns = cns.BeginTransaction
            'lettura
            Dim cmd As New OleDbCommand
            ' The counter row is fixed at idindice=38 in both the read and the update, and the two
            ' must stay in step.
            query = "SELECT * FROM indici WHERE idindice=38"
            cmd.Connection = cns
            cmd.CommandText = query
            cmd.Transaction = tns
            dr = cmd.ExecuteReader
            Dim contatore As Integer
            contatore = 0
            Dim letto As Boolean
            ' If the row is missing, reading numeroindice raises, and the Catch rolls back and
            ' returns -1.
            letto = dr.Read
            contatore = dr("numeroindice")
            contatore = contatore + 1
            dr.Close()
            dr = Nothing
            'aggiornamento
            Dim cmd2 As New OleDbCommand
            ' The read and the update share the transaction, so if the update fails the stored
            ' number is left unchanged.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=38"
            cmd2.Connection = cns
            cmd2.CommandText = query
            cmd2.Transaction = tns
            cmd2.ExecuteNonQuery()
            'fine
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            tns.Commit()
            tns.Dispose()
            tns = Nothing
            cns.Dispose()
            cns.Close()
            cns = Nothing
            contatore_record = contatore
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If tns IsNot Nothing Then
                tns.Rollback()
                tns.Dispose()
                tns = Nothing
            End If
            If cns IsNot Nothing Then
                cns.Close()
                cns.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
    End Function
    ''' <summary>
    ''' Lists containers in warehouse fk_magazzino that hold non-zero stock, up to
    ''' obj.data_giacenza, of articles matching obj's filters: SIAN category and origin, specific
    ''' origin, processing flags and cultivar. Container details come from dettagli_record_mag for
    ''' each row, while the stock comes from this query's sum. A container with two matching
    ''' articles appears once, marked 'Doppia Giacenza'. Returns Nothing when no row matches or on
    ''' error.
    ''' </summary>
    Public Function elenco_record_da_magazzino(obj As tabella_recipienti) As List(Of tabella_recipienti)
        elenco_record_da_magazzino = Nothing
        Try
            'GIACENZE
            Dim data_giacenza As Date
            data_giacenza = obj.data_giacenza
            query = "SELECT fk_recipiente,fk_articolo,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult" _
                & ",SUM(carico)-SUM(scarico) AS GIAC" _
                & " FROM ((magazzino" _
                & " INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" _
                & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" _
                & " INNER JOIN recipienti ON recipienti.idrecipiente=magazzino.fk_recipiente" _
                & " WHERE fk_magazzino=" & obj.fk_magazzino
            ' Movements up to and including the minute of data_giacenza are summed.
            query = query & " AND data_operazione<=#" & data_giacenza.ToString("MM/dd/yyyy HH:mm") & "#"

            'gestione blocco catsian
            If obj.fk_categoria_sian > 0 Then
                query = query & " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian
            End If
            'gestione blocco orsian
            If obj.fk_origine_sian > 0 Then
                query = query & " AND articoli.fk_idorsian=" & obj.fk_origine_sian
            End If
            'gestione blocco olivicoltura
            If Not obj.origine_specifica = "" Then
                query = query & " AND articoli.dsorsp=@dsorsp"
            End If
            'gestione blocco lavorazione
            If obj.lavorazione = True Then
                If obj.estratto_a_freddo = True Then
                    query = query & " AND articoli.ef=true"
                Else
                    query = query & " AND articoli.ef=False"
                End If
                If obj.prima_spremitura = True Then
                    query = query & " AND articoli.psp=true"
                Else
                    query = query & " AND articoli.psp=False"
                End If
                If obj.biologico = True Then
                    query = query & " AND articoli.bio=true"
                Else
                    query = query & " AND articoli.bio=False"
                End If
                If obj.conto_terzi = True Then
                    query = query & " AND articoli.ct=true"
                Else
                    query = query & " AND articoli.ct=False"
                End If
                If obj.in_conversione = True Then
                    query = query & " AND articoli.incv=true"
                Else
                    query = query & " AND articoli.incv=False"
                End If
            End If
            'gestione blocco cultivar
            If obj.fk_cultivar > 0 Then
                query = query & " AND articoli.fkcultivar=" & obj.fk_cultivar
            End If
            query = query & " AND recipienti.nascrec=" & obj.nascondi_recipiente
            'eliminata gestione reparti
            query = query & " GROUP BY fk_recipiente,fk_articolo,annata,articoli.descrizione,cultivar.descrizione_cultivar"
            ' fk_recipiente > 0 drops movements that are not tied to a container.
            query = query & " HAVING SUM(carico)-SUM(scarico) <>0 AND fk_recipiente >0"
            Dim cns As New OleDb.OleDbConnection
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            Dim cmd As New OleDb.OleDbCommand
            ' Bound only when the @dsorsp clause was appended, which keeps parameters and
            ' placeholders in step.
            If Not obj.origine_specifica = "" Then
                aggiungi_parametro(cmd, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
            End If
            cmd.Connection = cns
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            'controllo se nella tabella ci sono più recipienti
            If dr.HasRows Then
                Dim listarecipienti As New List(Of tabella_recipienti)
                While dr.Read
                    Dim oggdrecp As New tabella_recipienti
                    With oggdrecp
                        ' The id comes from the aggregate row; the other container fields come
                        ' from the lookup below.
                        .id_recipiente = dr("fk_recipiente")
                        Dim oggrc As New tabella_recipienti
                        oggrc.id_recipiente = dr("fk_recipiente")
                        ' Per-row lookup on the same connection. It runs giacenza internally,
                        ' which overwrites the query field but not this command's CommandText.
                        ' Only the descriptive fields are copied; the stock is taken from GIAC
                        ' below.
                        oggrc = dettagli_record_mag(oggrc, cns)
                        .data_registrazione = oggrc.data_registrazione
                        .fk_magazzino = oggrc.fk_magazzino
                        .denominazione_magazzino = oggrc.denominazione_magazzino
                        .codice_recipiente = oggrc.codice_recipiente
                        .capacita = oggrc.capacita
                        .affitto = oggrc.affitto
                        .codfisc_locatore = oggrc.codfisc_locatore
                        If IsDate(oggrc.data_fine_contratto) Then
                            .data_fine_contratto = oggrc.data_fine_contratto
                        Else
                            .data_fine_contratto = Nothing
                        End If
                        .esporta_sian = oggrc.esporta_sian
                        .posizione = oggrc.posizione
                        .um = oggrc.um.ToString

                        .fk_articolo = dr("fk_articolo")
                        .descrizione_articolo = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscult").ToString
                        .annata = dr("annata").ToString
                        .giacenza = dr("GIAC")
                        .disponibilità = .capacita - .giacenza

                        'gestione ultimo lotto caricato
                        If obj.suggerisci_ultimo_lotto Then
                            Dim ultimo_lotto As String
                            ultimo_lotto = suggerisci_ultimo_lotto_caricato_al(oggdrecp.id_recipiente, data_giacenza, cns)
                            If Not ultimo_lotto = "" Then
                                oggdrecp.codice_recipiente = oggdrecp.codice_recipiente & ":" & ultimo_lotto
                            End If
                        End If
                        'gestione saldo <0
                        If .giacenza < 0 Then
                            .tipo_errore = "Giacenza inferiore a zero"
                            .descrizione_articolo = .tipo_errore
                        End If
                        'gestione giacenza > capacità
                        If .disponibilità < 0 Then
                            .tipo_errore = "Giacenza supera disponibilità"
                            .descrizione_articolo = .tipo_errore
                        End If

                    End With
                    'se la lista contiene già lo stesso recipiente lo segnalo come doppia giacenza
                    'perchè vuol dire che quel recipiente contiene giacenza per 2 olii
                    Dim elimina_record As Boolean
                    ' Same duplicate handling as elenco_record: a second row for a container
                    ' already listed marks it 'Doppia Giacenza' with stock 0, and the new row is
                    ' dropped.
                    elimina_record = False
                    For n = 0 To listarecipienti.Count - 1
                        If listarecipienti(n).id_recipiente = oggdrecp.id_recipiente Then
                            listarecipienti(n).tipo_errore = "Doppia Giacenza"
                            listarecipienti(n).descrizione_articolo = "Doppia Giacenza"
                            listarecipienti(n).giacenza = 0
                            listarecipienti(n).disponibilità = 0
                            elimina_record = True
                        End If
                    Next
                    If Not elimina_record Then
                        listarecipienti.Add(oggdrecp)
                    End If
                    oggdrecp = Nothing
                End While
                ' With no rows the list is never created, so the result stays Nothing rather than
                ' an empty list.
                elenco_record_da_magazzino = listarecipienti
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record_da_magazzino = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Collects distinct containers with movements in warehouse fk_magazzino up to
    ''' obj.data_giacenza, filtered on the movement rows' own columns. It then loads each
    ''' container's details, last movement date and stock. Only containers whose computed stock is
    ''' above 0 are returned, so a 'Doppia Giacenza' container, whose stock giacenza sets to 0, is
    ''' left out. Returns Nothing when no movement matches or on error.
    ''' </summary>
    Public Function elenco_record_da_magazzino1(obj As tabella_recipienti) As List(Of tabella_recipienti)
        elenco_record_da_magazzino1 = Nothing
        Try
            'GIACENZE
            Dim data_op As Date
            data_op = obj.data_giacenza
            ' DISTINCT gives each container once, however many matching movements it has.
            query = "SELECT DISTINCT fk_recipiente" _
                & " FROM magazzino " _
                & " WHERE fk_magazzino=@fk_magazzino " _
                & " AND data_operazione <=#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            Dim cns As New OleDb.OleDbConnection
            cns.ConnectionString = stringa_di_connesione
            cns.Open()
            Dim cmd As New OleDb.OleDbCommand
            ' Parameters are bound by position; @fk_magazzino is added first because its
            ' placeholder comes before the optional @fk_orspecsian one appended later.
            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
            'gestione blocco catsian
            If obj.fk_categoria_sian > 0 Then
                ' Unlike elenco_record_da_magazzino, these filters test columns of magazzino
                ' (fk_catsian, fk_orsian, ps, ctz, incvz and the like) rather than columns of
                ' articoli.
                query = query & " AND fk_catsian=" & obj.fk_categoria_sian
            End If
            If obj.fk_origine_sian > 0 Then
                query = query & " AND fk_orsian=" & obj.fk_origine_sian
            End If
            If Not obj.origine_specifica = "" Then
                query = query & " AND fk_orspecsian=@fk_orspecsian"
                aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, obj.origine_specifica)
            End If
            ' With lavorazione set, every flag is matched as True or False, as in
            ' elenco_record_da_magazzino.
            If obj.lavorazione = True Then
                If obj.estratto_a_freddo = True Then
                    query = query & " AND ef=true"
                Else
                    query = query & " AND ef=False"
                End If
                If obj.prima_spremitura = True Then
                    query = query & " AND ps=true"
                Else
                    query = query & " AND ps=False"
                End If
                If obj.biologico = True Then
                    query = query & " AND bio=true"
                Else
                    query = query & " AND bio=False"
                End If
                If obj.conto_terzi = True Then
                    query = query & " AND ctz=true"
                Else
                    query = query & " AND ctz=False"
                End If
                If obj.in_conversione = True Then
                    query = query & " AND incvz=true"
                Else
                    query = query & " AND incvz=False"
                End If
            End If
            'gestione blocco cultivar
            If obj.fk_cultivar > 0 Then
                query = query & " AND fk_cultivar=" & obj.fk_cultivar
            End If
            'eliminata gestione reparti
            cmd.Connection = cns
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            'controllo se nella tabella ci sono più recipienti

            If dr.HasRows Then
                Dim recipientilist As New List(Of tabella_recipienti)
                While dr.Read
                    'cerco dettagli recipiente
                    Dim oggrc As New tabella_recipienti
                    With oggrc
                        .id_recipiente = dr("fk_recipiente")
                        Dim oggrcp As New tabella_recipienti
                        oggrcp.id_recipiente = dr("fk_recipiente")
                        ' Details are read on the same connection while the outer reader stays
                        ' open. The stock is then recomputed by giacenza with the date bound
                        ' rather than taken from this query.
                        oggrcp = dettagli_record_mag(oggrcp, cns)
                        .data_registrazione = oggrcp.data_registrazione
                        .fk_magazzino = oggrcp.fk_magazzino
                        .denominazione_magazzino = oggrcp.denominazione_magazzino
                        .codice_recipiente = oggrcp.codice_recipiente
                        .capacita = oggrcp.capacita
                        .affitto = oggrcp.affitto
                        .codfisc_locatore = oggrcp.codfisc_locatore
                        If IsDate(oggrcp.data_fine_contratto) Then
                            .data_fine_contratto = oggrcp.data_fine_contratto
                        Else
                            .data_fine_contratto = Nothing
                        End If
                        .esporta_sian = oggrcp.esporta_sian
                        .posizione = oggrcp.posizione
                        .um = oggrcp.um.ToString
                        .data_giacenza = obj.data_giacenza
                        ' The last movement date is taken without any date bound, while giacenza
                        ' below respects data_giacenza.
                        Call data_ultima_operazione(oggrc, cns)
                        Call giacenza(oggrc, cns)
                        .disponibilità = .capacita - .giacenza
                    End With
                    ' Containers with zero or negative stock are excluded.
                    If oggrc.giacenza > 0 Then
                        recipientilist.Add(oggrc)
                    End If
                    oggrc = Nothing
                End While
                elenco_record_da_magazzino1 = recipientilist
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cns.Close()
            cns.Dispose()
            cns = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record_da_magazzino1 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest lottorecipiente among loading movements (carico &gt; 0) of container
    ''' idrec up to datagc, using the caller's open connection. Any exception yields an empty
    ''' string, which callers read as no lot to append.
    ''' </summary>
    Private Function suggerisci_ultimo_lotto_caricato_al(idrec As Integer, datagc As Date, connessione As OleDbConnection) As String
        Try
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand
            cmd.CommandText = "SELECT  MAX(lottorecipiente)" _
                & " FROM magazzino" _
                & " WHERE fk_recipiente=" & idrec _
                & " AND carico > 0 AND data_operazione <=#" & datagc.ToString("MM/dd/yyyy HH:mm") & "#"
            cmd.Connection = connessione
            ' ExecuteScalar's Object result is converted to String on assignment.
            suggerisci_ultimo_lotto_caricato_al = cmd.ExecuteScalar
            cmd = Nothing
        Catch ex As Exception
            suggerisci_ultimo_lotto_caricato_al = ""
        End Try
    End Function
    ''' <summary>
    ''' Stores on objrc the latest data_operazione of any movement of the container, over its whole
    ''' history, through ExecuteScalar on the caller's connection. Errors are shown but not
    ''' rethrown, and the field keeps its previous value.
    ''' </summary>
    Private Sub data_ultima_operazione(ByRef objrc As tabella_recipienti, cn As OleDbConnection)
        Try
            query = "SELECT MAX(data_operazione) AS dtop FROM magazzino " _
                & " WHERE fk_recipiente=@fk_recipiente"
            Dim cmd As New OleDbCommand
            Call aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objrc.id_recipiente)
            cmd.Connection = cn
            cmd.CommandText = query
            objrc.data_ultima_operazione = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
        End Try
    End Sub
End Class
