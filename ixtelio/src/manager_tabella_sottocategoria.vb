Imports ixtelio.function_dll
''' <summary>
''' Classe che gestisce la tabella Sottocategorie
''' </summary>
Public Class manager_tabella_sottocategoria

    ''' <summary>
    ''' Stringa che conterr&#224; la query da eseguire
    ''' </summary>
    Private query As String

    ''' <summary>
    ''' Stringa che conterr&#224; la stringa di connessione
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Costruttore della classe
    ''' </summary>
    ''' <param name="connection_string">
    ''' Stringa di connessione
    ''' </param>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa connessione")
    ''' </example>
    Public Sub New(ByVal connection_string As String)
        ' Only the string is kept. Every method opens and closes its own connection, so no
        ' connection outlives a call.
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Crea fisicamente la tabella
    ''' </summary>
    ''' <returns>
    ''' Restituisce vero se la tabella è stata creata 
    ''' falso se si è verificato un errore nella creazione della tabella
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa connessione")
    ''' manager.crea_tabella()
    ''' </example>
    Public Function crea_tabella() As Boolean
        '--inizializzo flag
        crea_tabella = False
        Dim cn As OleDb.OleDbConnection = Nothing

        Try
            ' Any error, including the table already existing, lands in the Catch and gives False
            ' with no message. fk_categoria has no foreign key constraint; the link to categorie
            ' exists only in the joins below.
            query = "CREATE TABLE sottocategorie (id_sottocategoria INTEGER PRIMARY KEY," _
                    & "descrizione_sottocategoria VARCHAR(250),fk_categoria INTEGER)"
            Dim cmd As OleDb.OleDbCommand
            cn = New OleDb.OleDbConnection

            cn.ConnectionString = stringa_di_connesione

            cn.Open()
            cmd = New OleDb.OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            crea_tabella = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Dispose()
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function

    ''' <summary>
    ''' Effettua il controllo dei campi obbligatori
    ''' </summary>
    ''' <param name="obj">
    ''' Oggetto che mapper&#224; la tabella fisica
    ''' </param>
    ''' <returns>
    ''' Restituisce falso se non ci sono problemi con i campi
    ''' vero se uno dei campi obbligatori non è stato compilato
    ''' </returns>
    Private Function campi_obbligatori(ByVal obj As tabella_sottocategoria) As Boolean
        ' True means a field is missing, the opposite of the other methods. Checks stop at the
        ' first missing field, so only one message is shown. fk_idcategoria is never checked, so
        ' zero is accepted.
        campi_obbligatori = False

        ' Only zero is rejected, so the -1 that contatore_record returns on failure passes this
        ' check.
        If obj.id_sottocategoria = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If

        ' In Visual Basic, comparing Nothing with "" gives True, so an unset description is caught
        ' here too.
        If obj.descrizione_sottocategoria = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If


    End Function

    ''' <summary>
    ''' Inserisce nella tabella tabella_sottocategoria un nuovo record
    ''' </summary>
    ''' <param name="obj">
    ''' &#200; un oggetto del tipo tabella_sottocategoria che verr&#224; inserito nella tabella omonima
    ''' </param>
    ''' <returns>
    ''' Restituisce vero se l'operazione &#232; andata a buon fine
    ''' falso se si &#232; verificato un errore durante il processo
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa di connessione")
    ''' Dim obj As New ixtelio.tabella_sottocategoria
    ''' obj.id_sottocategoria = manager.contatore_record
    ''' obj.descrizione_sottocategoria = "descrizione"
    ''' obj.fk_idcategoria = 1
    '''         
    ''' manager.inserimento_record(obj)
    ''' </example>
    Public Function inserimento_record(ByVal obj As tabella_sottocategoria) As Boolean
        '--inizializzo flag
        inserimento_record = False

        'controllo campi 
        If campi_obbligatori(obj) = True Then
            ' The message was already shown by campi_obbligatori, and the database is not touched.
            inserimento_record = False
            Return inserimento_record
        End If
        ' Declared outside the Try so the Catch can roll back. It stays Nothing if Open fails, and
        ' the Catch then skips the rollback.
        Dim t As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            Dim cmd As OleDb.OleDbCommand
            cn = New OleDb.OleDbConnection

            cn.ConnectionString = stringa_di_connesione

            cn.Open()
            t = cn.BeginTransaction
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn

            query = "INSERT INTO sottocategorie (id_sottocategoria,descrizione_sottocategoria,fk_categoria) " _
            & "VALUES (@id_sottocategoria,@descrizione_sottocategoria,@fk_categoria)"

            ' OleDb binds parameters by position, not by name, so these calls must follow the
            ' order of the placeholders in the query.
            aggiungi_parametro(cmd, "@id_sottocategoria", OleDb.OleDbType.Integer, obj.id_sottocategoria)
            aggiungi_parametro(cmd, "@descrizione_sottocategoria", OleDb.OleDbType.VarChar, obj.descrizione_sottocategoria & "")
            aggiungi_parametro(cmd, "@fk_categoria", OleDb.OleDbType.Integer, obj.fk_idcategoria)
            cmd.CommandText = query
            cmd.Transaction = t
            ' A duplicate id breaks the PRIMARY KEY and throws here; the Catch rolls back and
            ' shows the message.
            cmd.ExecuteNonQuery()
            t.Commit()
            cmd.Dispose()
            cmd = Nothing
            t.Dispose()
            t = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            inserimento_record = True

        Catch ex As Exception
            If t IsNot Nothing Then t.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserimento_record
    End Function

    ''' <summary>
    ''' Aggiorna il campo desiderato della tabella tabella_sottocategoria
    ''' </summary>
    ''' <param name="obj">
    ''' &#200; un oggetto del tipo tabella_sottocategoria che verr&#224; usato per aggiornare il database
    ''' </param>
    ''' <returns>
    ''' Restituisce vero se l'aggiornamento &#232; andato a buon fine 
    ''' falso se si &#232; verificato un problema nel corso dell'operazione 
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa di connessione")
    ''' Dim obj As New ixtelio.tabella_sottocategoria
    ''' obj.id_sottocategoria = 1
    ''' obj.descrizione_sottocategoria = "descrizione"
    ''' obj.fk_idcategoria = 1
    '''    
    ''' manager.aggiornamento_record(obj)
    ''' </example>
    Public Function aggiornamento_record(ByVal obj As tabella_sottocategoria) As Boolean
        '--inizializzo flag
        aggiornamento_record = False

        'controllo campi 
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Return aggiornamento_record
        End If
        Dim t As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            Dim cmd As OleDb.OleDbCommand
            cn = New OleDb.OleDbConnection

            cn.ConnectionString = stringa_di_connesione

            cn.Open()
            t = cn.BeginTransaction
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn
            query = "UPDATE sottocategorie SET descrizione_sottocategoria=@descrizione_sottocategoria,fk_categoria=@fk_categoria" _
            & " WHERE id_sottocategoria=@id_sottocategoria"

            aggiungi_parametro(cmd, "@descrizione_sottocategoria", OleDb.OleDbType.VarChar, obj.descrizione_sottocategoria & "")
            aggiungi_parametro(cmd, "@fk_categoria", OleDb.OleDbType.Integer, obj.fk_idcategoria)
            ' The id goes last because its placeholder is in the WHERE clause, after the two SET
            ' placeholders.
            aggiungi_parametro(cmd, "@id_sottocategoria", OleDb.OleDbType.Integer, obj.id_sottocategoria)

            cmd.CommandText = query
            cmd.Transaction = t
            ' An id that matches no row updates nothing, yet the method still returns True.
            cmd.ExecuteNonQuery()
            t.Commit()
            cmd.Dispose()
            cmd = Nothing
            t.Dispose()
            t = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            aggiornamento_record = True

        Catch ex As Exception
            If t IsNot Nothing Then t.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Cancella un record dalla tabella tabella_sottocategoria
    ''' </summary>
    ''' <param name="obj">
    ''' &#200; un oggetto del tipo tabella_sottocategoria che verr&#224; usato per cancellare il record dal database
    ''' </param>
    ''' <returns>
    ''' Restituisce vero se l'eliminazione dell'elemento &#232; andata a buon fine 
    ''' falso se c'&#232; stato un errore durante l'eliminazione del record
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa di connessione")
    ''' Dim obj As New ixtelio.tabella_sottocategoria
    ''' obj.id_sottocategoria = 1
    '''    
    ''' manager.elimina_record(obj)
    ''' </example>
    Public Function elimina_record(ByVal obj As tabella_sottocategoria) As Boolean
        '--inizializzo flag
        elimina_record = False

        'conferma in caso di cancellazione
        Dim inp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only No cancels; any other answer goes on to delete.
        If inp = MsgBoxResult.No Then
            elimina_record = False
            Return elimina_record
        End If
        Dim t As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing

        Try
            Dim cmd As OleDb.OleDbCommand
            cn = New OleDb.OleDbConnection

            cn.ConnectionString = stringa_di_connesione

            cn.Open()
            t = cn.BeginTransaction
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn
            query = "DELETE FROM sottocategorie  WHERE id_sottocategoria=@id_sottocategoria"

            aggiungi_parametro(cmd, "@id_sottocategoria", OleDb.OleDbType.Integer, obj.id_sottocategoria)

            cmd.CommandText = query
            cmd.Transaction = t
            ' Deleting an id that does not exist affects no row and still returns True.
            cmd.ExecuteNonQuery()
            t.Commit()
            cmd.Dispose()
            cmd = Nothing
            t.Dispose()
            t = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            elimina_record = True

        Catch ex As Exception
            If t IsNot Nothing Then t.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return elimina_record
    End Function


    ''' <summary>
    ''' Ritorna i record della tabella tabella_sottocategoria appartenenti alla categoria indicata
    ''' </summary>
    ''' <param name="obj">
    ''' &#200; un oggetto del tipo tabella_sottocategoria che verr&#224; usato per fare il filtro sulla tabella
    ''' </param>
    ''' <returns>
    ''' Ritorna un oggetto di tipo List(Of tabella_sottocategoria)
    ''' che contiene i vari record memorizzati sulla tabella
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa di connessione")
    ''' '--creo un oggetto tabella_sottocategoria che mapper&#224; la tabella omonima
    '''  Dim obj As New tabella_sottocategoria
    '''  '--passo un oggetto che conterr&#224; l'id della categoria da cercare
    '''  obj.fk_idcategoria = 1
    '''  Dim  ls As List(Of tabella_sottocategoria)
    '''   
    ''' ls = manager.elenco_record(obj)
    ''' </example>
    Public Function elenco_record(ByVal obj As tabella_sottocategoria) As List(Of tabella_sottocategoria)
        ' Stays Nothing when the category has no subcategories or on error, so callers get
        ' Nothing, never an empty list.
        Dim ls As List(Of tabella_sottocategoria) = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            ' The LEFT JOIN keeps subcategories whose category row is missing. ds_cat is then
            ' DBNull, and ToString turns it into an empty string.
            query = "SELECT id_sottocategoria,descrizione_sottocategoria,fk_categoria,categorie.descrizione_categoria AS ds_cat " _
                    & "FROM sottocategorie  LEFT JOIN categorie  ON sottocategorie.fk_categoria=categorie.id_categoria WHERE fk_categoria=@fk_categoria"

            cn = New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand

            aggiungi_parametro(cmd, "@fk_categoria", OleDb.OleDbType.Integer, obj.fk_idcategoria)

            cmd.Connection = cn
            cmd.CommandText = query

            rs = cmd.ExecuteReader

            If rs.HasRows Then
                ls = New List(Of tabella_sottocategoria)
                While rs.Read
                    Dim rec As New tabella_sottocategoria
                    With rec
                        ' Item returns an Object that is converted implicitly to Integer. A DBNull
                        ' here throws, and the whole call returns Nothing.
                        .id_sottocategoria = rs.Item("id_sottocategoria")
                        .descrizione_sottocategoria = rs.Item("descrizione_sottocategoria").ToString
                        .fk_idcategoria = rs.Item("fk_categoria")
                        .descrizione_categoria = rs.Item("ds_cat").ToString
                    End With

                    ls.Add(rec)
                    rec = Nothing
                End While
                elenco_record = ls
            End If
            rs.Close()
            rs = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' Reported with a message, then Nothing is returned, the same as an empty result.
            If rs IsNot Nothing Then rs.Close()
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ls = Nothing
        End Try
        Return ls
    End Function

    ''' <summary>
    ''' Ritorna un oggetto tabella_sottocategoria dalla tabella tabella_sottocategoria
    ''' </summary>
    ''' <param name="obj">
    ''' &#200; un oggetto del tipo tabella_sottocategoria che verr&#224; usato per cercare l'oggetto sulla tabella relativa
    ''' </param>
    ''' <returns>
    ''' Ritorna un oggetto di tipo tabella_sottocategoria che contiene i relativi dati della sottocategoria cercata
    ''' </returns>
    ''' <example>
    ''' Dim manager As New ixtelio.manager_tabella_sottocategoria("stringa di connessione")
    '''          
    ''' Dim obj As New ixtelio.tabella_sottocategoria
    ''' obj.id_sottocategoria = 1
    ''' 
    ''' Dim det As New ixtelio.tabella_sottocategoria
    ''' det = manager.dettagli_record(obj)
    ''' </example>
    Public Function dettagli_record(ByVal obj As tabella_sottocategoria) As tabella_sottocategoria
        ' Returns Nothing both when no row has this id and on error.
        Dim rec As tabella_sottocategoria = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_sottocategoria,descrizione_sottocategoria,fk_categoria,categorie.descrizione_categoria AS ds_cat " _
            & "FROM sottocategorie  LEFT JOIN categorie ON sottocategorie.fk_categoria=categorie.id_categoria WHERE id_sottocategoria=@id_sottocategoria"

            cn = New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand

            aggiungi_parametro(cmd, "@id_sottocategoria", OleDb.OleDbType.Integer, obj.id_sottocategoria)

            cmd.Connection = cn
            cmd.CommandText = query

            rs = cmd.ExecuteReader

            If rs.HasRows Then
                ' Only the first row is read. id_sottocategoria is the primary key, so at most one
                ' row matches.
                rs.Read()
                Dim dett As New tabella_sottocategoria
                With dett
                    .id_sottocategoria = rs.Item("id_sottocategoria")
                    .descrizione_sottocategoria = rs.Item("descrizione_sottocategoria").ToString
                    ' A NULL fk_categoria cannot be converted to Integer, so the Catch runs and
                    ' Nothing is returned.
                    .fk_idcategoria = rs.Item("fk_categoria")
                    .descrizione_categoria = rs.Item("ds_cat").ToString
                End With
                rec = dett
                dett = Nothing
            End If
            rs.Close()
            rs = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            rec = Nothing
        End Try
        Return rec
    End Function

    ''' <summary>
    ''' Ricava l'Id di una tabella 
    ''' generandolo diversamente dall'autoincrement
    ''' </summary>
    ''' <returns>intero che sar&#224; l'id che verr&#224; usato nella INSERT INTO</returns>
    Public Function contatore_record() As Integer

        ' Reads numeroindice from the indici row with idindice=46, adds one, writes it back and
        ' returns it, all in one transaction. -1 means failure.
        Dim t As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim rs As OleDb.OleDbDataReader = Nothing

        Try
            contatore_record = -1
            cn = New OleDb.OleDbConnection

            cn.ConnectionString = stringa_di_connesione

            cn.Open()
            t = cn.BeginTransaction

            Dim cmd As New OleDb.OleDbCommand
            Dim cmd_update As OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=46"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = t

            rs = cmd.ExecuteReader
            Dim indice As Integer = 0

            ' If that row does not exist, Read returns False and Item throws, so the transaction
            ' is rolled back and -1 is returned.
            rs.Read()
            indice = rs.Item("numeroindice")
            ' Example: numeroindice 17 gives 18, which is stored and returned, and the next call
            ' gives 19. The number is used up even if the caller never inserts, so ids can have
            ' gaps.
            indice = indice + 1
            rs.Close()
            rs = Nothing

            cmd_update = New OleDb.OleDbCommand
            ' indice is an Integer, so concatenating it puts only digits into the SQL text.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=46"
            cmd_update.Connection = cn
            cmd_update.CommandText = query
            cmd_update.Transaction = t
            cmd_update.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            cmd_update.Dispose()
            cmd_update = Nothing
            ' Commit comes only after the update, so a failure before this point leaves the
            ' counter unchanged.
            t.Commit()
            t.Dispose()
            t = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            contatore_record = indice
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If t IsNot Nothing Then
                t.Rollback()
                t.Dispose()
            End If
            t = Nothing
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' Callers must treat -1 as failure before using it as an id.
            contatore_record = -1
        End Try
        Return contatore_record
    End Function
End Class
