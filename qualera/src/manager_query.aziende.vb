' Reads and writes the annata, annotazioni_rigo, aromi and fondi tables over the shared OleDb
' connection objcn, and enlists each command in objTr whenever that transaction is set. Every
' method first checks that objcn is open. It then builds a command, fills its parameters through
' aggiungi_parametro, executes it, and maps rows to or from the model objects. None of these
' methods opens, closes, commits or rolls back anything, so the caller must open objcn and manage
' objTr beforehand. Errors never propagate: they are shown in a message box and the method returns
' False or Nothing.
Partial Public Class manager_bancadati
    Inherits Database

#Region "Anagrafica aziende principale-annate"


    ''' <summary>
    ''' Returns every annata row as a new list, in whatever order the database yields, since the
    ''' query has no ORDER BY. For example, a table holding ids 1 and 2 gives a two-item list, and
    ''' an empty table gives a list with Count 0. A closed connection or any exception gives Nothing
    ''' instead, so callers can tell an empty table from a failure.
    ''' </summary>
    Public Function elenco_record_tabella_annata() As List(Of model_annate)
        Dim lista_annate As List(Of model_annate) = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim lista_temp As List(Of model_annate)
        Dim query As String
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim obj As model_annate
        Try
            ' When objcn is not open, nothing is queried: the connection error message is shown
            ' and lista_annate stays Nothing.
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_annata,annata FROM annata "
                cmd = New OleDb.OleDbCommand
                cmd.CommandText = query
                ' A command on a connection with a pending OleDb transaction must carry that
                ' transaction or execution throws, so objTr is attached whenever it exists.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                dr = cmd.ExecuteReader
                ' Releasing the command reference does not end the reader, which keeps reading
                ' through objcn.
                cmd = Nothing
                ' Rows are gathered in lista_temp and handed to the result only after the reader
                ' is closed, so a failure partway through returns Nothing rather than a partial
                ' list.
                lista_temp = New List(Of model_annate)
                If dr.HasRows Then
                    Do While dr.Read

                        obj = New model_annate
                        With obj
                            .id_annata = CType(dr("id_annata"), Integer)
                            ' CType to String throws on a DBNull annata value. The exception is
                            ' caught below, and the whole call then returns Nothing. The other
                            ' tables in this class use ToString, which turns DBNull into an empty
                            ' string.
                            .descrizione_annata = CType(dr("annata"), String)
                        End With
                        lista_temp.Add(obj)
                        obj = Nothing
                    Loop
                End If
                dr.Close()
                dr = Nothing
                lista_annate = lista_temp
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The reader is closed on failure so that it does not stay open on the shared
            ' connection.
            If IsNothing(dr) = False AndAlso dr.IsClosed = False Then dr.Close()
            dr = Nothing
            MsgBox(ex.Message & " - elenco_record_tabella_annata", MsgBoxStyle.Critical, "DrateZo")
            lista_annate = Nothing
        End Try
        Return lista_annate
    End Function
    ''' <summary>
    ''' Looks up the annata row whose id_annata equals obj.id_annata; no other field of obj is read.
    ''' Returns a new model_annate, or Nothing when no row matches, the connection is closed or the
    ''' query fails. A Nothing obj raises inside the Try and also ends as Nothing.
    ''' </summary>
    Public Function dettagli_record_tabella_annata(ByVal obj As model_annate) As model_annate
        Dim dettagli_annata As model_annate = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim query As String
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim objr As model_annate
        Try
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_annata,annata FROM annata  WHERE id_annata=@id_annata"
                cmd = New OleDb.OleDbCommand(query, objcn)
                ' OleDb binds parameters by position in the order they are added, so the
                ' aggiungi_parametro calls must follow the order of the placeholders in the query
                ' text.
                aggiungi_parametro(cmd, "@id_annata", OleDb.OleDbType.Integer, obj.id_annata)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                dr = cmd.ExecuteReader
                cmd = Nothing
                ' Only the first matching row is read; any further rows with the same id are
                ' ignored.
                If dr.HasRows Then
                    dr.Read()
                    objr = New model_annate
                    With objr
                        .id_annata = CType(dr("id_annata"), Integer)
                        .descrizione_annata = CType(dr("annata"), String)
                    End With
                    dettagli_annata = objr
                    objr = Nothing
                End If
                dr.Close()
                dr = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If IsNothing(dr) = False AndAlso dr.IsClosed = False Then dr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_annata", MsgBoxStyle.Critical, "DrateZo")
            dettagli_annata = Nothing
        End Try
        Return dettagli_annata
    End Function
#End Region

#Region "Anagrafica aziende principale-annotazionerigodocumento"
    ''' <summary>
    ''' Adds one annotazioni_rigo row built from obj. It returns True only when the database reports
    ''' exactly one inserted row. The id is not generated here: the caller supplies it, and -1 is
    ''' refused with the msg_Errore_contatore message.
    ''' </summary>
    Public Function inserimento_record_tabella_annotazionerigodocumento(ByVal obj As model_annotazionerigodocumento) As Boolean
        Dim inserito As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            ' This check runs before the connection test, so -1 is refused even when objcn is
            ' closed. Exit Function then returns the Boolean default, False.
            If obj.id_annotazione = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' verifica_indice receives the table, the key column and the new id, together with
                ' objcn and objTr. When it returns False, the insert is abandoned with
                ' msg_Errore_indice and nothing is written.
                If verifica_indice("annotazioni_rigo", "id_annotazione", "", obj.id_annotazione, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                query = "INSERT INTO annotazioni_rigo (id_annotazione,descrizione_annotazione) VALUES (@id_annotazione,@descrizione_annotazione)"
                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                ' Concatenating with an empty string turns a Nothing description into "", so the
                ' column receives an empty string rather than DBNull.
                aggiungi_parametro(cmd, "@descrizione_annotazione", OleDb.OleDbType.LongVarChar, "" & obj.descrizione_annotazione)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Any other count, including 0, leaves inserito False.
                If righe_interessate = 1 Then
                    inserito = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' This also covers a Nothing obj, because the id check sits inside the Try and throws
            ' there.
            inserito = False
            MsgBox(ex.Message & " - inserimento_record_tabella_annotazionerigodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserito
    End Function
    ''' <summary>
    ''' Overwrites descrizione_annotazione of the row keyed by obj.id_annotazione; the id itself is
    ''' never changed. The method returns True only when exactly one row is affected. An id that
    ''' matches no row makes ExecuteNonQuery return 0, so the result is False with no message shown.
    ''' </summary>
    Public Function aggiornamento_record_tabella_annotazionerigodocumento(ByVal obj As model_annotazionerigodocumento) As Boolean
        Dim aggiornato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "UPDATE annotazioni_rigo SET descrizione_annotazione=@descrizione_causale" & " WHERE id_annotazione=@id_annotazione"

                cmd = New OleDb.OleDbCommand(query, objcn)
                ' Because OleDb fills placeholders by position rather than by name, the first
                ' parameter added goes to the SET value and the second to the WHERE id. Keep this
                ' order if the query text changes.
                aggiungi_parametro(cmd, "@descrizione_annotazione", OleDb.OleDbType.LongVarChar, "" & obj.descrizione_annotazione)
                aggiungi_parametro(cmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    aggiornato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornato = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_annotazionerigodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornato
    End Function
    ''' <summary>
    ''' Removes the annotazioni_rigo row with obj.id_annotazione. It returns True only when exactly
    ''' one row is deleted, and an unknown id gives False without any message.
    ''' </summary>
    Public Function elimina_record_tabella_annotazionerigodocumento(ByVal obj As model_annotazionerigodocumento) As Boolean
        Dim eliminato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "DELETE FROM annotazioni_rigo " & " WHERE id_annotazione=@id_annotazione"

                cmd = New OleDb.OleDbCommand(query, objcn)
                ' The single parameter fills the only placeholder, the WHERE id.
                aggiungi_parametro(cmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    eliminato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            eliminato = False
            MsgBox(ex.Message & " - elimina_record_tabella_annotazionerigodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return eliminato
    End Function
    ''' <summary>
    ''' Lists every annotazioni_rigo row with no ordering. It follows the annata list contract: an
    ''' empty list when the table has no rows, and Nothing when objcn is closed or the read fails.
    ''' </summary>
    Public Function elenco_record_tabella_annotazionerigodocumento() As List(Of model_annotazionerigodocumento)
        Dim lista_annotazionerigodocumentoi As List(Of model_annotazionerigodocumento) = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim lista_temp As List(Of model_annotazionerigodocumento)
        Dim query As String
        Dim dr As OleDb.OleDbDataReader
        Dim obj As model_annotazionerigodocumento
        Try
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_annotazione,descrizione_annotazione FROM annotazioni_rigo "
                cmd = New OleDb.OleDbCommand
                cmd.CommandText = query
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                dr = cmd.ExecuteReader
                cmd = Nothing
                lista_temp = New List(Of model_annotazionerigodocumento)
                If dr.HasRows Then
                    Do While dr.Read

                        obj = New model_annotazionerigodocumento
                        With obj
                            .id_annotazione = CType(dr("id_annotazione"), Integer)
                            ' ToString turns a DBNull description into "" instead of throwing, so
                            ' rows with no text still appear in the list.
                            .descrizione_annotazione = dr("descrizione_annotazione").ToString
                        End With
                        lista_temp.Add(obj)
                        obj = Nothing
                    Loop
                End If
                dr.Close()
                dr = Nothing
                lista_annotazionerigodocumentoi = lista_temp
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_annotazionerigodocumento", MsgBoxStyle.Critical, "DrateZo")
            lista_annotazionerigodocumentoi = Nothing
        End Try
        Return lista_annotazionerigodocumentoi
    End Function
    ''' <summary>
    ''' Fetches the annotazioni_rigo row with obj.id_annotazione, reading only the first match. It
    ''' returns Nothing when no row matches, the connection is closed or an error occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_annotazionerigodocumento(ByVal obj As model_annotazionerigodocumento) As model_annotazionerigodocumento
        Dim dettagli_annotazionerigodocumento As model_annotazionerigodocumento = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim query As String
        Dim dr As OleDb.OleDbDataReader
        Dim objr As model_annotazionerigodocumento
        Try
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_annotazione,descrizione_annotazione FROM annotazioni_rigo " & " WHERE id_annotazione=@id_annotazione"
                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                dr = cmd.ExecuteReader
                cmd = Nothing
                If dr.HasRows Then
                    dr.Read()
                    objr = New model_annotazionerigodocumento
                    With objr
                        .id_annotazione = CType(dr("id_annotazione"), Integer)
                        ' A DBNull description comes back as "", the same as an empty one.
                        .descrizione_annotazione = dr("descrizione_annotazione").ToString
                    End With
                    dettagli_annotazionerigodocumento = objr
                    objr = Nothing
                End If
                dr.Close()
                dr = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_annotazionerigodocumento", MsgBoxStyle.Critical, "DrateZo")
            dettagli_annotazionerigodocumento = Nothing
        End Try
        Return dettagli_annotazionerigodocumento
    End Function
#End Region

#Region "Anagrafica aziende principale-aromi"
    ''' <summary>
    ''' Inserts one aromi row in the same steps as the annotation insert. It refuses id -1, asks
    ''' verifica_indice about aromi.id_aroma, then inserts and requires exactly one affected row for
    ''' True.
    ''' </summary>
    Public Function inserimento_record_tabella_aromi(ByVal obj As model_aromi) As Boolean
        Dim inserito As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If obj.id_aroma = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' A False answer stops the insert before any SQL runs, with the index error
                ' message.
                If verifica_indice("aromi", "id_aroma", "", obj.id_aroma, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                query = "INSERT INTO aromi (id_aroma,descrizione_aroma) VALUES (@id_aroma,@descrizione_aroma)"
                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_aroma", OleDb.OleDbType.Integer, obj.id_aroma)
                ' A Nothing description is stored as "". This column is sent as VarChar, whereas
                ' the annotation text uses LongVarChar.
                aggiungi_parametro(cmd, "@descrizione_aroma", OleDb.OleDbType.VarChar, "" & obj.descrizione_aroma)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    inserito = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserito = False
            MsgBox(ex.Message & " - inserimento_record_tabella_aromi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserito
    End Function
    ''' <summary>
    ''' Changes only descrizione_aroma of the row with obj.id_aroma. The result is False when the
    ''' count of affected rows is anything but one, for example 0 for an id that no longer exists.
    ''' </summary>
    Public Function aggiornamento_record_tabella_aromi(ByVal obj As model_aromi) As Boolean
        Dim aggiornato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "UPDATE aromi SET descrizione_aroma=@descrizione_aroma" & " WHERE id_aroma=@id_aroma"

                cmd = New OleDb.OleDbCommand(query, objcn)
                ' The description is added before the id to match the placeholder order: SET value
                ' first, WHERE id second.
                aggiungi_parametro(cmd, "@descrizione_aroma", OleDb.OleDbType.VarChar, "" & obj.descrizione_aroma)
                aggiungi_parametro(cmd, "@id_aroma", OleDb.OleDbType.Integer, obj.id_aroma)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    aggiornato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornato = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_aromi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornato
    End Function
    ''' <summary>
    ''' Deletes the aromi row with obj.id_aroma; True requires exactly one deleted row.
    ''' </summary>
    Public Function elimina_record_tabella_aromi(ByVal obj As model_aromi) As Boolean
        Dim eliminato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "DELETE FROM aromi " & " WHERE id_aroma=@id_aroma"

                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_aroma", OleDb.OleDbType.Integer, obj.id_aroma)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                ' A count of 0 means no row had that id, and eliminato stays False.
                If righe_interessate = 1 Then
                    eliminato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            eliminato = False
            MsgBox(ex.Message & " - elimina_record_tabella_aromi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return eliminato
    End Function
    ''' <summary>
    ''' Lists all aromi rows in database order. The result is an empty list for an empty table, and
    ''' Nothing for a closed connection or a failed read.
    ''' </summary>
    Public Function elenco_record_tabella_aromi() As List(Of model_aromi)
        Dim lista_aromii As List(Of model_aromi) = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim lista_temp As List(Of model_aromi)
        Dim query As String
        Dim dr As OleDb.OleDbDataReader
        Dim obj As model_aromi
        Try
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_aroma,descrizione_aroma FROM aromi "
                cmd = New OleDb.OleDbCommand
                cmd.CommandText = query
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                dr = cmd.ExecuteReader
                cmd = Nothing
                lista_temp = New List(Of model_aromi)
                If dr.HasRows Then
                    Do While dr.Read

                        obj = New model_aromi
                        With obj
                            .id_aroma = CType(dr("id_aroma"), Integer)
                            ' ToString maps DBNull to "", so a missing description never aborts
                            ' the list.
                            .descrizione_aroma = dr("descrizione_aroma").ToString
                        End With
                        lista_temp.Add(obj)
                        obj = Nothing
                    Loop
                End If
                dr.Close()
                dr = Nothing
                lista_aromii = lista_temp
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_aromi", MsgBoxStyle.Critical, "DrateZo")
            lista_aromii = Nothing
        End Try
        Return lista_aromii
    End Function
    ''' <summary>
    ''' Returns the first aromi row whose id_aroma equals obj.id_aroma, or Nothing when there is
    ''' none or when the query cannot run.
    ''' </summary>
    Public Function dettagli_record_tabella_aromi(ByVal obj As model_aromi) As model_aromi
        Dim dettagli_aroma As model_aromi = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim query As String
        Dim dr As OleDb.OleDbDataReader
        Dim objr As model_aromi
        Try
            If objcn.State = ConnectionState.Open Then
                query = "SELECT id_aroma,descrizione_aroma FROM aromi " & " WHERE id_aroma=@id_aroma"
                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_aroma", OleDb.OleDbType.Integer, obj.id_aroma)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                dr = cmd.ExecuteReader
                cmd = Nothing
                ' HasRows is False when no row matches, leaving dettagli_aroma as Nothing.
                If dr.HasRows Then
                    dr.Read()
                    objr = New model_aromi
                    With objr
                        .id_aroma = CType(dr("id_aroma"), Integer)
                        .descrizione_aroma = dr("descrizione_aroma").ToString
                    End With
                    dettagli_aroma = objr
                    objr = Nothing
                End If
                dr.Close()
                dr = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_aromi", MsgBoxStyle.Critical, "DrateZo")
            dettagli_aroma = Nothing
        End Try
        Return dettagli_aroma
    End Function
#End Region

#Region "Soggetti interessati all'azienda"
    ''' <summary>
    ''' Inserts one fondi row keyed by id_terreno and tied to obj.fkanagrafica through
    ''' fk_anagrafica. The same -1 and verifica_indice checks as the other inserts run first, and
    ''' True needs exactly one inserted row.
    ''' </summary>
    Public Function inserimento_record_tabella_fondisoggetto(ByVal obj As model_fondi_soggetti) As Boolean
        Dim inserito As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If obj.id_terreno = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The duplicate check is made against fondi.id_terreno with the caller-supplied
                ' id.
                If verifica_indice("fondi", "id_terreno", "", obj.id_terreno, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                query = "INSERT INTO fondi (id_terreno,fk_anagrafica,descrizione_fondo,particella,indirizzofd,capfd,cittafd,provfd) VALUES (@id_terreno,@fk_anagrafica,@descrizione_fondo,@particella,@indirizzofd,@capfd,@cittafd,@provfd)"
                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)
                ' fk_anagrafica is written only here, because the update below does not touch it.
                ' Within these methods, tying a fondi row to another anagrafica therefore takes a
                ' delete and a new insert.
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fkanagrafica)
                aggiungi_parametro(cmd, "@descrizione_fondo", OleDb.OleDbType.VarChar, "" & obj.descrizione_fondo)
                aggiungi_parametro(cmd, "@particella", OleDb.OleDbType.VarChar, "" & obj.particella)
                ' Model fields map to columns with other names: indirizzo goes to indirizzofd, cap
                ' to capfd, citta to cittafd and provincia to provfd. Each Nothing value becomes
                ' "".
                aggiungi_parametro(cmd, "@indirizzofd", OleDb.OleDbType.VarChar, "" & obj.indirizzo)
                aggiungi_parametro(cmd, "@capfd", OleDb.OleDbType.VarChar, "" & obj.cap)
                aggiungi_parametro(cmd, "@cittafd", OleDb.OleDbType.VarChar, "" & obj.citta)
                aggiungi_parametro(cmd, "@provfd", OleDb.OleDbType.VarChar, "" & obj.provincia)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    inserito = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserito = False
            MsgBox(ex.Message & " - inserimento_record_tabella_fondisoggetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserito
    End Function
    ''' <summary>
    ''' Rewrites the six text columns of the fondi row with obj.id_terreno, leaving id_terreno and
    ''' fk_anagrafica unchanged. It returns True only when exactly one row changes.
    ''' </summary>
    Public Function aggiornamento_record_tabella_fondisoggetto(ByVal obj As model_fondi_soggetti) As Boolean
        Dim aggiornato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "UPDATE fondi SET descrizione_fondo=@descrizione_fondo,particella=@particella,indirizzofd=@indirizzofd,capfd=@capfd,cittafd=@cittafd,provfd=@provfd" & " WHERE id_terreno=@id_terreno"

                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@descrizione_fondo", OleDb.OleDbType.VarChar, "" & obj.descrizione_fondo)
                aggiungi_parametro(cmd, "@particella", OleDb.OleDbType.VarChar, "" & obj.particella)
                aggiungi_parametro(cmd, "@indirizzofd", OleDb.OleDbType.VarChar, "" & obj.indirizzo)
                aggiungi_parametro(cmd, "@capfd", OleDb.OleDbType.VarChar, "" & obj.cap)
                aggiungi_parametro(cmd, "@cittafd", OleDb.OleDbType.VarChar, "" & obj.citta)
                aggiungi_parametro(cmd, "@provfd", OleDb.OleDbType.VarChar, "" & obj.provincia)
                ' The id is added last because its placeholder comes after the six SET values.
                ' Adding it earlier would shift every value into the wrong column.
                aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                If righe_interessate = 1 Then
                    aggiornato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornato = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_fondisoggetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornato
    End Function
    ''' <summary>
    ''' Deletes the fondi row with obj.id_terreno. An unknown id returns False without a message,
    ''' and any exception is shown and also gives False.
    ''' </summary>
    Public Function elimina_record_tabella_fondisoggetto(ByVal obj As model_fondi_soggetti) As Boolean
        Dim eliminato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim righe_interessate As Integer
        Dim query As String
        Try
            If objcn.State = ConnectionState.Open Then
                query = "DELETE FROM fondi " & " WHERE id_terreno=@id_terreno"

                cmd = New OleDb.OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                righe_interessate = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Only a single deleted row counts as success; 0 leaves eliminato False.
                If righe_interessate = 1 Then
                    eliminato = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            eliminato = False
            MsgBox(ex.Message & " - elimina_record_tabella_fondisoggetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return eliminato
    End Function


#End Region

End Class
