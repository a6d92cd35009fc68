' Manages the aromi table, which holds an integer id and a description of up to 50 characters,
' through OLE DB. manager_tabella_aromi creates the table, inserts, updates, deletes and reads
' rows as tabella_aromi objects, and issues new ids from counter row 8 of indici. Each method
' opens and closes its own connection from the constructor's string, and writes run in a
' single-statement transaction rolled back on error. Inserts and updates first pass through
' campi_obbligatori, inserts also refuse the -1 that contatore_record returns on failure, and
' deletes ask the user to confirm. Failures surface as a message box plus a False, Nothing or -1
' return, while crea_tabella fails silently.
Imports System.Data.OleDb
Public Class manager_tabella_aromi
    ''' <summary>
    ''' Overwritten by every method with the statement it is about to run.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True when a required field is missing, the reverse of a passed check. Id 0 is tested
    ''' first, then an empty description, and only the first problem is shown. Because VB compares
    ''' Nothing equal to "", an unset description is caught too. When both fields are valid the
    ''' initial False is returned.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_aromi) As Boolean

        campi_obbligatori = False
        'CONTROLLO ID OBBLGATORIO
        If obj.id_aroma = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If
        'CONTROLLO DESCRIZIONE OBBLGATORIO
        If obj.descrizione_aroma = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If

    End Function

    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim conn As OleDbConnection = Nothing
        Try
            'Definizione della query per creazione della tabella aromi
            query = "CREATE TABLE aromi (id_aroma INTEGER PRIMARY KEY," &
            "descrizione_aroma VARCHAR(50))"

            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            crea_tabella = True
        Catch ex As Exception
            If conn IsNot Nothing Then conn.Dispose()
            crea_tabella = False
        End Try
    End Function

    ''' <summary>
    ''' Refuses the object before touching the database if a required field is missing or the id is
    ''' -1, the failure value of contatore_record; both paths return False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_aromi) As Boolean
        inserimento_record = False
        'VADO A VERIFICARE CHE I CAMPI OBBLIGATORI SIANO POPOLATI
        If campi_obbligatori(obj) Then
            inserimento_record = False
            Return inserimento_record
        End If
        'VERIFICO LA CORRETTEZZA DELL'ID INSERITO
        If obj.id_aroma = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
            Exit Function
        End If
        'VADO AVANTI CON L'INSERIMENTO DEL RECORD
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            Dim comm As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "INSERT INTO aromi (id_aroma,descrizione_aroma) VALUES (@id_aroma,@descrizione_aroma)"
            aggiungi_parametro(comm, "@id_aroma", OleDbType.Integer, CStr(obj.id_aroma))
            ' Appending "" turns a Nothing description into an empty string, so the parameter
            ' always carries a value.
            aggiungi_parametro(comm, "@descrizione_aroma", OleDbType.VarChar, obj.descrizione_aroma & "")
            comm.CommandText = query
            comm.Transaction = trans
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            inserimento_record = True
            ' Reached only after the commit and the connection close, so the confirmation is never
            ' shown for a failed insert.
            conferma_inserimento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
    End Function

    ''' <summary>
    ''' Validates like the insert but has no -1 check. Only the description is changed, matched on
    ''' id_aroma, and a non-matching id updates zero rows yet still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_aromi) As Boolean
        aggiornamento_record = False
        'VADO A VERIFICARE CHE I CAMPI OBBLIGATORI SIANO POPOLATI
        If campi_obbligatori(obj) Then
            aggiornamento_record = False
            Return aggiornamento_record
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            Dim comm As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "UPDATE aromi SET descrizione_aroma=@descrizione_aroma WHERE id_aroma=@id_aroma"
            ' The description is bound before the id because OLE DB binds by position and the SET
            ' placeholder comes before the WHERE one.
            aggiungi_parametro(comm, "@descrizione_aroma", OleDbType.VarChar, obj.descrizione_aroma & "")
            aggiungi_parametro(comm, "@id_aroma", OleDbType.Integer, CStr(obj.id_aroma))
            comm.CommandText = query
            comm.Transaction = trans
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            aggiornamento_record = True
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation first, and answering No returns False with no database access. Only
    ''' id_aroma of obj is used, and deleting a missing id still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_aromi) As Boolean
        elimina_record = False
        Dim result As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If result = MsgBoxResult.No Then
            elimina_record = False
            Return elimina_record
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            Dim comm As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "DELETE FROM aromi  WHERE id_aroma=@id_aroma"
            aggiungi_parametro(comm, "@id_aroma", OleDbType.Integer, CStr(obj.id_aroma))
            comm.CommandText = query
            comm.Transaction = trans
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            elimina_record = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows as a list, or Nothing when the table is empty or an error occurs, so
    ''' callers must check for Nothing.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_aromi)
        elenco_record = Nothing
        Try
            query = "SELECT id_aroma,descrizione_aroma FROM aromi "
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                Dim obj As tabella_aromi
                Dim elenco_obj As New List(Of tabella_aromi)
                Do While dr.Read
                    obj = New tabella_aromi
                    With obj
                        .id_aroma = dr.Item("id_aroma")
                        ' ToString turns a NULL description (DBNull) into an empty string instead
                        ' of throwing, unlike the id, which must not be NULL.
                        .descrizione_aroma = dr.Item("descrizione_aroma").ToString
                    End With
                    elenco_obj.Add(obj)
                    obj = Nothing
                Loop
                elenco_record = elenco_obj
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fetches the row matching obj.id_aroma into a new object; obj is left unchanged and a missing
    ''' id returns Nothing.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_aromi) As tabella_aromi
        dettagli_record = Nothing
        Try
            query = "SELECT id_aroma,descrizione_aroma FROM aromi  WHERE id_aroma=@id_aroma"
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand

            aggiungi_parametro(cmd, "@id_aroma", OleDbType.Integer, CStr(obj.id_aroma))
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows Then

                ' id_aroma is the primary key, so one Read covers the only possible row.
                dr.Read()
                Dim obj_a As New tabella_aromi
                With obj_a
                    .id_aroma = dr.Item("id_aroma")
                    .descrizione_aroma = dr.Item("descrizione_aroma").ToString
                End With
                dettagli_record = obj_a
                obj_a = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same counter scheme as manager_tabella_anno_esercizio but on row idindice=8. It
    ''' reads numeroindice, adds one, stores it and returns it in one transaction, so a stored 7
    ''' becomes 8 in the table and 8 goes to the caller. Any failure returns -1, which
    ''' inserimento_record refuses as an id.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        ' Declared outside the Try so the Catch can close the reader if the read or conversion
        ' fails.
        Dim dr_indice As OleDbDataReader = Nothing
        Try
            contatore_record = -1
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            Dim cmd_indice As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=8"
            cmd_indice.Connection = conn
            cmd_indice.CommandText = query
            cmd_indice.Transaction = trans
            dr_indice = cmd_indice.ExecuteReader()
            Dim numero_contatore As Integer
            numero_contatore = 0
            dr_indice.Read()
            numero_contatore = dr_indice.Item("numeroindice")
            numero_contatore += 1
            ' Closed before the UPDATE, since the connection cannot run another command while this
            ' reader is open.
            dr_indice.Close()
            dr_indice = Nothing
            Dim cmd_aggiorna_indice As New OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=8"
            aggiungi_parametro(cmd_aggiorna_indice, "@numeroindice", OleDbType.Integer, CStr(numero_contatore))
            cmd_aggiorna_indice.Connection = conn
            cmd_aggiorna_indice.CommandText = query
            cmd_aggiorna_indice.Transaction = trans
            cmd_aggiorna_indice.ExecuteNonQuery()
            cmd_indice.Dispose()
            cmd_indice = Nothing
            cmd_aggiorna_indice.Dispose()
            cmd_aggiorna_indice = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_record = numero_contatore
        Catch ex As Exception
            ' Each cleanup step is guarded because the failure may have come before the
            ' connection, transaction or reader existed.
            If dr_indice IsNot Nothing Then dr_indice.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
            End If
            trans = Nothing
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
    End Function

End Class

''' <summary>
''' Plain holder for one aromi row; the id defaults to 0 and the description to Nothing, and
''' campi_obbligatori rejects both.
''' </summary>
Public Class tabella_aromi

    Private pid As Integer
    Private pdesc As String
    ''' <summary>
    ''' Maps to the descrizione_aroma column, declared VARCHAR(50) by crea_tabella.
    ''' </summary>
    Public Property descrizione_aroma() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    ''' <summary>
    ''' Maps to id_aroma, the primary key used by update, delete and lookup.
    ''' </summary>
    Public Property id_aroma() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
