' Manages the lavorazioni table in an OLE DB database. manager_tabella_lavorazioni creates the
' table and validates, inserts, updates, deletes and reads its rows, while tabella_lavorazioni
' carries one row's values between the caller and those methods. Each operation opens its own
' connection from the string given to the constructor, so no connection is kept between calls. An
' insert expects an id obtained beforehand from contatore_record, which increments a counter row
' in the indici table and returns -1 on failure, a value inserimento_record refuses. The read
' methods join articoli four times to fill the description properties, which the write methods
' never store, and errors are reported with MsgBox and turned into False, Nothing or -1.
Imports System.Data.OleDb

Public Class manager_tabella_lavorazioni

    'Creazione della tabella lavorazioni
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor; every method opens a fresh connection with it.
    ''' </summary>
    Dim stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Issues CREATE TABLE for lavorazioni and returns True when it runs. If the statement fails,
    ''' for instance because the table already exists, the exception is swallowed and False comes
    ''' back. Open is called before the Try, so a failure to connect reaches the caller as an
    ''' exception instead of False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim valore_ritorno As Boolean = False
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' idlav is a plain primary key supplied by the caller rather than generated by the
            ' database. The four fk columns hold article ids that the read queries match against
            ' articoli.id_prodotto, so keep these names in step with the INSERT, UPDATE and SELECT
            ' text below.
            query = "CREATE TABLE lavorazioni " & _
                    "(" & _
                    "idlav INTEGER PRIMARY KEY," & _
                    "descrizionelav VARCHAR(250)," & _
                    "fkartgr INTEGER," & _
                    "fkartpr INTEGER," & _
                    "fkartpr1 INTEGER," & _
                    "fkartpr2 INTEGER," & _
                    "resa DOUBLE" & _
                    ")"
            Dim comando As New OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            valore_ritorno = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            valore_ritorno = False
        End Try
        Return valore_ritorno
    End Function

    'Verifica validita dati
    Private Function campi_obbligatori(ByVal obj As tabella_lavorazioni) As Boolean
        ' Returns True when an error was found, the opposite of what the write methods return.
        ' obj.id is an Integer, so comparing it with Nothing tests for 0: an id of 0 shows the
        ' warning and returns True, while -1 or any other value passes here.
        Dim valore_ritorno As Boolean = False
        If obj.id = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            valore_ritorno = True
            Return valore_ritorno
        Else
            Return valore_ritorno
        End If
    End Function

    'inserimento record
    Public Function inserimento_record(ByVal obj As tabella_lavorazioni) As Boolean
        ' Inserts obj as a new row after two checks: campi_obbligatori rejects id 0, and the test
        ' below rejects -1, the failure value of contatore_record. The expected sequence is
        ' therefore contatore_record, then this method with that number. Returns True only after
        ' the commit.
        Dim valore_ritorno As Boolean = False
        Dim errore_trovato As Boolean = campi_obbligatori(obj)
        If errore_trovato = True Then
            valore_ritorno = False
            Return valore_ritorno
        Else
            If obj.id = -1 Then
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                valore_ritorno = False
            Else
                Dim transazione As OleDbTransaction = Nothing
                Try
                    Dim connessione As New OleDbConnection
                    connessione.ConnectionString = stringa_di_connesione
                    connessione.Open()
                    transazione = connessione.BeginTransaction
                    Dim comando As New OleDbCommand
                    comando.Connection = connessione
                    ' OLE DB binds parameters by position, not by name, so the aggiungi_parametro
                    ' calls below must follow the order of the placeholders in this VALUES list.
                    query = "INSERT INTO lavorazioni (idlav,descrizionelav,fkartgr,fkartpr,fkartpr1,fkartpr2,resa) VALUES (@idlav,@descrizionelav,@fkartgr,@fkartpr,@fkartpr1,@fkartpr2,@resa)"
                    aggiungi_parametro(comando, "@idlav", OleDbType.Integer, obj.id)
                    ' Concatenating vbNullString turns a Nothing description into an empty string,
                    ' so this parameter always receives a String.
                    aggiungi_parametro(comando, "@descrizionelav", OleDbType.VarChar, obj.descrizione_lavorazione & vbNullString)
                    aggiungi_parametro(comando, "@fkartgr", OleDbType.Integer, obj.fkarticolo_grezzo)
                    aggiungi_parametro(comando, "@fkartpr", OleDbType.Integer, obj.fkarticolo_prodotto)
                    aggiungi_parametro(comando, "@fkartpr1", OleDbType.Integer, obj.fkarticolo_prodotto_1)
                    aggiungi_parametro(comando, "@fkartpr2", OleDbType.Integer, obj.fkarticolo_prodotto_2)
                    aggiungi_parametro(comando, "@resa", OleDbType.Double, obj.resa)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    ' A duplicate idlav makes this throw a primary key violation; the Catch then
                    ' rolls back, shows the message and returns False.
                    comando.ExecuteNonQuery()
                    transazione.Commit()
                    comando.Dispose()
                    comando = Nothing
                    transazione.Dispose()
                    transazione = Nothing
                    connessione.Close()
                    connessione.Dispose()
                    connessione = Nothing
                    valore_ritorno = True
                    ' Reached only after the commit and the closing of the connection, so the
                    ' confirmation never follows a failed insert.
                    conferma_inserimento()
                Catch ex As Exception
                    ' transazione is still Nothing when the failure came from opening the
                    ' connection or beginning the transaction, hence the check before Rollback.
                    If transazione IsNot Nothing Then
                        transazione.Rollback()
                    End If
                    valore_ritorno = False
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
                End Try
            End If
            Return valore_ritorno
        End If
    End Function

    'aggiornamento record
    Public Function aggiornamento_record(ByVal obj As tabella_lavorazioni) As Boolean
        ' Rewrites every column except idlav for the row whose idlav equals obj.id; the
        ' description properties filled by the reads are not written. An id matching no row makes
        ' the UPDATE affect zero rows, which is not checked, so True is still returned.
        Dim valore_ritorno As Boolean = False
        Dim errore_trovato As Boolean = campi_obbligatori(obj)
        If errore_trovato = True Then
            valore_ritorno = False
            Return valore_ritorno
        Else
            Dim transazione As OleDbTransaction = Nothing
            Try
                Dim connessione As New OleDbConnection
                connessione.ConnectionString = stringa_di_connesione
                connessione.Open()
                transazione = connessione.BeginTransaction
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                query = "UPDATE lavorazioni SET descrizionelav=@descrizionelav,fkartgr=@fkartgr,fkartpr=@fkartpr,fkartpr1=@fkartpr1,fkartpr2=@fkartpr2,resa=@resa WHERE idlav=@idlav"
                aggiungi_parametro(comando, "@descrizionelav", OleDbType.VarChar, obj.descrizione_lavorazione & vbNullString)
                aggiungi_parametro(comando, "@fkartgr", OleDbType.Integer, obj.fkarticolo_grezzo)
                aggiungi_parametro(comando, "@fkartpr", OleDbType.Integer, obj.fkarticolo_prodotto)
                aggiungi_parametro(comando, "@fkartpr1", OleDbType.Integer, obj.fkarticolo_prodotto_1)
                aggiungi_parametro(comando, "@fkartpr2", OleDbType.Integer, obj.fkarticolo_prodotto_2)
                aggiungi_parametro(comando, "@resa", OleDbType.Double, obj.resa)
                ' @idlav goes last because its placeholder is last in the statement, in the WHERE
                ' clause; with positional binding, adding it first would bind the id to
                ' descrizionelav.
                aggiungi_parametro(comando, "@idlav", OleDbType.Integer, obj.id)
                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                transazione.Commit()
                comando.Dispose()
                comando = Nothing
                transazione.Dispose()
                transazione = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                valore_ritorno = True
                conferma_aggiornamento()
            Catch ex As Exception
                If transazione IsNot Nothing Then
                    transazione.Rollback()
                End If
                valore_ritorno = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
            End Try

            Return valore_ritorno
        End If
    End Function

    'Elimina un record
    Public Function elimina_record(ByVal obj As tabella_lavorazioni) As Boolean
        ' Deletes the row whose idlav equals obj.id after a Yes/No prompt. Only obj.id is read,
        ' and campi_obbligatori is not called. Returns False on No or on failure and True
        ' otherwise, including when no row had that id.
        Dim valore_ritorno As Boolean = False
        valore_ritorno = False
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' With MsgBoxStyle.YesNo the result is either vbYes or vbNo, so the Else branch runs
        ' exactly when the user answers Yes.
        If scelta = vbNo Then
            valore_ritorno = False
            Return valore_ritorno
        Else
            Dim transazione As OleDbTransaction = Nothing
            Try
                Dim connessione As New OleDbConnection
                connessione.ConnectionString = stringa_di_connesione
                connessione.Open()
                transazione = connessione.BeginTransaction
                Dim comando As New OleDbCommand
                comando.Connection = connessione
                query = "DELETE " & _
                        "FROM lavorazioni " & _
                        " WHERE idlav=@idlav"
                aggiungi_parametro(comando, "@idlav", OleDbType.Integer, obj.id)
                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                transazione.Commit()
                comando.Dispose()
                comando = Nothing
                transazione.Dispose()
                transazione = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                valore_ritorno = True
            Catch ex As Exception
                If transazione IsNot Nothing Then
                    transazione.Rollback()
                End If
                valore_ritorno = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
            End Try
            Return valore_ritorno
        End If
    End Function

    'Selezione Record
    Public Function elenco_record() As List(Of tabella_lavorazioni)
        ' Returns every lavorazioni row with the descriptions of its four linked articles. It
        ' returns Nothing both when the table is empty and when an error occurs, so callers must
        ' test for Nothing rather than for an empty list.
        Dim valore_ritorno As List(Of tabella_lavorazioni) = Nothing
        Try
            ' Access SQL needs each extra JOIN wrapped in parentheses, hence the three opening
            ' brackets. LEFT JOIN keeps rows whose article id matches no articoli entry, leaving
            ' that description column null.
            query = "SELECT idlav,descrizionelav,fkartgr,fkartpr,fkartpr1,fkartpr2,resa,art.descrizione AS dsgr,art0.descrizione AS dspr,art1.descrizione AS dspr1,art2.descrizione AS dspr2 FROM ((( lavorazioni " & _
                    " LEFT JOIN articoli AS art ON art.id_prodotto=lavorazioni.fkartgr)" & _
                    " LEFT JOIN articoli AS art0 ON art0.id_prodotto=lavorazioni.fkartpr)" & _
                    " LEFT JOIN articoli AS art1 ON art1.id_prodotto=lavorazioni.fkartpr1)" & _
                    " LEFT JOIN articoli AS art2 ON art2.id_prodotto=lavorazioni.fkartpr2"
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader = comando.ExecuteReader()
            If reader.HasRows() = True Then
                valore_ritorno = New List(Of tabella_lavorazioni)
                Do While reader.Read()
                    Dim lavorazione As New tabella_lavorazioni
                    With lavorazione
                        ' The Integer and Double columns are assigned straight from the reader, so
                        ' a null in idlav, an fk column or resa throws here, and the whole call
                        ' ends in the Catch with Nothing.
                        .id = reader("idlav")
                        .descrizione_lavorazione = reader("descrizionelav").ToString
                        .fkarticolo_grezzo = reader("fkartgr")
                        .fkarticolo_prodotto = reader("fkartpr")
                        .fkarticolo_prodotto_1 = reader("fkartpr1")
                        .fkarticolo_prodotto_2 = reader("fkartpr2")
                        .resa = reader("resa")
                        ' ToString turns the DBNull of an unmatched LEFT JOIN into an empty
                        ' string, so a missing article gives "" instead of an error.
                        .descrizione_articolo_grezzo = reader("dsgr").ToString
                        .descrizione_articolo_prodotto = reader("dspr").ToString
                        .descrizione_articolo_prodotto_1 = reader("dspr1").ToString
                        .descrizione_articolo_prodotto_2 = reader("dspr2").ToString
                    End With
                    valore_ritorno.Add(lavorazione)
                    lavorazione = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            valore_ritorno = Nothing
        End Try
        Return valore_ritorno
    End Function

    ''' <summary>
    ''' Looks up the row whose idlav equals obj.id with the same joined query as elenco_record,
    ''' reading only obj.id from the argument and returning a new object. Returns Nothing when no
    ''' row matches or when an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_lavorazioni) As tabella_lavorazioni
        Dim valore_ritorno As tabella_lavorazioni = Nothing
        Try
            query = "SELECT idlav,descrizionelav,fkartgr,fkartpr,fkartpr1,fkartpr2,resa,art.descrizione AS dsgr,art0.descrizione AS dspr,art1.descrizione AS dspr1,art2.descrizione AS dspr2 FROM ((( lavorazioni " & _
                    " LEFT JOIN articoli AS art ON art.id_prodotto=lavorazioni.fkartgr)" & _
                    " LEFT JOIN articoli AS art0 ON art0.id_prodotto=lavorazioni.fkartpr)" & _
                    " LEFT JOIN articoli AS art1 ON art1.id_prodotto=lavorazioni.fkartpr1)" & _
                    " LEFT JOIN articoli AS art2 ON art2.id_prodotto=lavorazioni.fkartpr2" & _
                    " WHERE idlav=@idlav"
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            aggiungi_parametro(comando, "@idlav", OleDbType.Integer, obj.id)
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader = comando.ExecuteReader()
            If reader.HasRows() = True Then
                ' Only the first row is read; idlav is the primary key, so at most one row can
                ' match.
                reader.Read()
                Dim lavorazione As New tabella_lavorazioni
                With lavorazione
                    .id = reader("idlav")
                    .descrizione_lavorazione = reader("descrizionelav").ToString
                    .fkarticolo_grezzo = reader("fkartgr")
                    .fkarticolo_prodotto = reader("fkartpr")
                    .fkarticolo_prodotto_1 = reader("fkartpr1")
                    .fkarticolo_prodotto_2 = reader("fkartpr2")
                    .resa = reader("resa")
                    .descrizione_articolo_grezzo = reader("dsgr").ToString
                    .descrizione_articolo_prodotto = reader("dspr").ToString
                    .descrizione_articolo_prodotto_1 = reader("dspr1").ToString
                    .descrizione_articolo_prodotto_2 = reader("dspr2").ToString
                End With
                valore_ritorno = lavorazione
                lavorazione = Nothing
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            valore_ritorno = Nothing
        End Try
        Return valore_ritorno
    End Function

    'Contatore
    Public Function contatore_record() As Integer
        ' Reserves the next id by reading numeroindice from the indici row with idindice 24,
        ' adding one and writing it back in one transaction. For example, a stored 41 is updated
        ' to 42 and 42 is returned. On any failure, including a missing row, where Read finds
        ' nothing and the column access throws, it rolls back so the stored number is unchanged
        ' and returns -1.
        Dim valore_ritorno As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim comando As OleDbCommand
        Dim comando_aggiorna As OleDbCommand
        Dim connessione As OleDbConnection
        Dim numero_cliente As Integer
        Dim reader As OleDbDataReader
        Try
            valore_ritorno = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            'eseguo una query per ottenere il numero contatore
            comando = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=24"
            comando.Connection = connessione
            comando.CommandText = query
            ' The read and the later update share transazione, so the increment is committed or
            ' rolled back as one unit.
            comando.Transaction = transazione
            reader = comando.ExecuteReader()
            numero_cliente = 0
            reader.Read()
            numero_cliente = reader("numeroindice")
            numero_cliente = numero_cliente + 1 'aggiungo un'unita'
            ' The reader must be closed before comando_aggiorna runs, because the connection
            ' cannot execute another command while a reader is open on it.
            reader.Close()
            reader = Nothing

            'aggiorno il database con il nuovo numero contatore
            comando_aggiorna = New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & numero_cliente & " WHERE idindice=24"
            comando_aggiorna.Connection = connessione
            comando_aggiorna.CommandText = query
            comando_aggiorna.Transaction = transazione
            comando_aggiorna.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando_aggiorna.Dispose()
            comando_aggiorna = Nothing
            ' The commit comes only after the update has succeeded, so a failure anywhere above
            ' leaves numeroindice as it was.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            'restituisco il numero contatore
            valore_ritorno = numero_cliente
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' -1 is the value inserimento_record refuses, so a failed counter cannot lead to an
            ' insert.
            valore_ritorno = -1
        End Try
        Return valore_ritorno
    End Function

End Class

''' <summary>
''' Carries one lavorazioni row. id and the four fk properties map to the table's Integer columns
''' and resa maps to its Double column. The four descrizione_articolo properties are filled only by
''' elenco_record and dettagli_record from the joined articoli rows.
''' </summary>
Public Class tabella_lavorazioni

    ''' <summary>
    ''' A new object has id 0, so it fails campi_obbligatori until an id is assigned; the fk values
    ''' also start at 0.
    ''' </summary>
    Private pidlv, pfkartgr, pfkartpr, pfkartpr1, pfkartpr2 As Integer
    ''' <summary>
    ''' These start as Nothing; the write methods convert a Nothing description to an empty string
    ''' before storing it.
    ''' </summary>
    Private pdslav, pdsartgr, pdsartpr, pdsartpr1, pdsartpr2 As String
    Private prs As Double

    Public Property resa() As Double
        Get
            Return prs
        End Get
        Set(ByVal value As Double)
            prs = value
        End Set
    End Property
    Public Property descrizione_articolo_prodotto_2() As String
        Get
            Return pdsartpr2
        End Get
        Set(ByVal value As String)
            pdsartpr2 = value
        End Set
    End Property
    Public Property fkarticolo_prodotto_2() As Integer
        Get
            Return pfkartpr2
        End Get
        Set(ByVal value As Integer)
            pfkartpr2 = value
        End Set
    End Property
    Public Property descrizione_articolo_prodotto_1() As String
        Get
            Return pdsartpr1
        End Get
        Set(ByVal value As String)
            pdsartpr1 = value
        End Set
    End Property
    Public Property fkarticolo_prodotto_1() As Integer
        Get
            Return pfkartpr1
        End Get
        Set(ByVal value As Integer)
            pfkartpr1 = value
        End Set
    End Property
    Public Property descrizione_articolo_prodotto() As String
        Get
            Return pdsartpr
        End Get
        Set(ByVal value As String)
            pdsartpr = value
        End Set
    End Property
    Public Property fkarticolo_prodotto() As Integer
        Get
            Return pfkartpr
        End Get
        Set(ByVal value As Integer)
            pfkartpr = value
        End Set
    End Property
    Public Property descrizione_articolo_grezzo() As String
        Get
            Return pdsartgr
        End Get
        Set(ByVal value As String)
            pdsartgr = value
        End Set
    End Property
    Public Property fkarticolo_grezzo() As Integer
        Get
            Return pfkartgr
        End Get
        Set(ByVal value As Integer)
            pfkartgr = value
        End Set
    End Property
    Public Property descrizione_lavorazione() As String
        Get
            Return pdslav
        End Get
        Set(ByVal value As String)
            pdslav = value
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return pidlv
        End Get
        Set(ByVal value As Integer)
            pidlv = value
        End Set
    End Property

End Class
