' Manages the tipi_documenti table of an Access-style OleDb database. It can create the table,
' seed it with eleven default document types, insert, update, delete and list rows, and keep each
' type's current document number. Each method that touches the database builds its own
' OleDbConnection in a local variable from the string given to the constructor, so no connection
' is shared between calls. New ids come from contatore_record, which increments a counter row in
' the indici table; configura_tabella calls it once before each call to inserimento_record. Most
' failures are shown in a MsgBox and turned into False, -1 or Nothing rather than rethrown.
Imports System.Data.OleDb
Public Class manager_tabella_tipo_documenti
    ''' <summary>
    ''' Text of the SQL statement being prepared. Every method overwrites it just before building
    ''' its command, so between calls it only holds the last statement used.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and reused for every new OleDbConnection the methods open.
    ''' </summary>
    Private stringa_di_connesione As String


    ''' <summary>
    ''' Only stores the string; no connection is opened here. A bad string therefore surfaces later,
    ''' when a method calls Open.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

   
    ''' <summary>
    ''' Runs a single CREATE TABLE and returns True only if it executed. Any exception, such as the
    ''' table already existing or the connection failing to open, yields False with no message.
    ''' YESNO, VARCHAR(n) and INTEGER PRIMARY KEY are Access SQL types. The other statements in this
    ''' class use these columns by name, so renaming one here must be matched there.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        '
        Dim result As Boolean = False
        ' Declared outside the Try so the Catch can still close it when Open or ExecuteNonQuery
        ' throws.
        Dim connessione As New OleDbConnection
        '
        Try

            ' id_tipodoc is the primary key, so inserting a second row with an id already present
            ' fails. configura_tabella draws its ids from contatore_record.
            query = "CREATE TABLE tipi_documenti (id_tipodoc INTEGER PRIMARY KEY,descrizione_documento VARCHAR(50),numero INTEGER,scarico YESNO,magazzino YESNO,carico YESNO,lettera VARCHAR(5),annotazione_doc VARCHAR(250),disattiva_numerazione YESNO,report_stampa VARCHAR(50),negativo YESNO,clienti YESNO,fornitori YESNO,registroop VARCHAR(50),codsian VARCHAR(50),usapziv YESNO,copie INTEGER,pag1 YESNO,tpdcfe VARCHAR(50),usacontfat YESNO,attv YESNO,passv YESNO,vsbl YESNO,ndoc1 INTEGER,aggpzqta YESNO)"
            '
            Dim command As OleDbCommand

            ' The string is applied only at this point, inside the Try, so an invalid string also
            ' ends in the Catch and returns False.
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            command = New OleDbCommand(query, connessione)
            command.ExecuteNonQuery()
            command = Nothing
            connessione.Close()
            connessione = Nothing
            '
            result = True
        Catch ex As Exception
            '
            If connessione IsNot Nothing Then
                connessione.Close()
            End If
            result = False
            '
        End Try
        '
        Return result
    End Function

    ''' <summary>
    ''' Seeds the table with eleven fixed document types. For each one it fills a new object, draws
    ''' a fresh id from contatore_record and passes the object to inserimento_record, whose Boolean
    ''' result is ignored. Fields not set here go in as the new object's defaults; string defaults
    ''' that are Nothing become empty text through the concatenations in inserimento_record. A
    ''' failed counter read gives id -1, which inserimento_record refuses with a message, and the
    ''' next type is still attempted. An exception anywhere ends seeding silently and keeps the
    ''' types already inserted.
    ''' </summary>
    Public Sub configura_tabella()
        Try

            Dim obj As tabella_tipo_documenti
            obj = New tabella_tipo_documenti
            With obj
                ' The id is committed to the counter before the insert runs. If the insert then
                ' fails, that number is already used up, so ids can skip values.
                .id_tipodocumento = contatore_record()
                ' Purchase side: carico and fornitori are True, while scarico and clienti are
                ' False.
                .descrizione_documento = "Fattura acquisto"
                .numero_documento = 0
                .scarico = False
                .magazzino = True
                .carico = True
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = False
                .fornitori = True
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' Mirror of the purchase invoice: scarico and clienti are True instead of carico
                ' and fornitori, and it uses the same report name.
                .descrizione_documento = "Fattura vendita"
                .numero_documento = 0
                .scarico = True
                .magazzino = True
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' Differs from the sales invoice only in magazzino, which is False here while
                ' scarico stays True.
                .descrizione_documento = "Fattura differita"
                .numero_documento = 0
                .scarico = True
                .magazzino = False
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' The only seeded type whose report name is fattura_accompagnatoria; all the other
                ' flags match the sales invoice.
                .descrizione_documento = "Fattura accompagnatoria"
                .numero_documento = 0
                .scarico = True
                .magazzino = True
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura_accompagnatoria"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                .descrizione_documento = "Fattura acconto"
                .numero_documento = 0
                .scarico = True
                .magazzino = False
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' Together with Arrivo merce, one of only two seeded types with pag1 (pagamenti)
                ' set to False.
                .descrizione_documento = "Documento di trasporto"
                .numero_documento = 0
                .scarico = True
                .magazzino = True
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "ddt"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = False
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' Purchase-side flags like the purchase invoice, but file_report is empty, so
                ' report_stampa holds no report name for this type.
                .descrizione_documento = "Arrivo merce"
                .numero_documento = 0
                .scarico = False
                .magazzino = True
                .carico = True
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = ""
                .negativo = False
                .clienti = False
                .fornitori = True
                .pagamenti = False
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                .descrizione_documento = "Nota accredito"
                .numero_documento = 0
                .scarico = True
                .magazzino = False
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                ' negativo is True only for this seeded type; every other type inserts False.
                .negativo = True
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                .descrizione_documento = "Nota addebito"
                .numero_documento = 0
                .scarico = True
                .magazzino = False
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                .descrizione_documento = "Reso clienti"
                .numero_documento = 0
                .scarico = True
                .magazzino = True
                .carico = False
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
            obj = New tabella_tipo_documenti
            With obj
                .id_tipodocumento = contatore_record()
                ' Same flags as the purchase invoice: carico, magazzino and fornitori are True.
                .descrizione_documento = "Reso fornitori"
                .numero_documento = 0
                .scarico = False
                .magazzino = True
                .carico = True
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = False
                .file_report = "fattura"
                .negativo = False
                .clienti = False
                .fornitori = True
                .pagamenti = True
            End With
            inserimento_record(obj)

            obj = Nothing
         
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row from obj inside its own transaction and returns True once it is committed.
    ''' An id of -1, the value contatore_record returns on failure, is refused with a critical
    ''' message before any connection is opened. The INSERT writes the same twenty-five columns that
    ''' crea_tabella creates, so a change to one column list must be made in the other too.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_tipo_documenti) As Boolean
        '
        Dim result As Boolean = False
        '
        If (obj.id_tipodocumento = -1) Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            result = False
        Else
            '
            Dim transazione As OleDbTransaction = Nothing
            Dim connessione As New OleDbConnection
            '
            connessione.ConnectionString = stringa_di_connesione
            ' Open is outside the Try, so a connection failure propagates to the caller instead of
            ' returning False.
            connessione.Open()
            '
            Try
                transazione = connessione.BeginTransaction
                '
                Dim command As OleDbCommand
                command = New OleDbCommand
                command.Connection = connessione
                ' OleDb binds the placeholders by position, not by name. The parameters must
                ' therefore be added in the same order as this VALUES list, which the calls below
                ' follow.
                query = "INSERT INTO tipi_documenti (id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,registroop,codsian,usapziv,copie,pag1,tpdcfe,usacontfat,attv,passv,vsbl,ndoc1,aggpzqta) VALUES (@id_tipodoc,@descrizione_documento,@numero,@scarico,@magazzino,@carico,@lettera,@annotazione_doc,@disattiva_numerazione,@report_stampa,@negativo,@clienti,@fornitori,@registroop,@codsian,@usapziv,@copie,@pag1,@tpdcfe,@usacontfat,@attv,@passv,@vsbl,@ndoc1,@aggpzqta)"
                function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                ' Concatenating with an empty string turns a Nothing string into empty text, so
                ' the VarChar columns receive an empty string instead of a null.
                function_dll.aggiungi_parametro(command, "@descrizione_documento", OleDbType.VarChar, obj.descrizione_documento & "")
                function_dll.aggiungi_parametro(command, "@numero", OleDbType.Integer, obj.numero_documento)
                function_dll.aggiungi_parametro(command, "@scarico", OleDbType.Boolean, obj.scarico)
                function_dll.aggiungi_parametro(command, "@magazzino", OleDbType.Boolean, obj.magazzino)
                function_dll.aggiungi_parametro(command, "@carico", OleDbType.Boolean, obj.carico)
                function_dll.aggiungi_parametro(command, "@lettera", OleDbType.VarChar, obj.lettera & "")
                function_dll.aggiungi_parametro(command, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                function_dll.aggiungi_parametro(command, "@disattiva_numerazione", OleDbType.Boolean, obj.disattiva_numerazione)
                function_dll.aggiungi_parametro(command, "@report_stampa", OleDbType.VarChar, obj.file_report & "")
                function_dll.aggiungi_parametro(command, "@negativo", OleDbType.Boolean, obj.negativo)
                function_dll.aggiungi_parametro(command, "@clienti", OleDbType.Boolean, obj.clienti)
                function_dll.aggiungi_parametro(command, "@fornitori", OleDbType.Boolean, obj.fornitori)
                function_dll.aggiungi_parametro(command, "@registroop", OleDbType.VarChar, obj.registro_operazioni & "")
                function_dll.aggiungi_parametro(command, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
                function_dll.aggiungi_parametro(command, "@usapziv", OleDbType.Boolean, obj.usa_prezzo_ivato)
                function_dll.aggiungi_parametro(command, "@copie", OleDbType.Integer, obj.copie)
                ' The pagamenti property is stored in the column pag1.
                function_dll.aggiungi_parametro(command, "@pag1", OleDbType.Boolean, obj.pagamenti)
                function_dll.aggiungi_parametro(command, "@tpdcfe", OleDbType.VarChar, obj.tipo_doc_fattura_elettronica & "")
                function_dll.aggiungi_parametro(command, "@usacontfat", OleDbType.Boolean, obj.usa_contatore_fatture_vendita)
                function_dll.aggiungi_parametro(command, "@attv", OleDbType.Boolean, obj.attiva)
                function_dll.aggiungi_parametro(command, "@passv", OleDbType.Boolean, obj.passiva)
                function_dll.aggiungi_parametro(command, "@vsbl", OleDbType.Boolean, obj.visibile)
                ' contatore_documento_numero is stored in ndoc1. aggiorna_contatore_record later
                ' uses it to choose which row's numero to update.
                function_dll.aggiungi_parametro(command, "@ndoc1", OleDbType.Integer, obj.contatore_documento_numero)
                function_dll.aggiungi_parametro(command, "@aggpzqta", OleDbType.Boolean, obj.aggiorna_prezzo_qta)
             
                command.CommandText = query
                command.Transaction = transazione
                command.ExecuteNonQuery()
                ' Reached only if ExecuteNonQuery succeeded. An exception there, such as a
                ' duplicate id_tipodoc, goes straight to the Catch without committing.
                transazione.Commit()
                command.Dispose()
                command = Nothing
                transazione.Dispose()
                transazione = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                '
                result = True
            Catch ex As Exception
                ' Rolls the INSERT back so a failed row leaves the table unchanged. The caller
                ' gets False with no message, unlike the other write methods.
                transazione.Rollback()
                result = False
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End Try
        End If
        Return result
    End Function
    ' Aggiorna tipi documenti attive e passive
    Public Sub aggiorna_tipi_documenti_attive_e_passive()

        ' Marks fixed ids: attv becomes True for the eight ids listed, and passv for ids 18 and
        ' 19. Other rows are not touched, so these flags are set here but never cleared. Ids
        ' absent from the table simply match nothing. The two UPDATEs run without a transaction,
        ' so if the second fails the first stays applied, and the error is shown in a MsgBox.
        Dim connessione As New OleDbConnection
        '
        connessione.ConnectionString = stringa_di_connesione
        ' Called outside the Try, so an Open failure reaches the caller instead of the MsgBox in
        ' the Catch.
        connessione.Open()
        'aggiorna attive
        Try
            Dim command_attive As OleDbCommand
            command_attive = New OleDbCommand
            command_attive.Connection = connessione
            query = "UPDATE tipi_documenti SET attv=true WHERE id_tipodoc=1 OR id_tipodoc=2 OR id_tipodoc=3 OR id_tipodoc=4 OR id_tipodoc=5 OR id_tipodoc=9 OR id_tipodoc=8 OR id_tipodoc=12"
            command_attive.CommandText = query
            command_attive.ExecuteNonQuery()
            command_attive.Dispose()
            command_attive = Nothing

            Dim command_passive As OleDbCommand
            command_passive = New OleDbCommand
            command_passive.Connection = connessione
            query = "UPDATE tipi_documenti SET passv=true WHERE id_tipodoc=18 OR id_tipodoc=19"
            command_passive.CommandText = query
            command_passive.ExecuteNonQuery()
            command_passive.Dispose()
            command_passive = Nothing


            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try

    End Sub
    '
    'Aggiorna il nome della causale associata ai documenti
    Public Sub aggiorna_tipi_documenti_causali(ByVal obj As tabella_tipo_documenti)
        '
        Dim connessione As New OleDbConnection
        '
        connessione.ConnectionString = stringa_di_connesione
        ' Writes obj.fknomeclatoremag into fknommag on the row whose id_tipodoc equals
        ' obj.id_tipodocumento, with no transaction. An id that matches no row changes nothing and
        ' raises no error. Open is outside the Try, so a connection failure reaches the caller.
        connessione.Open()
        Try
            Dim command_tipidocumento As OleDbCommand
            command_tipidocumento = New OleDbCommand
            command_tipidocumento.Connection = connessione
            query = "UPDATE tipi_documenti SET fknommag=@fknommag WHERE id_tipodoc=@id_tipodoc"
            ' Added before @id_tipodoc because placeholders are bound by position, and the SET
            ' clause comes before the WHERE clause.
            function_dll.aggiungi_parametro(command_tipidocumento, "@fknommag", OleDbType.Integer, obj.fknomeclatoremag)
            function_dll.aggiungi_parametro(command_tipidocumento, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
            command_tipidocumento.CommandText = query
            command_tipidocumento.ExecuteNonQuery()
            command_tipidocumento.Dispose()
            command_tipidocumento = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets numero to 0 on every row of tipi_documenti in one transaction and returns True after
    ''' the commit. On failure it rolls back, shows the error and returns False. Numbering therefore
    ''' restarts from zero for all types at once, whatever their disattiva_numerazione flag.
    ''' </summary>
    Public Function azzera_numero_documenti() As Boolean
        Dim result As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection

        connessione.ConnectionString = stringa_di_connesione
        ' Outside the Try, so a failed Open is not turned into False but propagates to the caller.
        connessione.Open()

        Try
            transazione = connessione.BeginTransaction
            Dim command As OleDbCommand
            command = New OleDbCommand
            command.Connection = connessione
            query = "UPDATE tipi_documenti SET numero=0"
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
            result = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Overwrites every column except the key on the row with obj.id_tipodocumento, inside a
    ''' transaction. It also writes conai and ftag, which inserimento_record does not set. True only
    ''' means the statement committed; it is also True when no row had that id and nothing changed.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_tipo_documenti) As Boolean

        Dim result As Boolean = False

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection


        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            transazione = connessione.BeginTransaction
            Dim command As OleDbCommand
            command = New OleDbCommand
            command.Connection = connessione
            ' The placeholder order here, twenty-five SET values followed by the WHERE key, is the
            ' order the parameters below must be added in.
            query = "UPDATE tipi_documenti SET descrizione_documento=@descrizione_documento,numero=@numero,scarico=@scarico,magazzino=@magazzino,carico=@carico,lettera=@lettera,annotazione_doc=@annotazione_doc,disattiva_numerazione=@disattiva_numerazione,report_stampa=@report_stampa,negativo=@negativo,clienti=@clienti,fornitori=@fornitori,registroop=@registroop,codsian=@codsian,usapziv=@usapziv,copie=@copie,pag1=@pag1,tpdcfe=@tpdcfe,usacontfat=@usacontfat,attv=@attv,passv=@passv,vsbl=@vsbl,ndoc1=@ndoc1,aggpzqta=@aggpzqta,conai=@conai,ftag=@ftag WHERE id_tipodoc=@id_tipodoc"

            function_dll.aggiungi_parametro(command, "@descrizione_documento", OleDbType.VarChar, obj.descrizione_documento & "")
            function_dll.aggiungi_parametro(command, "@numero", OleDbType.Integer, obj.numero_documento)
            function_dll.aggiungi_parametro(command, "@scarico", OleDbType.Boolean, obj.scarico)
            function_dll.aggiungi_parametro(command, "@magazzino", OleDbType.Boolean, obj.magazzino)
            function_dll.aggiungi_parametro(command, "@carico", OleDbType.Boolean, obj.carico)
            function_dll.aggiungi_parametro(command, "@lettera", OleDbType.VarChar, obj.lettera & "")
            function_dll.aggiungi_parametro(command, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
            function_dll.aggiungi_parametro(command, "@disattiva_numerazione", OleDbType.Boolean, obj.disattiva_numerazione)
            function_dll.aggiungi_parametro(command, "@report_stampa", OleDbType.VarChar, obj.file_report & "")
            function_dll.aggiungi_parametro(command, "@negativo", OleDbType.Boolean, obj.negativo)
            function_dll.aggiungi_parametro(command, "@clienti", OleDbType.Boolean, obj.clienti)
            function_dll.aggiungi_parametro(command, "@fornitori", OleDbType.Boolean, obj.fornitori)
            function_dll.aggiungi_parametro(command, "@registroop", OleDbType.VarChar, obj.registro_operazioni & "")
            function_dll.aggiungi_parametro(command, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
            function_dll.aggiungi_parametro(command, "@usapziv", OleDbType.Boolean, obj.usa_prezzo_ivato)
            function_dll.aggiungi_parametro(command, "@copie", OleDbType.Integer, obj.copie)
            function_dll.aggiungi_parametro(command, "@pag1", OleDbType.Boolean, obj.pagamenti)
            function_dll.aggiungi_parametro(command, "@tpdcfe", OleDbType.VarChar, obj.tipo_doc_fattura_elettronica & "")
            function_dll.aggiungi_parametro(command, "@usacontfat", OleDbType.Boolean, obj.usa_contatore_fatture_vendita)
            function_dll.aggiungi_parametro(command, "@attv", OleDbType.Boolean, obj.attiva)
            function_dll.aggiungi_parametro(command, "@passv", OleDbType.Boolean, obj.passiva)
            function_dll.aggiungi_parametro(command, "@vsbl", OleDbType.Boolean, obj.visibile)
            function_dll.aggiungi_parametro(command, "@ndoc1", OleDbType.Integer, obj.contatore_documento_numero)
            function_dll.aggiungi_parametro(command, "@aggpzqta", OleDbType.Boolean, obj.aggiorna_prezzo_qta)

            ' contributo_conai and fattura_agricola are written here and read back only by
            ' dettagli_record, not by the two list methods.
            function_dll.aggiungi_parametro(command, "@conai", OleDbType.Boolean, obj.contributo_conai)
            function_dll.aggiungi_parametro(command, "@ftag", OleDbType.Boolean, obj.fattura_agricola)
            ' Added last because @id_tipodoc is the final placeholder, in the WHERE clause. Added
            ' anywhere else, it would shift every value into the wrong column.
            function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)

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
            result = True
        Catch ex As Exception
            ' Undoes the UPDATE so a failure leaves the row as it was; the error text is then
            ' shown as a critical message.
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function


    '
    Public Function elimina_record(ByVal obj As tabella_tipo_documenti) As Boolean
        '
        Dim result As Boolean = False
        ' Deletes the type only when no row in magazzino, testata_documenti or nomeclatore_sian
        ' refers to its id. Each check counts references; a count above 0 shows a warning, rolls
        ' back and returns False. The checks and the DELETE share one transaction, so the delete
        ' is committed only after all three counts were zero. Any exception is shown and gives
        ' False.
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        '
        Try
            '
            '
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction

            'controllo prima se il record da eliminare esiste in qualche tabella
            ' di magazzino
            Dim command_magazzino As OleDbCommand
            command_magazzino = New OleDbCommand
            command_magazzino.Connection = connessione
            query = "SELECT COUNT(fktipodoc) FROM magazzino  WHERE fktipodoc=@fktipodoc"
            function_dll.aggiungi_parametro(command_magazzino, "@fktipodoc", OleDbType.Integer, obj.id_tipodocumento)
            command_magazzino.CommandText = query
            command_magazzino.Transaction = transazione
            Dim nomeclatore_poperty_magazzino As Integer
            ' ExecuteScalar returns the count as an Object, converted here to Integer. COUNT over
            ' no matching rows yields 0, so a type nobody uses passes this check.
            nomeclatore_poperty_magazzino = command_magazzino.ExecuteScalar
            command_magazzino = Nothing
            If (nomeclatore_poperty_magazzino > 0) Then
                result = False
                MsgBox("Attenzione non è possibile eliminare il record selezionato perchè è presente in altre tabelle", MsgBoxStyle.Exclamation, "Errore")
                transazione.Rollback()
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                ' Exit Function returns the function's default Boolean, False, which is the same
                ' value result holds.
                Exit Function
            End If
            '
            Dim command_documenti As OleDbCommand
            command_documenti = New OleDbCommand
            command_documenti.Connection = connessione
            query = "SELECT COUNT(fk_tipodocumento) FROM testata_documenti  WHERE fk_tipodocumento=@fk_tipodocumento"
            function_dll.aggiungi_parametro(command_documenti, "@fk_tipodocumento", OleDbType.Integer, obj.id_tipodocumento)
            command_documenti.CommandText = query
            command_documenti.Transaction = transazione
            Dim nomeclatore_poperty_documenti As Integer
            nomeclatore_poperty_documenti = command_documenti.ExecuteScalar
            command_documenti = Nothing
            ' Same test against testata_documenti, reached only when magazzino had no reference.
            If (nomeclatore_poperty_documenti > 0) Then
                result = False
                MsgBox("Attenzione non è possibile eliminare il record selezionato perchè è presente in altre tabelle", MsgBoxStyle.Exclamation, "Errore")
                transazione.Rollback()
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                Exit Function
            End If
            '
            Dim command_nmsi As OleDbCommand
            command_nmsi = New OleDbCommand
            command_nmsi.Connection = connessione
            query = "SELECT COUNT(fktipodocnm) FROM nomeclatore_sian  WHERE fktipodocnm=@fktipodocnm"
            function_dll.aggiungi_parametro(command_nmsi, "@fktipodocnm", OleDbType.Integer, obj.id_tipodocumento)
            command_nmsi.CommandText = query
            command_nmsi.Transaction = transazione
            Dim numero_acq_nmsi As Integer
            numero_acq_nmsi = command_nmsi.ExecuteScalar
            command_nmsi = Nothing
            ' Last reference check, against nomeclatore_sian through its fktipodocnm column.
            If (numero_acq_nmsi > 0) Then
                result = False
                MsgBox("Attenzione non è possibile eliminare il record selezionato perchè è presente in altre tabelle", MsgBoxStyle.Exclamation, "Errore")
                transazione.Rollback()
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                Exit Function
            End If
            '
            'nel caso il record non sia presente in altre tabelle lo elimino
            Dim command As OleDbCommand
            command = New OleDbCommand
            command.Connection = connessione
            ' Reached only when all three counts were 0.
            query = "DELETE FROM tipi_documenti  WHERE id_tipodoc=@id_tipodoc"
            function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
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
            '

            result = True
        Catch ex As Exception
            ' Guarded because Open and BeginTransaction are inside this Try, so the objects may
            ' not exist when the Catch runs.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return result
    End Function
    '
    Public Function elenco_record() As List(Of tabella_tipo_documenti)
        '
        Dim result As List(Of tabella_tipo_documenti) = Nothing
        ' Returns the rows whose vsbl is False, one object per row. It returns Nothing, not an
        ' empty list, when no row matches and also after an error, so callers must test for
        ' Nothing. report_stampa, registroop, codsian, conai, ftag and fknommag are not selected,
        ' so those properties keep the new object's values; dettagli_record reads the full row.
        Dim connessione As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing
        '
        Try
            query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,clienti,fornitori,usapziv,copie,pag1,tpdcfe,usacontfat,attv,passv,vsbl,negativo,ndoc1,aggpzqta FROM tipi_documenti WHERE vsbl=false"
            '
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As New OleDbCommand
            command.Connection = connessione
            command.CommandText = query
            reader = command.ExecuteReader
            '
            If (reader.HasRows) Then
                '
                Dim list As New List(Of tabella_tipo_documenti)
                '
                While reader.Read
                    Dim obj As New tabella_tipo_documenti
                    With obj
                        ' Non-string columns are assigned straight from the reader. A null in any
                        ' of them, other than copie and ndoc1, which are checked, fails the
                        ' conversion and sends the whole call to the Catch, returning Nothing.
                        .id_tipodocumento = reader("id_tipodoc")
                        .descrizione_documento = reader("descrizione_documento").ToString
                        .numero_documento = reader("numero")
                        .scarico = reader("scarico")
                        .magazzino = reader("magazzino")
                        .carico = reader("carico")
                        .lettera = reader("lettera").ToString
                        .annotazione_documento = reader("annotazione_doc").ToString
                        .disattiva_numerazione = reader("disattiva_numerazione")

                        .clienti = reader("clienti")
                        .fornitori = reader("fornitori")
                        .usa_prezzo_ivato = reader("usapziv")
                        ' copie is normalised: a null or non-numeric value becomes 1 and 0 becomes
                        ' 1, while a value such as 3 stays 3.
                        If IsNumeric(reader("copie")) = False Then
                            .copie = 1
                        Else
                            .copie = reader("copie")
                            If .copie = 0 Then
                                .copie = 1
                            End If
                        End If

                        .pagamenti = reader("pag1")
                        .tipo_doc_fattura_elettronica = reader("tpdcfe").ToString
                        .usa_contatore_fatture_vendita = reader("usacontfat")

                        .attiva = reader("attv")
                        .passiva = reader("passv")
                        .visibile = reader("vsbl")
                        .negativo = reader("negativo")
                        ' A null ndoc1 becomes 0. aggiorna_contatore_record reads 0 as a request
                        ' to use the type's own row.
                        If (IsNumeric(reader("ndoc1"))) Then
                            .contatore_documento_numero = reader("ndoc1")
                        Else
                            .contatore_documento_numero = 0
                        End If
                        .aggiorna_prezzo_qta = reader("aggpzqta")
                    End With

                    list.Add(obj)
                    obj = Nothing
                End While
                ' Assigned only inside HasRows, so an empty result leaves result as Nothing.
                result = list
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            result = Nothing
        End Try
        '
        Return result
    End Function
    '
    Public Function elenco_record_tutti() As List(Of tabella_tipo_documenti)
        '
        Dim result As List(Of tabella_tipo_documenti) = Nothing
        ' Same mapping as elenco_record, but over every row whatever its vsbl value, ordered by
        ' id_tipodoc. aggpzqta is neither selected nor read, so aggiorna_prezzo_qta keeps the new
        ' object's value. It returns Nothing for an empty table or after an error.
        Dim connessione As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing
        '
        Try
            query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,clienti,fornitori,usapziv,copie,pag1,tpdcfe,usacontfat,attv,passv,vsbl,negativo,ndoc1 FROM tipi_documenti ORDER BY id_tipodoc"
            '
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As New OleDbCommand
            command.Connection = connessione
            command.CommandText = query
            reader = command.ExecuteReader
            '
            If (reader.HasRows) Then
                '
                Dim list As New List(Of tabella_tipo_documenti)
                '
                While reader.Read
                    Dim obj As New tabella_tipo_documenti
                    With obj
                        ' A null in an unchecked column makes this assignment throw, ending the
                        ' call with Nothing after the message.
                        .id_tipodocumento = reader("id_tipodoc")
                        .descrizione_documento = reader("descrizione_documento").ToString
                        .numero_documento = reader("numero")
                        .scarico = reader("scarico")
                        .magazzino = reader("magazzino")
                        .carico = reader("carico")
                        .lettera = reader("lettera").ToString
                        .annotazione_documento = reader("annotazione_doc").ToString
                        .disattiva_numerazione = reader("disattiva_numerazione")

                        .clienti = reader("clienti")
                        .fornitori = reader("fornitori")
                        .usa_prezzo_ivato = reader("usapziv")
                        If IsNumeric(reader("copie")) = False Then
                            .copie = 1
                        Else
                            .copie = reader("copie")
                            If .copie = 0 Then
                                .copie = 1
                            End If
                        End If

                        .pagamenti = reader("pag1")
                        .tipo_doc_fattura_elettronica = reader("tpdcfe").ToString
                        .usa_contatore_fatture_vendita = reader("usacontfat")

                        .attiva = reader("attv")
                        .passiva = reader("passv")
                        .visibile = reader("vsbl")
                        .negativo = reader("negativo")
                        If (IsNumeric(reader("ndoc1"))) Then
                            .contatore_documento_numero = reader("ndoc1")
                        Else
                            .contatore_documento_numero = 0
                        End If

                    End With

                    list.Add(obj)
                    obj = Nothing
                End While
                result = list
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            result = Nothing
        End Try
        '
        Return result
    End Function
    '
    Public Function dettagli_record(ByVal obj As tabella_tipo_documenti) As tabella_tipo_documenti
        '
        Dim result As tabella_tipo_documenti = Nothing
        ' Looks up one row by obj.id_tipodocumento, reading only the id from obj, and returns a
        ' new object with every column. It also fills in the description of the linked
        ' nomeclatore_sian row. It returns Nothing when the id is not found or after an error,
        ' once the message has been shown.
        Dim connessione As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing
        Try
            '
            'aggiunto nome causale
            query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,registroop,tipi_documenti.codsian AS cdsian,usapziv,copie,pag1,tpdcfe,usacontfat,attv,passv,vsbl,tipi_documenti.ndoc1 AS nd1,aggpzqta,conai,ftag,fknommag,nomeclatore_sian.descrizione_mov AS dsmov FROM tipi_documenti  LEFT JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=tipi_documenti.fknommag WHERE id_tipodoc=@id_tipodoc"
            ' The query uses a LEFT JOIN, which keeps the type even when fknommag matches no
            ' id_nomeclatore. codsian and ndoc1 are qualified with tipi_documenti and renamed
            ' cdsian and nd1, the names the reader uses below.
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As New OleDbCommand
            function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
            command.Connection = connessione
            command.CommandText = query
            reader = command.ExecuteReader
            '
            If (reader.HasRows) Then
                ' One Read is enough: id_tipodoc is the primary key, so at most one row can match.
                reader.Read()
                Dim cliente As New tabella_tipo_documenti
                With cliente
                    .id_tipodocumento = reader("id_tipodoc")
                    .descrizione_documento = reader("descrizione_documento").ToString
                    .numero_documento = reader("numero")
                    .scarico = reader("scarico")
                    .magazzino = reader("magazzino")
                    .carico = reader("carico")
                    .lettera = reader("lettera").ToString
                    .annotazione_documento = reader("annotazione_doc").ToString
                    .disattiva_numerazione = reader("disattiva_numerazione")
                    .file_report = reader("report_stampa").ToString
                    .negativo = reader("negativo")
                    .clienti = reader("clienti")
                    .fornitori = reader("fornitori")
                    .registro_operazioni = reader("registroop").ToString
                    .codice_sian = reader("cdsian").ToString
                    .usa_prezzo_ivato = reader("usapziv")

                    ' Same copie rule as the list methods: null, non-numeric or 0 gives 1.
                    If IsNumeric(reader("copie")) = False Then
                        .copie = 1
                    Else
                        .copie = reader("copie")
                        If .copie = 0 Then
                            .copie = 1
                        End If
                    End If

                    .pagamenti = reader("pag1")
                    .tipo_doc_fattura_elettronica = reader("tpdcfe").ToString
                    .usa_contatore_fatture_vendita = reader("usacontfat")

                    .attiva = reader("attv")
                    .passiva = reader("passv")
                    .visibile = reader("vsbl")
                    ' Read under the alias nd1; a null value becomes 0.
                    If (IsNumeric(reader("nd1"))) Then
                        .contatore_documento_numero = reader("nd1")
                    Else
                        .contatore_documento_numero = 0
                    End If
                    .aggiorna_prezzo_qta = reader("aggpzqta")

                    .contributo_conai = reader("conai")
                    .fattura_agricola = reader("ftag")

                    ' A null fknommag, meaning no linked row, gives 0 and an empty description.
                    ' Otherwise dsmov comes from the join, and ToString turns a null description
                    ' into empty text.
                    If (IsNumeric(reader("fknommag"))) Then
                        .fknomeclatoremag = reader("fknommag")
                        .descrizione_nomeclatore = reader("dsmov").ToString
                    Else
                        .fknomeclatoremag = 0
                        .descrizione_nomeclatore = ""
                    End If

                End With
                result = cliente
                cliente = Nothing
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Tabella tipi documenti")
            result = Nothing
        End Try
        Return result
    End Function
    '
    '
    '
    Public Function contatore_record() As Integer
        '
        Dim result As Integer
        ' Hands out the next id. Within one transaction it reads numeroindice from the indici row
        ' with idindice 49, adds 1, writes the new value back and returns it; for example, a
        ' stored 11 becomes 12 both in the table and as the result. Any failure rolls back and
        ' returns -1, including a missing row, because reading the column then throws.
        ' inserimento_record refuses -1.
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing
        Try
            result = -1
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim command As OleDbCommand
            command = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=49"
            command.Connection = connessione
            command.CommandText = query
            command.Transaction = transazione
            reader = command.ExecuteReader
            Dim valore_contatore As Integer = 0
            ' The return of Read is not tested. With no row, the next line throws and control goes
            ' to the Catch.
            reader.Read()
            valore_contatore = reader("numeroindice")
            valore_contatore = valore_contatore + 1
            ' Closed before the UPDATE because an open data reader keeps the connection busy and a
            ' second command could not run on it.
            reader.Close()
            reader = Nothing
            Dim commandagg As OleDbCommand
            commandagg = New OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=49"
            function_dll.aggiungi_parametro(commandagg, "@numeroindice", OleDbType.Integer, valore_contatore)
            commandagg.Connection = connessione
            commandagg.CommandText = query
            commandagg.Transaction = transazione
            ' Runs in the same transaction as the SELECT, so the read and the increment commit or
            ' roll back together.
            commandagg.ExecuteNonQuery()
            command.Dispose()
            command = Nothing
            commandagg.Dispose()
            commandagg = Nothing
            ' Committing makes the increment permanent before the value is returned, so a later
            ' failed insert still leaves this number used.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' restituisce il valore da restituire
            result = valore_contatore
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            result = -1
        End Try
        Return result
    End Function
    'aggiorna contatore record forzato
    Public Function aggiorna_contatore_record(ByVal objtipodoc As tabella_tipo_documenti) As Boolean
        ' Stores obj.numero_documento as the current number of a type and returns True unless an
        ' exception occurs. Nothing is written when the id is 0 or disattiva_numerazione is True,
        ' and those cases still return True. The target is the row given by
        ' contatore_documento_numero when it is above 0, otherwise the type's own row. For
        ' example, with id 5, contatore_documento_numero 2 and numero_documento 40, row 2's numero
        ' becomes 40 and row 5 is left unchanged.
        Dim result As Boolean

        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' Opened outside the Try, so a connection failure propagates instead of returning False.
        connessione.Open()

        Try
            If (objtipodoc.id_tipodocumento <> 0) Then

                If (objtipodoc.disattiva_numerazione = False) Then


                    Dim command As OleDbCommand
                    command = New OleDbCommand
                    command.Connection = connessione

                    query = "UPDATE tipi_documenti SET numero=@numero"
                    query = query & " WHERE id_tipodoc=@id_tipodoc"

                    With objtipodoc
                        function_dll.aggiungi_parametro(command, "@numero", OleDbType.Integer, .numero_documento)
                        ' A positive value points several types at one number stored on another
                        ' type's row.
                        If (.contatore_documento_numero > 0) Then
                            function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, .contatore_documento_numero)
                        Else
                            function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, .id_tipodocumento)
                        End If

                    End With


                    command.CommandText = query
                    ' Runs without a transaction. A WHERE that matches no row changes nothing and
                    ' still counts as success.
                    command.ExecuteNonQuery()
                    command = Nothing

                End If
            End If

            ' Reached on both the writing path and the skipped path, so the connection is closed
            ' either way before True is set.
            connessione.Close()
            connessione = Nothing
            '
            result = True
        Catch ex As Exception
            'chiusura connessione
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            result = False
        End Try
        Return result

    End Function


End Class
