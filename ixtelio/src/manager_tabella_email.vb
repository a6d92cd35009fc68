' Stores SMTP settings in the parametri_email table through OLE DB and sends mail either over SMTP
' or through Outlook. Each data method opens its own connection, runs one parameterised statement
' (inside a transaction for writes), closes it, reports failures in a message box, and returns
' False or Nothing. contatore_record supplies new ids from a counter row, and inserimento_record
' rejects the -1 that it returns on failure. The MailMessage and SmtpClient fields live as long as
' the manager, so attachments added by allega_file or allega_documento stay for every invia_email
' until elimina_allegati runs. The Outlook path needs crea_oggetto_outlook, then any number of
' attacca_documenti_outlook calls, then avvia_outlook.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Net.Mime
Imports Microsoft.Office.Interop
Public Class manager_tabella_email
    ''' <summary>
    ''' Scratch SQL text that every method overwrites before running its own statement.
    ''' </summary>
    Dim query As String
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' A single message reused for every send. Its attachment collection grows across attach calls
    ''' and is emptied only by elimina_allegati. invia_email resets only the To list.
    ''' </summary>
    Dim myMessage As New MailMessage()
    Dim myClient As New SmtpClient()
    ''' <summary>
    ''' Running list of attached file names, each followed by a semicolon, such as "a.pdf;b.txt;".
    ''' Both attach methods grow it and return it to the caller.
    ''' </summary>
    Dim pallegati As String = ""

    ''' <summary>
    ''' Constructing the manager creates this Outlook Application COM object. item1 stays Nothing
    ''' until crea_oggetto_outlook runs, so attacca_documenti_outlook and avvia_outlook must come
    ''' after it.
    ''' </summary>
    Private obj1 As New Microsoft.Office.Interop.Outlook.Application
    Private item1 As Microsoft.Office.Interop.Outlook.MailItem
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Any failure returns False without a message, including a table that already exists.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim provvisorio As Boolean = False
        Dim connessione As OleDbConnection = Nothing
        Try
            ' The tabella_email property password is stored in the column password1. ssl and
            ' credenziali are yes/no flags.
            query = "CREATE TABLE parametri_email (" & _
                "id_email INTEGER PRIMARY KEY," & _
                "mittente VARCHAR(50)," & _
                "password1 VARCHAR(50)," & _
                "porta VARCHAR(50)," & _
                "hostsmtp VARCHAR(250)," & _
                "ssl YESNO," & _
                "credenziali YESNO)"

            Dim command As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            command = New OleDbCommand(query, connessione)
            command.ExecuteNonQuery()
            command = Nothing
            connessione.Close()
            connessione = Nothing
            provvisorio = True
        Catch ex As Exception
            If connessione IsNot Nothing Then connessione.Close()
            provvisorio = False
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Returns True when a required field is missing, so True means "stop". Fields are checked in
    ''' the order id, sender, password, port, host, and only the first gap is reported: with
    ''' mittente "" and porta "", only the sender message appears. id_email is an Integer, so
    ''' comparing it with Nothing compares it with 0, and id 0 counts as missing.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_email) As Boolean
        Dim provvisorio As Boolean = False
        If obj.id_email = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            provvisorio = True
            Return provvisorio
        End If
        If obj.mittente = "" Then
            MsgBox("Campo mittente obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            provvisorio = True
            Return provvisorio
        End If

        If obj.password = "" Then
            MsgBox("Campo password obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            provvisorio = True
            Return provvisorio
        End If
        If obj.porta = "" Then
            MsgBox("Campo porta obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            provvisorio = True
            Return provvisorio
        End If
        If obj.hostsmtp = "" Then
            MsgBox("Campo host smtp obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            provvisorio = True
            Return provvisorio
        End If
        Return provvisorio
    End Function

    ''' <summary>
    ''' Validates, rejects the counter's failure value, then inserts inside a transaction. On
    ''' success it shows a confirmation and returns True. On failure it rolls back, shows the
    ''' exception text and returns False.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_email) As Boolean
        Dim provvisorio As Boolean = False
        If campi_obbligatori(obj) = True Then
            provvisorio = False
            Return provvisorio
        End If
        ' -1 is what contatore_record returns when it cannot read or update the counter row. Id 0
        ' was already rejected by campi_obbligatori.
        If obj.id_email = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            provvisorio = False
            Return provvisorio
        End If
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        Dim command As OleDbCommand
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction

            command = New OleDbCommand
            command.Connection = connessione
            query = "INSERT INTO parametri_email (" & _
                "id_email," & _
                "mittente," & _
                "password1," & _
                "porta," & _
                "hostsmtp," & _
                "ssl,credenziali)" & _
                " VALUES (" & _
                "@id_email," & _
                "@mittente," & _
                "@password1," & _
                "@porta," & _
                "@hostsmtp," & _
                "@ssl,@credenziali)"

            ' Parameters are added in the same order as their placeholders because OleDb binds
            ' them by position, not by name.
            function_dll.aggiungi_parametro(command, "@id_email", OleDbType.Integer, obj.id_email)
            ' Concatenating "" turns a Nothing string into empty text, so the column gets ""
            ' rather than a null.
            function_dll.aggiungi_parametro(command, "@mittente", OleDbType.VarChar, obj.mittente & "")
            function_dll.aggiungi_parametro(command, "@password1", OleDbType.VarChar, obj.password & "")
            function_dll.aggiungi_parametro(command, "@porta", OleDbType.VarChar, obj.porta & "")
            function_dll.aggiungi_parametro(command, "@hostsmtp", OleDbType.VarChar, obj.hostsmtp & "")
            function_dll.aggiungi_parametro(command, "@ssl", OleDbType.Boolean, obj.ssl)
            function_dll.aggiungi_parametro(command, "@credenziali", OleDbType.Boolean, obj.credenziali)
            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            provvisorio = True
            messaggi.conferma_inserimento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            provvisorio = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Works like insert but without the -1 check. If no row has this id, the UPDATE changes zero
    ''' rows and the method still confirms and returns True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_email) As Boolean
        Dim provvisorio As Boolean = False
        If campi_obbligatori(obj) = True Then
            provvisorio = False
            Return provvisorio
        End If
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        Dim command As OleDbCommand
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction

            command = New OleDbCommand
            command.Connection = connessione
            query = "UPDATE parametri_email SET " & _
                 "mittente=@mittente," & _
                 "password1=@password1," & _
                 "porta=@porta," & _
                 "hostsmtp=@hostsmtp," & _
                 "ssl=@ssl," & _
                 "credenziali=@credenziali " & _
                 "WHERE id_email=@id_email"

            function_dll.aggiungi_parametro(command, "@mittente", OleDbType.VarChar, obj.mittente & "")
            function_dll.aggiungi_parametro(command, "@password1", OleDbType.VarChar, obj.password & "")
            function_dll.aggiungi_parametro(command, "@porta", OleDbType.VarChar, obj.porta & "")
            function_dll.aggiungi_parametro(command, "@hostsmtp", OleDbType.VarChar, obj.hostsmtp & "")
            function_dll.aggiungi_parametro(command, "@ssl", OleDbType.Boolean, obj.ssl)
            function_dll.aggiungi_parametro(command, "@credenziali", OleDbType.Boolean, obj.credenziali)
            ' @id_email is added last because its placeholder is the last one, in the WHERE
            ' clause.
            function_dll.aggiungi_parametro(command, "@id_email", OleDbType.Integer, obj.id_email)
            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            provvisorio = True
            messaggi.conferma_aggiornamento()

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            provvisorio = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Any answer other than No proceeds. No success message is shown, and deleting an id that does
    ''' not exist still returns True.
    ''' </summary>
    Public Function elimina_record(obj As tabella_email) As Boolean
        Dim provvisorio As Boolean = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)
        If risposta = vbNo Then
            provvisorio = False
            Return provvisorio
        End If
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        Dim command As OleDbCommand
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDbCommand
            command.Connection = connessione
            query = "DELETE FROM parametri_email " & _
            " WHERE id_email=@id_email"
            function_dll.aggiungi_parametro(command, "@id_email", OleDbType.Integer, obj.id_email)
            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            provvisorio = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            provvisorio = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return provvisorio
    End Function


    ''' <summary>
    ''' Builds one new tabella_email per row, leaving destinatario, oggetto and corpo unset. It
    ''' returns Nothing both for an empty table and on error, never an empty list, so callers must
    ''' check for Nothing.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_email)
        Dim provvisorio As List(Of tabella_email) = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            query = "SELECT id_email,mittente,password1,porta,hostsmtp,ssl,credenziali" & _
                " FROM parametri_email "
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As New OleDbCommand
            command.Connection = connessione
            command.CommandText = query
            dr = command.ExecuteReader
            If dr.HasRows Then
                provvisorio = New List(Of tabella_email)
                Do While dr.Read
                    Dim o As New tabella_email
                    With o
                        .id_email = dr("id_email")
                        ' ToString turns a database null into "". id_email, ssl and credenziali
                        ' are converted implicitly from the reader's Object value.
                        .mittente = dr("mittente").ToString
                        .password = dr("password1").ToString
                        .porta = dr("porta").ToString
                        .hostsmtp = dr("hostsmtp").ToString
                        .ssl = dr("ssl")
                        .credenziali = dr("credenziali")
                    End With
                    provvisorio.Add(o)
                    o = Nothing
                Loop
            End If
            dr.Close()
            dr = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            provvisorio = Nothing
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Looks up by obj.id_email only and returns a new object built from the first matching row. It
    ''' returns Nothing when no row matches or on error, and leaves obj unchanged.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_email) As tabella_email
        Dim provvisorio As tabella_email = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            query = "SELECT id_email,mittente,password1,porta,hostsmtp,ssl,credenziali" & _
                " FROM parametri_email " & _
                " WHERE id_email=@id_email"
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As New OleDbCommand
            function_dll.aggiungi_parametro(command, "@id_email", OleDbType.Integer, obj.id_email)
            command.Connection = connessione
            command.CommandText = query
            dr = command.ExecuteReader
            If dr.HasRows Then

                dr.Read()
                Dim o As New tabella_email
                With o
                    .id_email = dr("id_email")
                    .mittente = dr("mittente").ToString
                    .password = dr("password1").ToString
                    .porta = dr("porta").ToString
                    .hostsmtp = dr("hostsmtp").ToString
                    .ssl = dr("ssl")
                    .credenziali = dr("credenziali")
                End With
                provvisorio = o
                o = Nothing
            End If
            dr.Close()
            dr = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            provvisorio = Nothing
        End Try
        Return provvisorio
    End Function


    ''' <summary>
    ''' Reads numeroindice from the indici row whose idindice is 35, adds one, writes it back in the
    ''' same transaction and returns the new value. For example, a stored 41 is written and returned
    ''' as 42. If the row is missing, Read returns False, reading the column throws, and the Catch
    ''' rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim provvisorio As Integer
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        Dim command As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Try
            provvisorio = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=35"
            command.Connection = connessione
            command.CommandText = query
            command.Transaction = transazione
            dr = command.ExecuteReader
            Dim numero As Integer = 0
            Dim trovato As Boolean = dr.Read
            numero = dr("numeroindice")
            numero = numero + 1
            ' The reader must be closed before the UPDATE, because a connection cannot run another
            ' command while a data reader is open on it.
            dr.Close()
            dr = Nothing
            Dim command1 As OleDbCommand
            command1 = New OleDbCommand
            ' numero is an Integer, so concatenating it puts only digits into the SQL text.
            query = "UPDATE indici SET numeroindice=" & numero & " WHERE idindice=35"
            command1.Connection = connessione
            command1.CommandText = query
            command1.Transaction = transazione
            command1.ExecuteNonQuery()
            command.Dispose()
            command = Nothing
            command1.Dispose()
            command1 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            provvisorio = numero
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            provvisorio = -1
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Disposes each attachment to release its file stream, then empties the collection. Call it
    ''' after sending and before building the next message.
    ''' </summary>
    Public Sub elimina_allegati()
        For Each allegato As System.Net.Mail.Attachment In myMessage.Attachments
            allegato.Dispose()
        Next
        myMessage.Attachments.Clear()
    End Sub

    ''' <summary>
    ''' Every file picked in the multi-select dialog is attached and its name appended to pallegati.
    ''' Returns the whole accumulated list: after an earlier "c.doc;", picking a.pdf and b.txt
    ''' returns "c.doc;a.pdf;b.txt;". Cancelling returns "" even when files are already attached.
    ''' </summary>
    Public Function allega_file() As String
        Dim fd As OpenFileDialog = New OpenFileDialog()
        fd.Multiselect = True
        Dim provvisorio As String = ""
        Dim tutti_file As String
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each tutti_file In fd.FileNames
                ' Only the bare file name goes into the list. The full path is what gets attached.
                pallegati = pallegati & New System.IO.FileInfo(tutti_file).Name & ";"
                Dim allegato As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(tutti_file)
                myMessage.Attachments.Add(allegato)
                provvisorio = pallegati
            Next
        End If
        Return provvisorio
    End Function

    ''' <summary>
    ''' Returns True only when every recipient has been sent without an exception. Any exception,
    ''' including one from a null destinatario, shows a message and returns False.
    ''' </summary>
    Public Function invia_email(obj As tabella_email) As Boolean
        Dim provvisorio As Boolean
        Try
            If campi_obbligatori(obj) = True Then
                provvisorio = False
                Return provvisorio
            End If

            If obj.destinatario.EndsWith(";") Then
                obj.destinatario = obj.destinatario.TrimEnd(";"c)
            End If
            Dim whole_array() As String = obj.destinatario.Split(";"c)

            ' porta is text and is converted implicitly to an Integer. A non-numeric value throws
            ' and reaches the Catch.
            myClient.Port = obj.porta
            myClient.Host = obj.hostsmtp
            myClient.UseDefaultCredentials = obj.credenziali
            myClient.Credentials = New System.Net.NetworkCredential(obj.mittente, obj.password)
            myMessage.From = New MailAddress(obj.mittente)
            myMessage.Subject = obj.oggetto
            myMessage.BodyEncoding = System.Text.Encoding.UTF8
            myMessage.Body = obj.corpo
            myMessage.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure
            myClient.EnableSsl = obj.ssl
            myMessage.To.Clear()
            ' One Send per address, with To holding only that address. If the third send fails,
            ' the first two have already gone, yet the method returns False. An empty entry such
            ' as the middle of "a;;b" makes To.Add throw.
            For Each partial_string As String In whole_array
                myMessage.To.Add(partial_string)
                ' Each send reads the attachments to their end; under Mono the next send does not rewind them.
                For Each allegato As System.Net.Mail.Attachment In myMessage.Attachments : allegato.ContentStream.Position = 0 : Next
                myClient.Send(myMessage)
                myMessage.To.Clear()
            Next

            provvisorio = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            provvisorio = False
        End Try
        Return provvisorio
    End Function

    ''' <summary>
    ''' Attaches a file from a fixed path and appends its name to pallegati. The Attachment
    ''' constructor throws if the file is missing, and that exception reaches the caller.
    ''' </summary>
    Public Function allega_documento() As String
        Dim allegato As System.Net.Mail.Attachment = New System.Net.Mail.Attachment("C:\dratezo_basedati\documento.pdf")
        myMessage.Attachments.Add(allegato)
        pallegati = pallegati & "documento.pdf;"
        Return pallegati
    End Function


    ''' <summary>
    ''' A one-shot Outlook path that uses its own local application and item, so the obj1 and item1
    ''' fields are untouched. It shows the window before filling the body and subject, and attaches
    ''' documento only when the path is non-empty.
    ''' </summary>
    Public Sub invio_tramite_outlooc(destinatario As String, corpo As String, oggetto As String, documento As String)
        Dim obj1 As New Microsoft.Office.Interop.Outlook.Application
        Dim item1 As Microsoft.Office.Interop.Outlook.MailItem
        item1 = obj1.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        item1.To = destinatario
        item1.Display()
        item1.Body = corpo
        item1.Subject = oggetto
        If documento = "" Then Exit Sub
        item1.Attachments.Add(documento)
    End Sub

    ''' <summary>
    ''' Must run first in the Outlook sequence. Calling it again replaces item1, and the previous
    ''' item is no longer reachable through this manager.
    ''' </summary>
    Public Sub crea_oggetto_outlook()
        item1 = obj1.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
    End Sub
    ''' <summary>
    ''' An empty path is skipped. nome_file is passed as the display name of the attachment, and the
    ''' call may be repeated for several documents.
    ''' </summary>
    Public Sub attacca_documenti_outlook(doc As String, nome_file As String)
        If doc = "" Then Exit Sub
        item1.Attachments.Add(doc, , , nome_file)
    End Sub

    ''' <summary>
    ''' Final step of the sequence: sets the recipient, shows the window, then fills in the body and
    ''' subject.
    ''' </summary>
    Public Sub avvia_outlook(destinatario As String, corpo As String, oggetto As String)
        item1.To = destinatario
        item1.Display()
        item1.Body = corpo
        item1.Subject = oggetto
    End Sub

End Class
