''' <summary>
''' tabella_fondi holds the values of one terreno record and does nothing else: an id, an anagrafica
''' key, a description, a particella code, a year, and three parallel groups (acqua, dop, bio) of
''' quantity, total, availability, key and description. manager_tabella_indirizzi_aggiuntivi runs
''' OleDb SQL against the indirizzi_aggiuntivi table, creating it and inserting, updating, deleting
''' and reading rows that it maps to and from tabella_indirizzi_aggiuntivi objects. Each public
''' method opens its own connection from the stored connection string, writes its statement into the
''' shared query field and closes the connection before returning, and writes run inside a
''' transaction that is rolled back when an exception is caught. New ids are meant to come from
''' contatore_record, which increments a counter row in the indici table, and inserimento_record
''' rejects the -1 that contatore_record returns on failure. The methods catch exceptions and report
''' them to the caller as False, Nothing or -1.
''' </summary>
Public Class tabella_fondi
    ''' <summary>
    ''' Backing field of id_terreno. The backing field names don't follow the property names, so
    ''' check the property to see which field it uses.
    ''' </summary>
    Dim pid As Integer
    Dim pfkanag As Integer
    Dim pdnfd As String
    Dim ppart As String
    ''' <summary>
    ''' pqtaacqua, pqtadop and pqtabio back plafon_acqua, plafon_dop and plafon_bio. These are kept
    ''' apart from the ptot* totals below, which back the totale_plafon* properties.
    ''' </summary>
    Dim pqtaacqua As Double
    Dim pqtadop As Double
    Dim pqtabio As Double
    Dim ptotacq As Double
    Dim ptotdop As Double
    Dim ptotbio As Double
    Dim pfkacqua As Integer
    Dim pdsacqua As String
    Dim pfkdop As Integer
    Dim pdsdop As String
    Dim pfkbio As Integer
    Dim pdsbio As String
    ''' <summary>
    ''' pdspacqua, pdspdop and pdspbio back disp_acqua, disp_dop and disp_bio. Nothing in this class
    ''' computes them from the plafon or totale values.
    ''' </summary>
    Dim pdspacqua As Double
    Dim pdspdop As Double
    Dim pdspbio As Double
    Dim panno As Integer
    ''' <summary>
    ''' The properties only read and write their backing fields, with no validation or derivation. A
    ''' new instance therefore has 0 in every number and Nothing in every string until it is filled.
    ''' </summary>
    Public Property anno As Integer
        Get
            Return Me.panno
        End Get
        Set(value As Integer)
            Me.panno = value
        End Set
    End Property
    Public Property disp_bio As Double
        Get
            Return Me.pdspbio
        End Get
        Set(value As Double)
            Me.pdspbio = value
        End Set
    End Property
    Public Property disp_dop As Double
        Get
            Return Me.pdspdop
        End Get
        Set(value As Double)
            Me.pdspdop = value
        End Set
    End Property
    Public Property disp_acqua As Double
        Get
            Return Me.pdspacqua
        End Get
        Set(value As Double)
            Me.pdspacqua = value
        End Set
    End Property
    Public Property dsbio As String
        Get
            Return Me.pdsbio
        End Get
        Set(value As String)
            Me.pdsbio = value
        End Set
    End Property
    Public Property fkbio As Integer
        Get
            Return Me.pfkbio
        End Get
        Set(value As Integer)
            Me.pfkbio = value
        End Set
    End Property
    Public Property dsdop As String
        Get
            Return Me.pdsdop
        End Get
        Set(value As String)
            Me.pdsdop = value
        End Set
    End Property
    Public Property fkdop As Integer
        Get
            Return Me.pfkdop
        End Get
        Set(value As Integer)
            Me.pfkdop = value
        End Set
    End Property
    Public Property dsacqua As String
        Get
            Return Me.pdsacqua
        End Get
        Set(value As String)
            Me.pdsacqua = value
        End Set
    End Property
    Public Property fkacqua As Integer
        Get
            Return Me.pfkacqua
        End Get
        Set(value As Integer)
            Me.pfkacqua = value
        End Set
    End Property
    Public Property totale_plafonbio As Double
        Get
            Return Me.ptotbio
        End Get
        Set(value As Double)
            Me.ptotbio = value
        End Set
    End Property
    Public Property totale_plafondop As Double
        Get
            Return Me.ptotdop
        End Get
        Set(value As Double)
            Me.ptotdop = value
        End Set
    End Property
    Public Property totale_plafonacqua As Double
        Get
            Return Me.ptotacq
        End Get
        Set(value As Double)
            Me.ptotacq = value
        End Set
    End Property
    Public Property plafon_bio As Double
        Get
            Return Me.pqtabio
        End Get
        Set(value As Double)
            Me.pqtabio = value
        End Set
    End Property
    Public Property plafon_dop As Double
        Get
            Return Me.pqtadop
        End Get
        Set(value As Double)
            Me.pqtadop = value
        End Set
    End Property
    Public Property plafon_acqua As Double
        Get
            Return Me.pqtaacqua
        End Get
        Set(value As Double)
            Me.pqtaacqua = value
        End Set
    End Property
    Public Property particella As String
        Get
            Return Me.ppart
        End Get
        Set(value As String)
            Me.ppart = value
        End Set
    End Property
    Public Property descrizione_fondo As String
        Get
            Return Me.pdnfd
        End Get
        Set(value As String)
            Me.pdnfd = value
        End Set
    End Property
    Public Property fkanagrafica As Integer
        Get
            Return Me.pfkanag
        End Get
        Set(value As Integer)
            Me.pfkanag = value
        End Set
    End Property
    Public Property id_terreno As Integer
        Get
            Return Me.pid
        End Get
        Set(value As Integer)
            Me.pid = value
        End Set
    End Property
End Class
''' <summary>
''' Each method opens and closes its own OleDbConnection. An instance therefore holds no open
''' resources between calls and can be reused for any number of operations.
''' </summary>
Public Class manager_tabella_indirizzi_aggiuntivi
    ''' <summary>
    ''' Overwritten at the start of every database method before it is used, so no statement carries
    ''' over from one call to the next.
    ''' </summary>
    Dim query As String
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' The connection string is stored unchanged and is first used when a method opens a
    ''' connection. An invalid string surfaces as a caught exception inside that method, not here.
    ''' </summary>
    Sub New(connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True when a required field is missing, so True means "invalid". The checks run in a
    ''' fixed order: id, address type, anagrafica, then denominazione. Only the first failing field
    ''' gets a message. For example, an object with id 0 and an empty denominazione reports only the
    ''' id.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_indirizzi_aggiuntivi) As Boolean
        Dim errore As Boolean = False

        ' An id of 0 counts as missing. A new record must therefore get a non-zero id before it is
        ' inserted or updated.
        If obj.id_indirizzo_aggiuntivo = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
            Exit Function
        End If

        If obj.fk_idtipoindirizzo = 0 Then
            MsgBox("Campo tipo indirizzo obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
            Exit Function
        End If

        If obj.fk_anagrafica = 0 Then
            MsgBox("Campo anagrafica obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
            Exit Function
        End If

        ' Only an empty string fails this check. A denominazione made only of spaces passes.
        If obj.denominazione = "" Then
            MsgBox("Campo denominazione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
            Exit Function
        End If

        Return errore
    End Function
    ''' <summary>
    ''' Returns True only if the CREATE TABLE statement runs without an exception. Any failure
    ''' returns False quietly, without the message box the other methods show.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim creazione As Boolean = False
        Dim connessione As New System.Data.OleDb.OleDbConnection
        Try
            ' The predind column uses the YESNO type, so the statement depends on a provider that
            ' accepts that type name. id_indirizzoaggiuntivo is the primary key, which the insert
            ' path also checks by hand through verifica_id.
            query = "CREATE TABLE indirizzi_aggiuntivi (id_indirizzoaggiuntivo INTEGER " &
           "PRIMARY KEY,fk_anagrafica INTEGER,denominazione VARCHAR(250)," &
           "indirizzo VARCHAR(250),cap VARCHAR(50),citta VARCHAR(250),prov VARCHAR(50)," &
           "referente VARCHAR(50),telefono VARCHAR(50),cellulare VARCHAR(50),fax VARCHAR(50),email VARCHAR(250)," &
           "annotazione VARCHAR(250),ds_nazione VARCHAR(50),fk_tipoindirizzo INTEGER,predind YESNO)"


            Dim comando As System.Data.OleDb.OleDbCommand

            connessione.ConnectionString = Me.stringa_di_connesione

            connessione.Open()
            comando = New System.Data.OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()

            comando = Nothing
            connessione.Close()
            connessione = Nothing

            creazione = True
        Catch ex As Exception
            If connessione IsNot Nothing Then connessione.Dispose()
            creazione = False
        End Try
        Return creazione
    End Function
    ''' <summary>
    ''' Validation runs before any connection is opened. The order is the required-field check, then
    ''' the counter-error check, then the duplicate-id check inside the transaction, and only then
    ''' the INSERT. Returns True only after the commit.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_indirizzi_aggiuntivi) As Boolean
        Dim inserimento As Boolean = False

        If Me.campi_obbligatori(obj) = True Then
            inserimento = False
            Return inserimento
            Exit Function
        End If

        ' contatore_record returns -1 on failure. That value passes campi_obbligatori because it
        ' is not 0, so it is caught here instead. The function then returns False, the default
        ' value of inserimento.
        If obj.id_indirizzo_aggiuntivo = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento = False
            Exit Function
        End If

        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection

        Try
            Dim comando As System.Data.OleDb.OleDbCommand

            connessione.ConnectionString = Me.stringa_di_connesione

            connessione.Open()
            ' The duplicate check and the INSERT both run on this transaction, so the existence
            ' test and the write share one unit of work.
            transazione = connessione.BeginTransaction

            comando = New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione

            Me.query = "INSERT INTO indirizzi_aggiuntivi (id_indirizzoaggiuntivo,fk_anagrafica,denominazione," & _
                "indirizzo,cap,citta,prov,referente,telefono,cellulare,fax,email,annotazione,ds_nazione," & _
                "fk_tipoindirizzo,predind) " & _
                "VALUES (@id_indirizzoaggiuntivo,@fk_anagrafica,@denominazione," & _
                "@indirizzo,@cap,@citta,@prov,@referente,@telefono,@cellulare,@fax,@email,@annotazione,@ds_nazione," & _
                "@fk_tipoindirizzo,@predind)"


            ' verifica_id returning False means the id is already taken. The method then shows
            ' "Indice già inserito", closes the connection and returns False without executing the
            ' INSERT.
            If verifica_id("indirizzi_aggiuntivi", "id_indirizzoaggiuntivo", "", obj.id_indirizzo_aggiuntivo, 0, connessione, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                connessione.Close()
                connessione = Nothing
                inserimento = False
                Exit Function
            End If

            ' OleDb binds parameters by position, not by name. These calls must stay in the same
            ' order as the placeholders in the VALUES list, or values will land in the wrong
            ' columns.
            aggiungi_parametro(comando, "@id_indirizzoaggiuntivo", OleDb.OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
            aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_anagrafica)
            ' Concatenating with an empty string turns a Nothing string property into an empty
            ' string, so the parameter never carries Nothing.
            aggiungi_parametro(comando, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando, "@indirizzo", OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(comando, "@cap", OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(comando, "@citta", OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(comando, "@prov", OleDb.OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(comando, "@referente", OleDb.OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(comando, "@telefono", OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(comando, "@cellulare", OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(comando, "@fax", OleDb.OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(comando, "@email", OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(comando, "@annotazione", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(comando, "@ds_nazione", OleDb.OleDbType.VarChar, obj.descrizione_nazione & "")
            aggiungi_parametro(comando, "@fk_tipoindirizzo", OleDb.OleDbType.Integer, obj.fk_idtipoindirizzo)
            aggiungi_parametro(comando, "@predind", OleDb.OleDbType.Boolean, obj.predefinisci_indirizzo)

            comando.CommandText = Me.query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            ' Commit runs before the objects are disposed. An exception up to this point leads to
            ' the Catch block, which rolls the transaction back.
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            inserimento = True
            ' conferma_inserimento is called only after a successful commit. A failed insert shows
            ' the exception text instead.
            conferma_inserimento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            inserimento = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserimento
    End Function
    ''' <summary>
    ''' Uses the same required-field check as the insert but neither the -1 nor the duplicate-id
    ''' check. The id only selects the row to change. An id that matches no row still commits and
    ''' returns True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_indirizzi_aggiuntivi) As Boolean
        Dim aggiornamento As Boolean = False

        If Me.campi_obbligatori(obj) = True Then
            aggiornamento = False
            Return aggiornamento
            Exit Function
        End If

        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection

        Try
            Dim comando As System.Data.OleDb.OleDbCommand

            connessione.ConnectionString = Me.stringa_di_connesione

            connessione.Open()
            transazione = connessione.BeginTransaction

            comando = New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione

            Me.query = "UPDATE indirizzi_aggiuntivi SET fk_anagrafica=@fk_anagrafica," & _
                "denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov," & _
                "referente=@referente,telefono=@telefono,cellulare=@cellulare,fax=@fax,email=@email," & _
                "annotazione=@annotazione,ds_nazione=@ds_nazione,fk_tipoindirizzo=@fk_tipoindirizzo," & _
                "predind=@predind WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"

            ' The id is added last because its placeholder sits in the WHERE clause after all the
            ' SET placeholders. OleDb matches parameters by position, so this order must follow
            ' the statement.
            aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_anagrafica)
            aggiungi_parametro(comando, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando, "@indirizzo", OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(comando, "@cap", OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(comando, "@citta", OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(comando, "@prov", OleDb.OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(comando, "@referente", OleDb.OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(comando, "@telefono", OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(comando, "@cellulare", OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(comando, "@fax", OleDb.OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(comando, "@email", OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(comando, "@annotazione", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(comando, "@ds_nazione", OleDb.OleDbType.VarChar, obj.descrizione_nazione & "")
            aggiungi_parametro(comando, "@fk_tipoindirizzo", OleDb.OleDbType.Integer, obj.fk_idtipoindirizzo)
            aggiungi_parametro(comando, "@predind", OleDb.OleDbType.Boolean, obj.predefinisci_indirizzo)
            aggiungi_parametro(comando, "@id_indirizzoaggiuntivo", OleDb.OleDbType.Integer, obj.id_indirizzo_aggiuntivo)

            comando.CommandText = Me.query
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
            aggiornamento = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            aggiornamento = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornamento
    End Function
    ''' <summary>
    ''' The user is asked to confirm before any connection is opened. Answering No returns False and
    ''' leaves the database untouched.
    ''' </summary>
    Public Function elimina_record(obj As tabella_indirizzi_aggiuntivi) As Boolean
        Dim eliminazione As Boolean = False

        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)

        If risposta = vbNo Then
            eliminazione = False
            Return eliminazione
            Exit Function
        End If

        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection

        Try
            Dim comando As System.Data.OleDb.OleDbCommand

            connessione.ConnectionString = Me.stringa_di_connesione

            connessione.Open()
            transazione = connessione.BeginTransaction

            comando = New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione

            ' Deletes by id only. The method returns True whenever the statement runs, including
            ' when no row had that id.
            Me.query = "DELETE FROM indirizzi_aggiuntivi " & _
                " WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"

            aggiungi_parametro(comando, "@id_indirizzoaggiuntivo", OleDb.OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
            comando.CommandText = Me.query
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
            eliminazione = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            eliminazione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return eliminazione
    End Function
    ''' <summary>
    ''' Returns every address whose fk_anagrafica equals obj.fk_anagrafica. Only that field of obj
    ''' is read. When no row matches, the result is Nothing rather than an empty list, so callers
    ''' must check for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record(obj As tabella_indirizzi_aggiuntivi) As List(Of tabella_indirizzi_aggiuntivi)

        Dim elenco As List(Of tabella_indirizzi_aggiuntivi) = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            ' The INNER JOIN drops any address whose fk_tipoindirizzo has no matching
            ' tipo_indirizzo row. Such addresses never appear in the list, even though they exist
            ' in the table.
            Me.query = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,denominazione,indirizzo,cap,citta,prov,referente,telefono," & _
                "cellulare,fax,email,annotazione,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,ds_nazione,predind" & _
                " FROM indirizzi_aggiuntivi " & _
                " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo" & _
                " WHERE fk_anagrafica=@fk_anagrafica"

            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            Dim comando As New System.Data.OleDb.OleDbCommand

            aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_anagrafica)

            comando.Connection = connessione
            comando.CommandText = Me.query

            reader = comando.ExecuteReader

            ' The list is created only when rows exist. This is what makes the empty case return
            ' Nothing.
            If reader.HasRows Then
                elenco = New List(Of tabella_indirizzi_aggiuntivi)

                With reader

                    While .Read

                        Dim record As New tabella_indirizzi_aggiuntivi
                        With record
                            ' The id, the type key and predind are assigned straight from the
                            ' reader, without ToString. A NULL in one of these columns raises an
                            ' exception, which the Catch block turns into a Nothing result.
                            .id_indirizzo_aggiuntivo = reader("id_indirizzoaggiuntivo")
                            .fk_anagrafica = reader("fk_anagrafica").ToString
                            .denominazione = reader("denominazione").ToString
                            .indirizzo = reader("indirizzo").ToString
                            .cap = reader("cap").ToString
                            .citta = reader("citta").ToString
                            .prov = reader("prov").ToString
                            .telefono = reader("telefono").ToString
                            .fax = reader("fax").ToString
                            .email = reader("email").ToString
                            .cellulare = reader("cellulare").ToString
                            .referente = reader("referente").ToString
                            .annotazione = reader("annotazione").ToString
                            .descrizione_nazione = reader("ds_nazione").ToString
                            .fk_idtipoindirizzo = reader("fk_tipoindirizzo")
                            .descrizione_tipoindirizzo = reader("ds_tipo_ind").ToString
                            .predefinisci_indirizzo = reader("predind")
                        End With

                        elenco.Add(record)

                        record = Nothing

                    End While


                End With

            End If

            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco = Nothing
        End Try
        Return elenco
    End Function
    ''' <summary>
    ''' Looks up one address by obj.id_indirizzo_aggiuntivo and ignores the other fields of obj.
    ''' Returns Nothing when no row matches, when the address type has no tipo_indirizzo row, or on
    ''' error.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_indirizzi_aggiuntivi) As tabella_indirizzi_aggiuntivi

        Dim dettaglio As tabella_indirizzi_aggiuntivi = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            Me.query = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,denominazione,indirizzo,cap,citta,prov,referente,telefono," & _
                "cellulare,fax,email,annotazione,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,ds_nazione,predind" & _
                " FROM indirizzi_aggiuntivi " & _
                " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo" & _
                " WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"

            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            Dim comando As New System.Data.OleDb.OleDbCommand

            aggiungi_parametro(comando, "@id_indirizzoaggiuntivo", OleDb.OleDbType.Integer, obj.id_indirizzo_aggiuntivo)

            comando.Connection = connessione
            comando.CommandText = Me.query

            reader = comando.ExecuteReader

            If reader.HasRows Then

                ' Only the first row is read. Because the id is the primary key, at most one row
                ' can match.
                reader.Read()

                dettaglio = New tabella_indirizzi_aggiuntivi
                With dettaglio
                    .id_indirizzo_aggiuntivo = reader("id_indirizzoaggiuntivo")
                    .fk_anagrafica = reader("fk_anagrafica").ToString
                    .denominazione = reader("denominazione").ToString
                    .indirizzo = reader("indirizzo").ToString
                    .cap = reader("cap").ToString
                    .citta = reader("citta").ToString
                    .prov = reader("prov").ToString
                    .telefono = reader("telefono").ToString
                    .fax = reader("fax").ToString
                    .email = reader("email").ToString
                    .cellulare = reader("cellulare").ToString
                    .referente = reader("referente").ToString
                    .annotazione = reader("annotazione").ToString
                    .descrizione_nazione = reader("ds_nazione").ToString
                    .fk_idtipoindirizzo = reader("fk_tipoindirizzo")
                    .descrizione_tipoindirizzo = reader("ds_tipo_ind").ToString
                    .predefinisci_indirizzo = reader("predind")
                End With

            End If

            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettaglio = Nothing
        End Try
        Return dettaglio
    End Function
    ''' <summary>
    ''' Returns the address flagged predind for obj.fk_anagrafica, or Nothing if none is flagged or
    ''' an error occurs.
    ''' </summary>
    Public Function record_predefinito(obj As tabella_indirizzi_aggiuntivi) As tabella_indirizzi_aggiuntivi

        Dim dettaglio As tabella_indirizzi_aggiuntivi = Nothing
        Dim connessione As New System.Data.OleDb.OleDbConnection
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            Me.query = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,denominazione,indirizzo,cap,citta,prov,referente,telefono," & _
                "cellulare,fax,email,annotazione,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,ds_nazione,predind" & _
                " FROM indirizzi_aggiuntivi " & _
                " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo" & _
                " WHERE fk_anagrafica=@fk_anagrafica AND predind=true"

            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            Dim comando As New System.Data.OleDb.OleDbCommand

            aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_anagrafica)

            comando.Connection = connessione
            comando.CommandText = Me.query

            reader = comando.ExecuteReader

            ' If more than one address for the same anagrafica has predind set, only the first row
            ' the reader returns is used. With no ORDER BY, that row is not fixed.
            If reader.HasRows Then

                reader.Read()

                dettaglio = New tabella_indirizzi_aggiuntivi
                With dettaglio
                    .id_indirizzo_aggiuntivo = reader("id_indirizzoaggiuntivo")
                    .fk_anagrafica = reader("fk_anagrafica").ToString
                    .denominazione = reader("denominazione").ToString
                    .indirizzo = reader("indirizzo").ToString
                    .cap = reader("cap").ToString
                    .citta = reader("citta").ToString
                    .prov = reader("prov").ToString
                    .telefono = reader("telefono").ToString
                    .fax = reader("fax").ToString
                    .email = reader("email").ToString
                    .cellulare = reader("cellulare").ToString
                    .referente = reader("referente").ToString
                    .annotazione = reader("annotazione").ToString
                    .descrizione_nazione = reader("ds_nazione").ToString
                    .fk_idtipoindirizzo = reader("fk_tipoindirizzo")
                    .descrizione_tipoindirizzo = reader("ds_tipo_ind").ToString
                    .predefinisci_indirizzo = reader("predind")
                End With

            End If

            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettaglio = Nothing
        End Try
        Return dettaglio
    End Function
    ''' <summary>
    ''' Reserves the next id by reading numeroindice from the indici row with idindice 22, adding
    ''' one and writing it back, all in one transaction. For example, a stored value of 41 becomes
    ''' 42 in the table and 42 is returned. On any failure the transaction is rolled back and the
    ''' method returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim contatore As Integer

        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing

        Dim connessione As New System.Data.OleDb.OleDbConnection
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' Set before anything can fail, so every exit through the Catch block yields -1, which
            ' inserimento_record rejects.
            contatore = -1

            connessione.ConnectionString = Me.stringa_di_connesione

            connessione.Open()
            transazione = connessione.BeginTransaction

            Dim comando As New System.Data.OleDb.OleDbCommand

            Me.query = "SELECT * FROM indici WHERE idindice=22"

            comando.Connection = connessione
            comando.CommandText = Me.query
            comando.Transaction = transazione

            reader = comando.ExecuteReader()

            Dim numeroindice As Integer = 0
            ' The result of Read is not checked. If the counter row is missing, reading the column
            ' throws, and the Catch block turns that into -1.
            reader.Read()
            numeroindice = reader.Item("numeroindice")
            numeroindice = numeroindice + 1
            ' The reader must be closed before the UPDATE runs on the same connection, because an
            ' open OleDb reader keeps the connection busy.
            reader.Close()
            reader = Nothing

            Dim comando2 As New System.Data.OleDb.OleDbCommand

            ' The incremented value is an Integer put directly into the SQL text. Only numeric
            ' text can be concatenated here.
            Me.query = "UPDATE indici SET numeroindice=" & numeroindice & " WHERE idindice=22"

            comando2.Connection = connessione
            comando2.CommandText = Me.query
            comando2.Transaction = transazione
            comando2.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando2.Dispose()
            comando2 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' contatore takes the new value only after the commit, so a failed commit never
            ' returns an id that was not stored.
            contatore = numeroindice
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore = -1
        End Try
        Return contatore
    End Function

End Class
