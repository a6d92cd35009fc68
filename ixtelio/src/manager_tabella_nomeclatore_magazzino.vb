' Reads and writes the nomeclatore_sian table of an OLE DB (Access-style) database through one
' class built around a connection string. The class can create the table, validate a row and then
' insert or update it, delete a row that no magazzino movement references, list rows with optional
' filters, and load a single row with descriptions joined from related tables. Each database
' method opens its own connection from the stored string and closes it before returning, and every
' write except the table creation runs inside a transaction. Each row carries two counters,
' idoperazione1 and ndoc1: the contatore_ methods read the next value, the aggiorna_ methods store
' a value back, and the azzera_ methods reset the counter across the whole table. Failures are
' mostly reported by a message box plus a False, -1, 1 or Nothing return value rather than by an
' exception.
Imports System.Data.OleDb
''' <summary>
''' Holds only the connection string and a scratch query string. The record being worked on travels
''' in a tabella_nomeclatore_magazzino object passed to each method, and results come back in new
''' objects of the same type.
''' </summary>
Public Class manager_tabella_nomeclatore_magazzino
    ''' <summary>
    ''' Shared by every method of the instance. Each method overwrites it before using it, so it
    ''' carries no meaning from one call to the next.
    ''' </summary>
    Dim query As String
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Nothing is opened here; the string is only kept. An invalid connection string therefore
    ''' shows up on the first database call, not at construction.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Sets ndoc1 to 0 on every row of the table in one transaction, so afterwards
    ''' contatore_numero_documenti returns 1 for any row. Returns True once the update is committed.
    ''' </summary>
    Public Function azzera_numero_documenti() As Boolean
        Dim conferma As Boolean = False
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open reaches the caller as an
        ' exception instead of a False result.
        conn.Open()
        Try
            trans = conn.BeginTransaction
            Dim comm_agg As OleDbCommand = New OleDbCommand
            comm_agg.Connection = conn
            ' There is no WHERE clause, so the reset applies to all rows at once.
            query = "UPDATE nomeclatore_sian SET ndoc1=0"
            comm_agg.CommandText = query
            comm_agg.Transaction = trans
            comm_agg.ExecuteNonQuery()
            trans.Commit()
            comm_agg.Dispose()
            comm_agg = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            ' Rolling back means either every row is zeroed or none is.
            trans.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Same pattern as azzera_numero_documenti, but for idoperazione1: every row's counter becomes
    ''' 0, so the next contatore_numero_operazione returns 1.
    ''' </summary>
    Public Function azzera_numero_operazioni() As Boolean
        Dim conferma As Boolean = False
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' Opened outside the Try, so an open failure propagates to the caller.
        conn.Open()
        Try
            trans = conn.BeginTransaction
            Dim comm_agg As OleDbCommand = New OleDbCommand
            comm_agg.Connection = conn
            query = "UPDATE nomeclatore_sian SET idoperazione1=0"
            comm_agg.CommandText = query
            comm_agg.Transaction = trans
            comm_agg.ExecuteNonQuery()
            trans.Commit()
            comm_agg.Dispose()
            comm_agg = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            trans.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Creates the table with Access column types (YESNO, MEMO). id_nomeclatore is a plain INTEGER
    ''' primary key rather than a counter, so callers must supply ids themselves. codice_nom is
    ''' UNIQUE, so no two rows can share a code. Any error, including the table already existing,
    ''' returns False and shows no message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim conferma As Boolean = False
        Try
            ' idoperazione1, ndoc1, ldoc1 and fktipodocnm have no declared default. Rows inserted
            ' without them therefore hold Null, which is why the readers guard them with
            ' IsNumeric.
            query = "CREATE TABLE nomeclatore_sian (id_nomeclatore INTEGER PRIMARY KEY,descrizione_mov MEMO,scarico_mov YESNO,fk_registro_scarico INTEGER,carico_mov YESNO,fk_registro_carico INTEGER,codsian VARCHAR(50),sian_carico YESNO,sian_scarico YESNO,codice_nom VARCHAR(50) UNIQUE,generalotto YESNO,confz YESNO,cmpdoc YESNO,fkartfl INTEGER,opzrec YESNO,opzlotti YESNO,opzprod YESNO,annt MEMO,idoperazione1 INTEGER,ndoc1 INTEGER,ldoc1 VARCHAR(255),generaacquisto YESNO,generavendita YESNO,fktipodocnm INTEGER)"
            Dim conn As OleDbConnection = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim command As OleDbCommand = New OleDbCommand(query, conn)
            command.ExecuteNonQuery()
            command = Nothing
            conn.Close()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            conferma = False
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Returns True when the object FAILS a check, the reverse of a success flag, and shows a
    ''' message only for the first rule that fails. The checks run in this order: id non-zero, a
    ''' description, at least one of load or unload, a SIAN code when either SIAN flag is set, and
    ''' finally codice. Example: a valid id and description with carico and scarico both False stops
    ''' at the third check and returns True. A negative id passes, because only 0 is rejected.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim errore As Boolean = False
        If obj.id_nomeclatore = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        If obj.carico = False And obj.scarico = False Then
            MsgBox("Campo tipo movimento obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        ' Either SIAN flag on its own makes the SIAN code mandatory.
        If obj.sian_carico = True Or obj.sian_scarico Then
            If obj.codice_sian = "" Then
                MsgBox("Campo codice sian obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
                errore = True
                Return errore
            End If
        End If
        If obj.codice = "" Then
            MsgBox("Campo codice sian obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        Return errore
    End Function
    ''' <summary>
    ''' Validates first and returns False without touching the database if a check fails. Writes the
    ''' 20 base columns and leaves idoperazione1, ndoc1, ldoc1 and fktipodocnm out, so on the table
    ''' from crea_tabella they stay Null until a later update or counter write.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim conferma As Boolean = False
        If campi_obbligatori(obj) = True Then
            conferma = False

            Return conferma
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' The connection is opened outside the Try, so an open failure is thrown to the caller
        ' rather than returned as False.
        conn.Open()
        Try
            trans = conn.BeginTransaction
            Dim comm_ins As OleDbCommand = New OleDbCommand
            comm_ins.Connection = conn
            query = "INSERT INTO nomeclatore_sian (id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,carico_mov,fk_registro_carico,codsian,sian_carico,sian_scarico,codice_nom,generalotto,confz,cmpdoc,fkartfl,opzrec,opzlotti,opzprod,annt,generaacquisto,generavendita) VALUES (@id_nomeclatore,@descrizione_mov,@scarico_mov,@fk_registro_scarico,@carico_mov,@fk_registro_carico,@codsian,@sian_carico,@sian_scarico,@codice_nom,@generalotto,@confz,@cmpdoc,@fkartfl,@opzrec,@opzlotti,@opzprod,@annt,@generaacquisto,@generavendita)"
            ' OleDb text commands bind parameters by position, not by name. These calls must
            ' therefore stay in the same order as the placeholders in the VALUES list; reordering
            ' one shifts every value after it into the wrong column.
            aggiungi_parametro(comm_ins, "@id_nomeclatore", OleDbType.Integer, CStr(obj.id_nomeclatore))
            ' Concatenating with "" turns a Nothing string into an empty string, so a missing
            ' description is stored as empty text.
            aggiungi_parametro(comm_ins, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comm_ins, "@scarico_mov", OleDbType.Boolean, obj.scarico)
            aggiungi_parametro(comm_ins, "@fk_registro_scarico", OleDbType.Integer, CStr(obj.fk_registro_scarico))
            aggiungi_parametro(comm_ins, "@carico_mov", OleDbType.Boolean, obj.carico)
            aggiungi_parametro(comm_ins, "@fk_registro_carico", OleDbType.Integer, CStr(obj.fk_registro_carico))
            aggiungi_parametro(comm_ins, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
            aggiungi_parametro(comm_ins, "@sian_carico", OleDbType.Boolean, obj.sian_carico)
            aggiungi_parametro(comm_ins, "@sian_scarico", OleDbType.Boolean, obj.sian_scarico)
            aggiungi_parametro(comm_ins, "@codice_nom", OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(comm_ins, "@generalotto", OleDbType.Boolean, obj.genera_lotto_di_entrata)
            aggiungi_parametro(comm_ins, "@confz", OleDbType.Boolean, obj.confezionamento)
            aggiungi_parametro(comm_ins, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
            aggiungi_parametro(comm_ins, "@fkartfl", OleDbType.Integer, CStr(obj.fk_articolo_destinazione))
            aggiungi_parametro(comm_ins, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
            aggiungi_parametro(comm_ins, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
            aggiungi_parametro(comm_ins, "@opzprod", OleDbType.Boolean, obj.opz_prod)
            aggiungi_parametro(comm_ins, "@annt", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(comm_ins, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
            aggiungi_parametro(comm_ins, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
            comm_ins.CommandText = query
            comm_ins.Transaction = trans
            ' A duplicate id (the primary key) or a duplicate codice_nom (the UNIQUE column)
            ' throws here and lands in the catch.
            comm_ins.ExecuteNonQuery()
            trans.Commit()
            comm_ins.Dispose()
            comm_ins = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            ' Rolls back and returns False without showing a message, unlike
            ' inserimento_record_aggiornato, which also shows the error.
            trans.Rollback()
            conferma = False
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Same validation and insert as inserimento_record, but it also writes idoperazione1, ndoc1,
    ''' ldoc1 and fktipodocnm. A full record, counters and document fields included, can therefore
    ''' be stored in one statement.
    ''' </summary>
    Public Function inserimento_record_aggiornato(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim conferma As Boolean = False
        If campi_obbligatori(obj) = True Then
            conferma = False

            Return conferma
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            trans = conn.BeginTransaction
            Dim comm_ins As OleDbCommand = New OleDbCommand
            comm_ins.Connection = conn
            ' 24 placeholders; the four extra columns sit between annt and generaacquisto, and the
            ' parameter calls below follow that exact order.
            query = "INSERT INTO nomeclatore_sian (id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,carico_mov,fk_registro_carico,codsian,sian_carico,sian_scarico,codice_nom,generalotto,confz,cmpdoc,fkartfl,opzrec,opzlotti,opzprod,annt,idoperazione1,ndoc1,ldoc1,generaacquisto,generavendita,fktipodocnm) VALUES (@id_nomeclatore,@descrizione_mov,@scarico_mov,@fk_registro_scarico,@carico_mov,@fk_registro_carico,@codsian,@sian_carico,@sian_scarico,@codice_nom,@generalotto,@confz,@cmpdoc,@fkartfl,@opzrec,@opzlotti,@opzprod,@annt,@idoperazione1,@ndoc1,@ldoc1,@generaacquisto,@generavendita,@fktipodocnm)"
            aggiungi_parametro(comm_ins, "@id_nomeclatore", OleDbType.Integer, CStr(obj.id_nomeclatore))
            aggiungi_parametro(comm_ins, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comm_ins, "@scarico_mov", OleDbType.Boolean, obj.scarico)
            aggiungi_parametro(comm_ins, "@fk_registro_scarico", OleDbType.Integer, CStr(obj.fk_registro_scarico))
            aggiungi_parametro(comm_ins, "@carico_mov", OleDbType.Boolean, obj.carico)
            aggiungi_parametro(comm_ins, "@fk_registro_carico", OleDbType.Integer, CStr(obj.fk_registro_carico))
            aggiungi_parametro(comm_ins, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
            aggiungi_parametro(comm_ins, "@sian_carico", OleDbType.Boolean, obj.sian_carico)
            aggiungi_parametro(comm_ins, "@sian_scarico", OleDbType.Boolean, obj.sian_scarico)
            aggiungi_parametro(comm_ins, "@codice_nom", OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(comm_ins, "@generalotto", OleDbType.Boolean, obj.genera_lotto_di_entrata)
            aggiungi_parametro(comm_ins, "@confz", OleDbType.Boolean, obj.confezionamento)
            aggiungi_parametro(comm_ins, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
            aggiungi_parametro(comm_ins, "@fkartfl", OleDbType.Integer, CStr(obj.fk_articolo_destinazione))
            aggiungi_parametro(comm_ins, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
            aggiungi_parametro(comm_ins, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
            aggiungi_parametro(comm_ins, "@opzprod", OleDbType.Boolean, obj.opz_prod)
            aggiungi_parametro(comm_ins, "@annt", OleDbType.VarChar, obj.annotazioni & "")
            ' Binding is by position, so this value fills idoperazione1 whatever name it is added
            ' under.
            aggiungi_parametro(comm_ins, "@idopearzione1", OleDbType.Integer, CStr(obj.id_operazione))
            aggiungi_parametro(comm_ins, "@ndoc1", OleDbType.Integer, CStr(obj.numero_documento))
            aggiungi_parametro(comm_ins, "@ldoc1", OleDbType.VarChar, obj.lettera_doc & "")
            aggiungi_parametro(comm_ins, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
            aggiungi_parametro(comm_ins, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
            aggiungi_parametro(comm_ins, "@fktipodocnm", OleDbType.Integer, CStr(obj.fktipodoc))
            comm_ins.CommandText = query
            comm_ins.Transaction = trans
            comm_ins.ExecuteNonQuery()
            trans.Commit()
            comm_ins.Dispose()
            comm_ins = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            trans.Rollback()
            conferma = False
            conn.Close()
            conn.Dispose()
            conn = Nothing
            ' Unlike inserimento_record, a failure here is also shown to the user.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Validates, then updates every editable column except the four counter and document columns,
    ''' keyed by id_nomeclatore; the id itself is never changed. An id that matches no row updates
    ''' zero rows and still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim conferma As Boolean = False
        If campi_obbligatori(obj) = True Then
            conferma = False

            Return conferma
        End If
        Dim trans As OleDbTransaction = Nothing
        ' Here the connection is opened inside the Try, so an open failure becomes a message and a
        ' False return.
        Try
            Dim conn As OleDbConnection
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_agg As OleDbCommand = New OleDbCommand
            comm_agg.Connection = conn
            ' The WHERE placeholder comes last in the text, after the 19 SET placeholders.
            query = "UPDATE nomeclatore_sian SET descrizione_mov=@descrizione_mov,scarico_mov=@scarico_mov,fk_registro_scarico=@fk_registro_scarico,carico_mov=@carico_mov,fk_registro_carico=@fk_registro_carico,codsian=@codsian,sian_carico=@sian_carico,sian_scarico=@sian_scarico,codice_nom=@codice_nom,generalotto=@generalotto,confz=@confz,cmpdoc=@cmpdoc,fkartfl=@fkartfl,opzrec=@opzrec,opzlotti=@opzlotti,opzprod=@opzprod,annt=@annt,generaacquisto=@generaacquisto,generavendita=@generavendita WHERE id_nomeclatore=@id_nomeclatore"
            aggiungi_parametro(comm_agg, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comm_agg, "@scarico_mov", OleDbType.Boolean, obj.scarico)
            aggiungi_parametro(comm_agg, "@fk_registro_scarico", OleDbType.Integer, CStr(obj.fk_registro_scarico))
            aggiungi_parametro(comm_agg, "@carico_mov", OleDbType.Boolean, obj.carico)
            aggiungi_parametro(comm_agg, "@fk_registro_carico", OleDbType.Integer, CStr(obj.fk_registro_carico))
            aggiungi_parametro(comm_agg, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
            aggiungi_parametro(comm_agg, "@sian_carico", OleDbType.Boolean, obj.sian_carico)
            aggiungi_parametro(comm_agg, "@sian_scarico", OleDbType.Boolean, obj.sian_scarico)
            aggiungi_parametro(comm_agg, "@codice_nom", OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(comm_agg, "@generalotto", OleDbType.Boolean, obj.genera_lotto_di_entrata)
            aggiungi_parametro(comm_agg, "@confz", OleDbType.Boolean, obj.confezionamento)
            aggiungi_parametro(comm_agg, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
            aggiungi_parametro(comm_agg, "@fkartfl", OleDbType.Integer, CStr(obj.fk_articolo_destinazione))
            aggiungi_parametro(comm_agg, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
            aggiungi_parametro(comm_agg, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
            aggiungi_parametro(comm_agg, "@opzprod", OleDbType.Boolean, obj.opz_prod)
            aggiungi_parametro(comm_agg, "@annt", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(comm_agg, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
            aggiungi_parametro(comm_agg, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
            ' Must be added last to match @id_nomeclatore's position in the WHERE clause. Moving
            ' it earlier would shift every value by one column.
            aggiungi_parametro(comm_agg, "@id_nomeclatore", OleDbType.Integer, CStr(obj.id_nomeclatore))
            comm_agg.CommandText = query
            comm_agg.Transaction = trans
            comm_agg.ExecuteNonQuery()
            trans.Commit()
            comm_agg.Dispose()
            comm_agg = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
            ' Reached only after commit and cleanup. If this call throws, the catch returns False
            ' even though the row is already committed.
            conferma_aggiornamento()
        Catch ex As Exception
            ' trans is set to Nothing after a successful commit, so this check prevents a rollback
            ' on a transaction that has already ended.
            If trans IsNot Nothing Then trans.Rollback()
            conferma = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Like aggiornamento_record, but it also overwrites idoperazione1, ndoc1, ldoc1 and
    ''' fktipodocnm with the values in obj. A caller holding stale counters would therefore write
    ''' them back over newer ones.
    ''' </summary>
    Public Function aggiornamento_record_aggiornato(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim conferma As Boolean = False
        If campi_obbligatori(obj) = True Then
            conferma = False

            Return conferma
        End If
        Dim trans As OleDbTransaction = Nothing
        Try
            Dim conn As OleDbConnection
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_agg As OleDbCommand = New OleDbCommand
            comm_agg.Connection = conn
            query = "UPDATE nomeclatore_sian SET descrizione_mov=@descrizione_mov,scarico_mov=@scarico_mov,fk_registro_scarico=@fk_registro_scarico,carico_mov=@carico_mov,fk_registro_carico=@fk_registro_carico,codsian=@codsian,sian_carico=@sian_carico,sian_scarico=@sian_scarico,codice_nom=@codice_nom,generalotto=@generalotto,confz=@confz,cmpdoc=@cmpdoc,fkartfl=@fkartfl,opzrec=@opzrec,opzlotti=@opzlotti,opzprod=@opzprod,annt=@annt,idoperazione1=@idopearzione1,ndoc1=@ndoc1,ldoc1=@ldoc1,generaacquisto=@generaacquisto,generavendita=@generavendita,fktipodocnm=@fktipodocnm WHERE id_nomeclatore=@id_nomeclatore"
            aggiungi_parametro(comm_agg, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comm_agg, "@scarico_mov", OleDbType.Boolean, obj.scarico)
            aggiungi_parametro(comm_agg, "@fk_registro_scarico", OleDbType.Integer, CStr(obj.fk_registro_scarico))
            aggiungi_parametro(comm_agg, "@carico_mov", OleDbType.Boolean, obj.carico)
            aggiungi_parametro(comm_agg, "@fk_registro_carico", OleDbType.Integer, CStr(obj.fk_registro_carico))
            aggiungi_parametro(comm_agg, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
            aggiungi_parametro(comm_agg, "@sian_carico", OleDbType.Boolean, obj.sian_carico)
            aggiungi_parametro(comm_agg, "@sian_scarico", OleDbType.Boolean, obj.sian_scarico)
            aggiungi_parametro(comm_agg, "@codice_nom", OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(comm_agg, "@generalotto", OleDbType.Boolean, obj.genera_lotto_di_entrata)
            aggiungi_parametro(comm_agg, "@confz", OleDbType.Boolean, obj.confezionamento)
            aggiungi_parametro(comm_agg, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
            aggiungi_parametro(comm_agg, "@fkartfl", OleDbType.Integer, CStr(obj.fk_articolo_destinazione))
            aggiungi_parametro(comm_agg, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
            aggiungi_parametro(comm_agg, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
            aggiungi_parametro(comm_agg, "@opzprod", OleDbType.Boolean, obj.opz_prod)
            aggiungi_parametro(comm_agg, "@annt", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(comm_agg, "@idoperazione1", OleDbType.Integer, CStr(obj.id_operazione))
            aggiungi_parametro(comm_agg, "@ndoc1", OleDbType.Integer, CStr(obj.numero_documento))
            aggiungi_parametro(comm_agg, "@ldoc1", OleDbType.VarChar, obj.lettera_doc & "")
            aggiungi_parametro(comm_agg, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
            aggiungi_parametro(comm_agg, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
            aggiungi_parametro(comm_agg, "@fktipodocnm", OleDbType.Integer, CStr(obj.fktipodoc))
            ' Last, to match the WHERE placeholder that follows the 23 SET placeholders.
            aggiungi_parametro(comm_agg, "@id_nomeclatore", OleDbType.Integer, CStr(obj.id_nomeclatore))
            comm_agg.CommandText = query
            comm_agg.Transaction = trans
            comm_agg.ExecuteNonQuery()
            trans.Commit()
            comm_agg.Dispose()
            comm_agg = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
            ' Called only after a successful commit; if it throws, the result becomes False
            ' although the update is saved.
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            conferma = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Asks the user first; answering No returns False without opening a connection. Then, inside
    ''' one transaction, it counts magazzino rows whose fk_nomeclatore is this id, and deletes the
    ''' row only when that count is 0.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_nomeclatore_magazzino) As Boolean
        Dim conferma As Boolean = False
        conferma = False
        ' MsgBox returns the clicked button, which is compared with vbNo. Only an explicit No
        ' cancels.
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If scelta = vbNo Then
            conferma = False
            Return conferma
        End If
        Dim trans As OleDbTransaction = Nothing
        Try
            Dim conn As OleDbConnection
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_verifica As OleDbCommand = New OleDbCommand
            comm_verifica.Connection = conn
            ' The id is an Integer, so concatenating it yields only digits and an optional minus
            ' sign.
            query = "SELECT COUNT(fk_nomeclatore) FROM magazzino  WHERE fk_nomeclatore=" & CStr(obj.id_nomeclatore)
            comm_verifica.CommandText = query
            comm_verifica.Transaction = trans
            ' COUNT always returns exactly one row, so ExecuteScalar yields a number, 0 when
            ' nothing references the id.
            Dim numero_valore As Integer = CInt(comm_verifica.ExecuteScalar())
            If numero_valore > 0 Then
                conferma = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                ' Nothing has been written yet, so rolling back only ends the transaction before
                ' the early return.
                trans.Rollback()
                comm_verifica = Nothing
                conn.Close()
                conn.Dispose()
                conn = Nothing
                Return conferma
            End If
            Dim comm_agg As OleDbCommand = New OleDbCommand
            comm_agg.Connection = conn
            query = "DELETE FROM nomeclatore_sian  WHERE id_nomeclatore=@id_nomeclatore"
            ' The single placeholder is filled by position, so the name given here does not affect
            ' which row is deleted.
            aggiungi_parametro(comm_agg, "@id_magazzino", OleDbType.Integer, CStr(obj.id_nomeclatore))
            comm_agg.CommandText = query
            comm_agg.Transaction = trans
            comm_agg.ExecuteNonQuery()
            trans.Commit()
            comm_agg.Dispose()
            comm_agg = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conferma = True
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            conferma = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return conferma
    End Function
    ''' <summary>
    ''' Returns the rows matching the criteria set on obj. It returns Nothing rather than an empty
    ''' list when nothing matches, and Nothing on an error as well, so callers must test for
    ''' Nothing. Each returned object gets only its id, code, description, SIAN code, the cmpdoc and
    ''' confz flags and the three document fields; its other fields keep their defaults.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_nomeclatore_magazzino) As List(Of tabella_nomeclatore_magazzino)
        Dim lista_record As List(Of tabella_nomeclatore_magazzino) = Nothing
        Try
            If obj.id_nomeclatore > 0 And obj.codice <> "" Then
                obj.id_nomeclatore = 0
            End If
            query = "SELECT id_nomeclatore,codice_nom,descrizione_mov,codsian,carico_mov,scarico_mov,fk_registro_carico,fk_registro_scarico,cmpdoc,confz,idoperazione1,ndoc1,ldoc1 FROM nomeclatore_sian "
            ' Records whether WHERE has already been written, so each later condition is joined
            ' with AND instead.
            Dim presenza_where As Boolean = False
            Dim conn As OleDbConnection = New OleDbConnection
            Dim comm_elenco As OleDbCommand = New OleDbCommand
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            comm_elenco.Connection = conn
            ' Substring match: a description of "abc" becomes the parameter "%abc%", which matches
            ' any description containing abc.
            If obj.descrizione <> "" Then
                If presenza_where = False Then
                    query = query & " WHERE descrizione_mov LIKE @descrizione_mov"
                    aggiungi_parametro(comm_elenco, "@descrizione_mov", OleDbType.VarChar, "%" & obj.descrizione & "%")
                Else
                    query = query & " AND descrizione_mov LIKE @descrizione_mov"
                    aggiungi_parametro(comm_elenco, "@descrizione_mov", OleDbType.VarChar, "%" & obj.descrizione & "%")
                End If
                presenza_where = True
            End If
            ' Always adds a condition on the sign of the id: negative ids when lavorazioni is
            ' True, positive ids otherwise. A row with id 0 is never listed, and every condition
            ' after this one is joined with AND.
            If obj.lavorazioni = True Then
                If presenza_where = False Then
                    query = query & " WHERE id_nomeclatore <0"
                Else
                    query = query & " AND id_nomeclatore <0"
                End If
                presenza_where = True
            Else
                If presenza_where = False Then
                    query = query & " WHERE id_nomeclatore >0"
                Else
                    query = query & " AND id_nomeclatore >0"
                End If
                presenza_where = True
            End If
            ' When carico and scarico are both True, a row must have both flags set, not just one
            ' of them.
            If obj.carico = True Then
                If presenza_where = False Then
                    query = query & " WHERE carico_mov=true"
                Else
                    query = query & " AND carico_mov=true"
                End If
                presenza_where = True
            End If
            If obj.scarico = True Then
                If presenza_where = False Then
                    query = query & " WHERE scarico_mov=true"
                Else
                    query = query & " AND scarico_mov=true"
                End If
                presenza_where = True
            End If
            ' A value of 0 or less means no filter; a positive register id is appended as a
            ' literal number.
            If obj.fk_registro_carico > 0 Then
                If presenza_where = False Then
                    query = query & " WHERE fk_registro_carico=" & CStr(obj.fk_registro_carico)
                Else
                    query = query & " AND fk_registro_carico=" & CStr(obj.fk_registro_carico)
                End If
                presenza_where = True
            End If
            If obj.fk_registro_scarico > 0 Then
                If presenza_where = False Then
                    query = query & " WHERE fk_registro_scarico=" & CStr(obj.fk_registro_scarico)
                Else
                    query = query & " AND fk_registro_scarico=" & CStr(obj.fk_registro_scarico)
                End If

                presenza_where = True
            End If
            ' Only a True flag filters. A False flag does not restrict the results to rows where
            ' the flag is False.
            If obj.confezionamento = True Then
                If presenza_where = False Then
                    query = query & " WHERE confz=true"
                Else
                    query = query & " AND confz=true"
                End If
                presenza_where = True
            End If
            If obj.compila_documento = True Then
                If presenza_where = False Then
                    query = query & " WHERE cmpdoc=true"
                Else
                    query = query & " AND cmpdoc=true"
                End If
                presenza_where = True
            End If
            ' Keeps rows whose codsian differs from a single space. Rows with a Null codsian are
            ' dropped too, because a comparison with Null is never true.
            If obj.cerca_sian = True Then
                If presenza_where = False Then
                    query = query & " WHERE codsian<>' '"
                Else
                    query = query & " AND codsian<>' '"
                End If
                presenza_where = True
            End If
            ' Worked example: description "abc", lavorazioni False, carico True and the rest at
            ' their defaults gives "... FROM nomeclatore_sian  WHERE descrizione_mov LIKE
            ' @descrizione_mov AND id_nomeclatore >0 AND carico_mov=true".
            comm_elenco.CommandText = query
            Dim lettore_elenco As OleDbDataReader = comm_elenco.ExecuteReader
            ' With no rows the list is never created, which is why the result is Nothing rather
            ' than empty.
            If lettore_elenco.HasRows = True Then
                lista_record = New List(Of tabella_nomeclatore_magazzino)
                While lettore_elenco.Read
                    Dim record As New tabella_nomeclatore_magazzino
                    With record
                        .id_nomeclatore = CInt(lettore_elenco("id_nomeclatore"))
                        .codice = lettore_elenco("codice_nom").ToString
                        .descrizione = lettore_elenco("descrizione_mov").ToString
                        .codice_sian = lettore_elenco("codsian").ToString
                        .compila_documento = CBool(lettore_elenco("cmpdoc"))
                        .confezionamento = CBool(lettore_elenco("confz"))
                        ' idoperazione1 and ndoc1 are Null on rows inserted through
                        ' inserimento_record. The IsNumeric test turns those into 0 instead of
                        ' failing the cast.
                        If IsNumeric(lettore_elenco("idoperazione1")) = True Then
                            .id_operazione = CInt(lettore_elenco("idoperazione1"))
                        Else
                            .id_operazione = 0
                        End If
                        If IsNumeric(lettore_elenco("ndoc1")) = True Then
                            .numero_documento = CInt(lettore_elenco("ndoc1"))
                        Else
                            .numero_documento = 0
                        End If
                        ' ToString on a Null column gives an empty string, so lettera_doc is never
                        ' Nothing.
                        .lettera_doc = lettore_elenco("ldoc1").ToString
                    End With
                    lista_record.Add(record)
                    record = Nothing
                End While
            End If
            lettore_elenco.Close()
            lettore_elenco = Nothing
            comm_elenco.Dispose()
            comm_elenco = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        Return lista_record
    End Function
    ''' <summary>
    ''' Loads one row, by id or by code depending on cerca_percodice, together with descriptions
    ''' from the two registers, the destination article, its cultivar and the document type. Returns
    ''' Nothing when no row matches or when an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_nomeclatore_magazzino) As tabella_nomeclatore_magazzino
        Dim record As tabella_nomeclatore_magazzino = Nothing
        ' When both an id and a code are set, the id on the passed object is reset to 0 before the
        ' query is built. cerca_percodice alone decides which of the two keys filters the row.
        If obj.id_nomeclatore > 0 And obj.codice <> "" Then
            obj.id_nomeclatore = 0
        End If
        Try
            ' LEFT JOINs keep the row even when a referenced register, article, cultivar or
            ' document type does not exist; the description columns then read as Null and become
            ' empty strings. Access SQL requires each extra join to be nested in parentheses.
            ' registro_movimenti is joined twice, as reg1 through the unload register and reg2
            ' through the load register, and the cultivar is reached only through the article.
            query = "SELECT id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,reg1.descrizione_registro AS dsregscar,carico_mov,fk_registro_carico,reg2.descrizione_registro AS dsregcar,nomeclatore_sian.codsian AS cdsn,sian_carico,sian_scarico,codice_nom,generalotto,confz,cmpdoc,fkartfl,articoli.descrizione AS dsartdest,opzrec,opzlotti,opzprod,annt,cultivar.descrizione_cultivar AS dscul,idoperazione1,nomeclatore_sian.ndoc1 AS ndc,ldoc1,generaacquisto,generavendita,fktipodocnm,tipi_documenti.descrizione_documento AS dstpdoc FROM ((((nomeclatore_sian  LEFT JOIN registro_movimenti AS reg1 ON reg1.id_registro=nomeclatore_sian.fk_registro_scarico) LEFT JOIN registro_movimenti AS reg2 ON reg2.id_registro=nomeclatore_sian.fk_registro_carico) LEFT JOIN articoli ON articoli.id_prodotto=nomeclatore_sian.fkartfl) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=nomeclatore_sian.fktipodocnm"
            ' The two tests on the same Boolean are mutually exclusive, so exactly one WHERE
            ' clause is appended.
            If obj.cerca_percodice = False Then
                query = query & " WHERE id_nomeclatore=@id_nomeclatore"
            End If
            If obj.cerca_percodice = True Then
                query = query & " WHERE codice_nom=@codice_nom"
            End If
            Dim conn As OleDbConnection = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim comm_dettagli As OleDbCommand = New OleDbCommand
            ' Adds the parameter matching the WHERE clause chosen above, so the single placeholder
            ' gets a value of the right type.
            If obj.cerca_percodice = False Then
                aggiungi_parametro(comm_dettagli, "@id_nomeclatore", OleDbType.Integer, CStr(obj.id_nomeclatore))
            End If
            If obj.cerca_percodice = True Then
                aggiungi_parametro(comm_dettagli, "@codice_nom", OleDbType.VarChar, obj.codice)
            End If
            comm_dettagli.Connection = conn
            comm_dettagli.CommandText = query
            Dim lettore_dettagli As OleDbDataReader = comm_dettagli.ExecuteReader
            If lettore_dettagli.HasRows = True Then
                ' Only the first row is read. id_nomeclatore is the primary key and codice_nom is
                ' UNIQUE in crea_tabella, so either key matches at most one row.
                lettore_dettagli.Read()
                record = New tabella_nomeclatore_magazzino
                With record
                    .id_nomeclatore = CInt(lettore_dettagli("id_nomeclatore"))
                    .descrizione = lettore_dettagli("descrizione_mov").ToString
                    .scarico = CBool(lettore_dettagli("scarico_mov"))
                    .fk_registro_scarico = CInt(lettore_dettagli("fk_registro_scarico"))
                    .descrizione_registro_scarico = lettore_dettagli("dsregscar").ToString
                    .carico = CBool(lettore_dettagli("carico_mov"))
                    .fk_registro_carico = CInt(lettore_dettagli("fk_registro_carico"))
                    .descrizione_registro_carico = lettore_dettagli("dsregcar").ToString
                    .codice_sian = lettore_dettagli("cdsn").ToString
                    .sian_carico = CBool(lettore_dettagli("sian_carico"))
                    .sian_scarico = CBool(lettore_dettagli("sian_scarico"))
                    .codice = lettore_dettagli("codice_nom").ToString
                    .genera_lotto_di_entrata = CBool(lettore_dettagli("generalotto"))
                    .confezionamento = CBool(lettore_dettagli("confz"))
                    .compila_documento = CBool(lettore_dettagli("cmpdoc"))
                    ' fkartfl may be Null when no destination article is set, so in that case it
                    ' reads as 0.
                    If IsNumeric(lettore_dettagli("fkartfl")) = True Then
                        .fk_articolo_destinazione = CInt(lettore_dettagli("fkartfl"))
                    Else
                        .fk_articolo_destinazione = 0
                    End If
                    .descrizione_articolo_destinazione = lettore_dettagli("dsartdest").ToString
                    .opz_recipiente = CBool(lettore_dettagli("opzrec"))
                    .opz_lotti = CBool(lettore_dettagli("opzlotti"))
                    .opz_prod = CBool(lettore_dettagli("opzprod"))
                    .annotazioni = lettore_dettagli("annt").ToString
                    .varieta = lettore_dettagli("dscul").ToString
                    If IsNumeric(lettore_dettagli("idoperazione1")) = True Then
                        .id_operazione = CInt(lettore_dettagli("idoperazione1"))
                    Else
                        .id_operazione = 0
                    End If
                    ' ndoc1 is read under the alias ndc given to it in the SELECT, so the reader
                    ' needs that alias, not the column name.
                    If IsNumeric(lettore_dettagli("ndc")) = True Then
                        .numero_documento = CInt(lettore_dettagli("ndc"))
                    Else
                        .numero_documento = 0
                    End If
                    .lettera_doc = lettore_dettagli("ldoc1").ToString
                    .genera_acquisto = CBool(lettore_dettagli("generaacquisto"))
                    .genera_vendita = CBool(lettore_dettagli("generavendita"))
                    ' fktipodocnm is Null on rows written by inserimento_record, so it falls back
                    ' to 0.
                    If IsNumeric(lettore_dettagli("fktipodocnm")) = True Then
                        .fktipodoc = CInt(lettore_dettagli("fktipodocnm"))
                    Else
                        .fktipodoc = 0
                    End If
                    .descrizionetipodocumento = lettore_dettagli("dstpdoc").ToString

                End With
            End If
            lettore_dettagli.Close()
            lettore_dettagli = Nothing
            comm_dettagli.Dispose()
            comm_dettagli = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Same load and joins as dettagli_record, but keyed by codsian. codsian is not unique in the
    ''' table, so when several rows share a SIAN code only the first one the reader returns is
    ''' loaded.
    ''' </summary>
    Public Function dettagli_record_per_codice_sian(ByVal obj As tabella_nomeclatore_magazzino) As tabella_nomeclatore_magazzino
        Dim record As tabella_nomeclatore_magazzino = Nothing
        Try
            query = "SELECT id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,reg1.descrizione_registro AS dsregscar,carico_mov,fk_registro_carico,reg2.descrizione_registro AS dsregcar,nomeclatore_sian.codsian AS cdsn,sian_carico,sian_scarico,codice_nom,generalotto,confz,cmpdoc,fkartfl,articoli.descrizione AS dsartdest,opzrec,opzlotti,opzprod,annt,cultivar.descrizione_cultivar AS dscul,idoperazione1,nomeclatore_sian.ndoc1 AS ndc,ldoc1,generaacquisto,generavendita,fktipodocnm,tipi_documenti.descrizione_documento AS dstpdoc FROM ((((nomeclatore_sian  LEFT JOIN registro_movimenti AS reg1 ON reg1.id_registro=nomeclatore_sian.fk_registro_scarico) LEFT JOIN registro_movimenti AS reg2 ON reg2.id_registro=nomeclatore_sian.fk_registro_carico) LEFT JOIN articoli ON articoli.id_prodotto=nomeclatore_sian.fkartfl) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=nomeclatore_sian.fktipodocnm"
            ' A single placeholder, filled by position from the one parameter added below.
            query = query & " WHERE nomeclatore_sian.codsian=@nomeclatore_sian.codsian"
            Dim conn As OleDbConnection = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim comm_dettagli As OleDbCommand = New OleDbCommand
            aggiungi_parametro(comm_dettagli, "@nomeclatore_sian.codsian", OleDbType.VarChar, obj.codice_sian)
            comm_dettagli.Connection = conn
            comm_dettagli.CommandText = query
            Dim lettore_dettagli As OleDbDataReader = comm_dettagli.ExecuteReader
            If lettore_dettagli.HasRows = True Then
                ' Only the first matching row is read; any others are ignored.
                lettore_dettagli.Read()
                record = New tabella_nomeclatore_magazzino
                With record
                    .id_nomeclatore = CInt(lettore_dettagli("id_nomeclatore"))
                    .descrizione = lettore_dettagli("descrizione_mov").ToString
                    .scarico = CBool(lettore_dettagli("scarico_mov"))
                    .fk_registro_scarico = CInt(lettore_dettagli("fk_registro_scarico"))
                    .descrizione_registro_scarico = lettore_dettagli("dsregscar").ToString
                    .carico = CBool(lettore_dettagli("carico_mov"))
                    .fk_registro_carico = CInt(lettore_dettagli("fk_registro_carico"))
                    .descrizione_registro_carico = lettore_dettagli("dsregcar").ToString
                    .codice_sian = lettore_dettagli("cdsn").ToString
                    .sian_carico = CBool(lettore_dettagli("sian_carico"))
                    .sian_scarico = CBool(lettore_dettagli("sian_scarico"))
                    .codice = lettore_dettagli("codice_nom").ToString
                    .genera_lotto_di_entrata = CBool(lettore_dettagli("generalotto"))
                    .confezionamento = CBool(lettore_dettagli("confz"))
                    .compila_documento = CBool(lettore_dettagli("cmpdoc"))
                    If IsNumeric(lettore_dettagli("fkartfl")) = True Then
                        .fk_articolo_destinazione = CInt(lettore_dettagli("fkartfl"))
                    Else
                        .fk_articolo_destinazione = 0
                    End If
                    .descrizione_articolo_destinazione = lettore_dettagli("dsartdest").ToString
                    .opz_recipiente = CBool(lettore_dettagli("opzrec"))
                    .opz_lotti = CBool(lettore_dettagli("opzlotti"))
                    .opz_prod = CBool(lettore_dettagli("opzprod"))
                    .annotazioni = lettore_dettagli("annt").ToString
                    .varieta = lettore_dettagli("dscul").ToString
                    If IsNumeric(lettore_dettagli("idoperazione1")) = True Then
                        .id_operazione = CInt(lettore_dettagli("idoperazione1"))
                    Else
                        .id_operazione = 0
                    End If
                    If IsNumeric(lettore_dettagli("ndc")) = True Then
                        .numero_documento = CInt(lettore_dettagli("ndc"))
                    Else
                        .numero_documento = 0
                    End If
                    .lettera_doc = lettore_dettagli("ldoc1").ToString
                    .genera_acquisto = CBool(lettore_dettagli("generaacquisto"))
                    .genera_vendita = CBool(lettore_dettagli("generavendita"))
                    If IsNumeric(lettore_dettagli("fktipodocnm")) = True Then
                        .fktipodoc = CInt(lettore_dettagli("fktipodocnm"))
                    Else
                        .fktipodoc = 0
                    End If
                    .descrizionetipodocumento = lettore_dettagli("dstpdoc").ToString

                End With
            End If
            lettore_dettagli.Close()
            lettore_dettagli = Nothing
            comm_dettagli.Dispose()
            comm_dettagli = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Issues the next value of the counter kept in row 32 of the indici table. It reads
    ''' numeroindice, adds one, writes it back and returns the new value, all in one transaction.
    ''' Returns -1 on failure. Example: a stored 41 is updated to 42 and 42 is returned.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' Opened before the Try, so an open failure is thrown to the caller instead of returning
        ' -1.
        conn.Open()
        Try
            ' Assigning to the function name sets the value returned if nothing later replaces it.
            contatore_record = -1
            trans = conn.BeginTransaction
            Dim comm_selezione As OleDbCommand
            comm_selezione = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=32"
            comm_selezione.Connection = conn
            comm_selezione.CommandText = query
            comm_selezione.Transaction = trans
            Dim leggi_selezione_comm As OleDbDataReader = comm_selezione.ExecuteReader
            Dim valore As Integer = 0
            ' If row 32 is missing, Read returns False and the column access below throws, so the
            ' method returns -1.
            leggi_selezione_comm.Read()
            valore = CInt(leggi_selezione_comm("numeroindice"))
            valore = valore + 1
            ' The reader must be closed before the UPDATE, because the same OleDb connection
            ' cannot run another command while a reader is open on it.
            leggi_selezione_comm.Close()
            leggi_selezione_comm = Nothing
            Dim comm_aggiornamento As OleDbCommand
            comm_aggiornamento = New OleDbCommand
            ' The read and the write share the transaction, so a failure between them leaves the
            ' stored value unchanged.
            query = "UPDATE indici SET numeroindice=" & valore & " WHERE idindice=32"
            comm_aggiornamento.Connection = conn
            comm_aggiornamento.CommandText = query
            comm_aggiornamento.Transaction = trans
            comm_aggiornamento.ExecuteNonQuery()
            comm_selezione.Dispose()
            comm_selezione = Nothing
            comm_aggiornamento.Dispose()
            comm_aggiornamento = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            contatore_record = valore
        Catch ex As Exception
            ' trans may be Nothing if the failure came after the commit, so it is tested before
            ' rolling back.
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            conn.Dispose()
            conn.Close()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function
    ''' <summary>
    ''' Stores nuovoidop into idoperazione1 of the row whose id_nomeclatore is idop; idop is a row
    ''' id here, not an operation number. Pairs with contatore_numero_operazione: read the next
    ''' number there, use it, then save it here. An id that matches no row still returns True.
    ''' </summary>
    Public Function aggiorna_numero_operazione(ByVal idop As Integer, ByVal nuovoidop As Integer) As Boolean
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        aggiorna_numero_operazione = False
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_aggiornamento_id As OleDbCommand
            comm_aggiornamento_id = New OleDbCommand
            ' Both values are Integers, so the concatenated SQL contains only numeric literals.
            query = "UPDATE nomeclatore_sian SET idoperazione1=" & CStr(nuovoidop) & " WHERE id_nomeclatore=" & CStr(idop)
            comm_aggiornamento_id.Connection = conn
            comm_aggiornamento_id.CommandText = query
            comm_aggiornamento_id.Transaction = trans
            comm_aggiornamento_id.ExecuteNonQuery()
            comm_aggiornamento_id.Dispose()
            comm_aggiornamento_id = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            aggiorna_numero_operazione = True
        Catch ex As Exception
            ' On failure the transaction is rolled back and False is returned along with a
            ' message.
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            aggiorna_numero_operazione = False
        End Try
        Return aggiorna_numero_operazione
    End Function
    ''' <summary>
    ''' Same as aggiorna_numero_operazione but for ndoc1: stores nuovoidop as the document number of
    ''' the row with id idop, to be called after contatore_numero_documenti has supplied it.
    ''' </summary>
    Public Function aggiorna_numero_documento(ByVal idop As Integer, ByVal nuovoidop As Integer) As Boolean
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        aggiorna_numero_documento = False
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_aggiornamento_id As OleDbCommand
            comm_aggiornamento_id = New OleDbCommand
            ' nuovoidop is the new ndoc1 value and idop selects the row.
            query = "UPDATE nomeclatore_sian SET ndoc1=" & CStr(nuovoidop) & " WHERE id_nomeclatore=" & CStr(idop)
            comm_aggiornamento_id.Connection = conn
            comm_aggiornamento_id.CommandText = query
            comm_aggiornamento_id.Transaction = trans
            comm_aggiornamento_id.ExecuteNonQuery()
            comm_aggiornamento_id.Dispose()
            comm_aggiornamento_id = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            aggiorna_numero_documento = True
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            aggiorna_numero_documento = False
        End Try
        Return aggiorna_numero_documento
    End Function
    ''' <summary>
    ''' Returns the idoperazione1 stored for row idop plus one, without writing it back. Two calls
    ''' in a row therefore return the same number until aggiorna_numero_operazione saves it.
    ''' Example: a stored 7 gives 8, and a stored Null gives 1.
    ''' </summary>
    Public Function contatore_numero_operazione(ByVal idop As Integer) As Integer
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        Try
            contatore_numero_operazione = -1
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_selezione As OleDbCommand
            comm_selezione = New OleDbCommand
            ' idop is an Integer, so it is concatenated as a plain number.
            query = "SELECT idoperazione1 FROM nomeclatore_sian WHERE id_nomeclatore=" & CStr(idop)
            comm_selezione.Connection = conn
            comm_selezione.CommandText = query
            comm_selezione.Transaction = trans
            Dim leggi_selezione_comm As OleDbDataReader = comm_selezione.ExecuteReader
            Dim valore As Integer = 0
            ' If no row has this id, Read returns False and the column access throws, so the catch
            ' returns 1.
            leggi_selezione_comm.Read()
            ' A Null counter, as left by inserimento_record or an unset column, counts as 0, so
            ' the first number issued is 1.
            If IsNumeric(leggi_selezione_comm("idoperazione1")) = True Then
                valore = CInt(leggi_selezione_comm("idoperazione1"))
                valore = valore + 1
            Else
                valore = 0
                valore = valore + 1
            End If
            leggi_selezione_comm.Close()
            leggi_selezione_comm = Nothing
            ' Nothing was written, so this commit only ends the read transaction.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_numero_operazione = valore
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' A failure also yields 1, the same value as a fresh counter. Only the message box
            ' tells the two cases apart.
            contatore_numero_operazione = 1
        End Try
        Return contatore_numero_operazione
    End Function
    ''' <summary>
    ''' Returns the ndoc1 stored for row idop plus one without saving it; the caller stores it
    ''' afterwards with aggiorna_numero_documento. Example: a stored 12 gives 13; after
    ''' azzera_numero_documenti it gives 1.
    ''' </summary>
    Public Function contatore_numero_documenti(ByVal idop As Integer) As Integer
        Dim conn As OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        Try
            contatore_numero_documenti = -1
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm_selezione As OleDbCommand
            comm_selezione = New OleDbCommand
            query = "SELECT ndoc1 FROM nomeclatore_sian WHERE id_nomeclatore=" & CStr(idop)
            comm_selezione.Connection = conn
            comm_selezione.CommandText = query
            comm_selezione.Transaction = trans
            Dim leggi_selezione_comm As OleDbDataReader = comm_selezione.ExecuteReader
            Dim valore As Integer = 0
            ' A missing row makes the column access below throw, so the method returns 1.
            leggi_selezione_comm.Read()
            ' Null is treated as 0, so the next number is 1.
            If IsNumeric(leggi_selezione_comm("ndoc1")) = True Then
                valore = CInt(leggi_selezione_comm("ndoc1"))
                valore = valore + 1
            Else
                valore = 0
                valore = valore + 1
            End If
            leggi_selezione_comm.Close()
            leggi_selezione_comm = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_numero_documenti = valore
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' An error also returns 1, just as a counter that was never set would.
            contatore_numero_documenti = 1
        End Try
        Return contatore_numero_documenti
    End Function
End Class
