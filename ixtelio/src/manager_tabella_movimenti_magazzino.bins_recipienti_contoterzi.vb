' Reads container and packaging stock from the warehouse movements table through OleDb and returns
' it as single values or lists of tabella_movimenti_magazzino. Each function opens its own
' connection from stringa_di_connesione and builds one SQL string with the cutoff date as a
' #MM/dd/yyyy HH:mm# Access-style literal. Grouped rows are copied field by field into new
' objects. The only shared state is the connection string, so the functions can be called in any
' order. On an exception a message box is shown, the connection is closed, and the function
' returns 0 or Nothing.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Restituisce il cliente associato ad una determinata tipologia di bins
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Function cliente_bins_associato(ByVal al As Date, ByVal idbins As Integer) As Integer
        ' Starts at 0 so that a query with no qualifying subject also returns 0.
        Dim idsoggetto As Integer = 0
        Dim conn As New OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try
            ' Unlike the two list functions, this filter uses <= and so includes movements at
            ' exactly the cutoff time; only rows with molite=false for the given fkimballo count.
            Dim query As String = "SELECT fk_anagrafica FROM magazzino WHERE molite=false AND data_operazione<= #" & al.ToString("MM/dd/yyyy HH:mm") & "# AND fkimballo=" & idbins
            ' Keeps a subject only when its total carico is positive: loads of 5 and 0 for one
            ' subject pass, while a subject whose loads total 0 is dropped.
            query &= " GROUP BY fk_anagrafica HAVING SUM(carico) >0"
            Dim cmd As New OleDbCommand()
            cmd.CommandText = query
            cmd.Connection = conn
            ' ExecuteScalar takes the first column of the first row, so when several subjects
            ' qualify only the first one returned is used; with no rows the result is Nothing,
            ' which converts to 0.
            idsoggetto = cmd.ExecuteScalar
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            ' A failure is shown in a message box and also yields 0.
            MsgBox(ex.Message)
            idsoggetto = 0
            conn.Close()
            conn = Nothing
        End Try
        Return idsoggetto
    End Function
    ''' <summary>
    ''' Restituisce l'elenco dei recipienti in giacanza ad una certa data differenziabili per societa/soggetto che lo possiede
    ''' </summary>
    ''' <returns>List(Of tabella_movimenti_magazzino)</returns>
    Public Function elencorecipienticontoterzi(ByVal al As Date) As List(Of tabella_movimenti_magazzino)
        Dim conn As New OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try
            Dim query As String = ""
            ' Stock per container and owner is total carico minus total scarico over all earlier
            ' movements.
            query = "SELECT fk_recipiente,recipienti.codice AS codrec,anagrafica.denominazione AS dsnom,anagrafica.codice AS cd,anagrafica.indirizzo AS ind,anagrafica.citta AS cit,anagrafica.partita_iva AS piva,anagrafica.codice_fiscale AS cf,SUM(carico)-SUM(scarico) AS giacenza "
            ' Inner joins drop any movement whose container, subject or article has no matching
            ' row.
            query &= "FROM ((magazzino INNER JOIN recipienti ON recipienti.idrecipiente=magazzino.fk_recipiente) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica) INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo "
            ' The strict < excludes movements made exactly at the cutoff time.
            query &= "WHERE data_operazione< #" & al.ToString("MM/dd/yyyy HH:mm") & "#"
            query &= " GROUP BY fk_recipiente,recipienti.codice,anagrafica.denominazione,anagrafica.codice,anagrafica.indirizzo,anagrafica.citta,anagrafica.partita_iva,anagrafica.codice_fiscale"
            ' Only positive stock is listed: carico 10 with scarico 10 gives 0 and is dropped,
            ' while 10 with 4 gives 6 and is kept.
            query &= " HAVING SUM(carico)-SUM(scarico) >0"
            Dim cmd As New OleDbCommand()
            cmd.CommandText = query
            cmd.Connection = conn
            Dim dbRead As OleDbDataReader = cmd.ExecuteReader
            cmd = Nothing
            ' When nothing matches, the caller gets this empty list; Nothing is returned only
            ' after an error.
            Dim listam As New List(Of tabella_movimenti_magazzino)
            If dbRead.HasRows Then
                While dbRead.Read
                    Dim m As New tabella_movimenti_magazzino
                    m.fk_recipiente = dbRead("fk_recipiente")
                    m.descrizione_recipiente = dbRead("codrec").ToString

                    m.denominazione_anagrafica = dbRead("dsnom").ToString
                    m.giacenza = dbRead("giacenza")
                    m.codice_anagrafica = dbRead("cd")
                    ' Address and city are joined into one field as "address - city".
                    m.indirizzo = dbRead("ind").ToString & " - " & dbRead("cit").ToString
                    m.partita_iva = dbRead("piva").ToString
                    m.codice_fiscale = dbRead("cf").ToString
                    listam.Add(m)
                    m = Nothing
                End While
            End If
            dbRead.Close()
            dbRead = Nothing
            conn.Close()
            conn = Nothing
            Return listam
        Catch ex As Exception
            MsgBox(ex.Message)
            conn.Close()
            conn = Nothing
            ' Callers must tell this Nothing apart from an empty list that means no stock.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' restituisce l'elenco delle tipologie di bins in giacenzaal to con tutte le informazioni
    ''' </summary>
    ''' <returns>List(Of tabella_movimenti_magazzino)</returns>
    Public Function elencobinsdamolire(ByVal al As Date, ByVal idsoggetto As Integer) As List(Of tabella_movimenti_magazzino)
        Dim conn As New OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try
            ' totcarico sums only carico and subtracts no scarico; there is no HAVING, so groups
            ' whose loads total 0 are also returned.
            Dim query As String = "SELECT fkimballo,imballi.descrizione_imballo AS dsimb,fk_anagrafica,anagrafica.denominazione AS dsnom,anagrafica.codice AS cd,anagrafica.indirizzo AS ind,anagrafica.citta AS cit,anagrafica.partita_iva AS piva,anagrafica.codice_fiscale AS cf,SUM(carico) AS totcarico "
            query &= "FROM (magazzino INNER JOIN imballi ON imballi.id_imballo=magazzino.fkimballo) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica WHERE molite=false AND data_operazione< #" & al.ToString("MM/dd/yyyy HH:mm") & "#"
            ' An idsoggetto of 0 or below means no subject filter, so every subject is listed.
            If idsoggetto > 0 Then
                query &= " AND fk_anagrafica=" & idsoggetto & ""
            End If
            query &= " GROUP BY fkimballo,imballi.descrizione_imballo,fk_anagrafica,anagrafica.denominazione,anagrafica.codice,anagrafica.indirizzo,anagrafica.citta,anagrafica.partita_iva,anagrafica.codice_fiscale"
            Dim cmd As New OleDbCommand()
            cmd.CommandText = query
            cmd.Connection = conn
            Dim dbRead As OleDbDataReader = cmd.ExecuteReader
            cmd = Nothing
            Dim listam As New List(Of tabella_movimenti_magazzino)
            If dbRead.HasRows Then
                While dbRead.Read
                    Dim m As New tabella_movimenti_magazzino
                    m.fkimballo = dbRead("fkimballo")
                    m.descrizione_imballo = dbRead("dsimb").ToString

                    m.fk_anagrafica = dbRead("fk_anagrafica")
                    m.denominazione_anagrafica = dbRead("dsnom").ToString
                    ' The total load per packaging type and subject goes into carico, not into
                    ' giacenza.
                    m.carico = dbRead("totcarico")
                    m.codice_anagrafica = dbRead("cd")
                    m.indirizzo = dbRead("ind").ToString & " - " & dbRead("cit").ToString
                    m.partita_iva = dbRead("piva").ToString
                    m.codice_fiscale = dbRead("cf").ToString
                    listam.Add(m)
                    m = Nothing
                End While
            End If
            dbRead.Close()
            dbRead = Nothing
            conn.Close()
            conn = Nothing
            Return listam
        Catch ex As Exception
            MsgBox(ex.Message)
            conn.Close()
            conn = Nothing
            ' On failure the list is Nothing rather than empty, as in elencorecipienticontoterzi.
            Return Nothing
        End Try
    End Function
End Class
