' Reads and writes the azienda table through OleDb, and each call opens its own short-lived
' connection from the string given to the constructor. Every write runs its one statement inside a
' transaction. It commits on success and rolls back in the catch. Failures are reported by a
' message box and a False, -1, 0 or Nothing result rather than by throwing, except where a
' connection is opened outside a Try. Values are bound as positional OleDb parameters, so in each
' command the parameter calls must follow the placeholder order. Several helpers address the row
' with id_azienda 1 directly, while the full-record methods take the id from a tabella_azienda
' object.
Imports System.Data.OleDb
Imports System.IO

Public Class manager_tabella_azienda
    ''' <summary>
    ''' Holds the SQL text of the call in progress. Every method overwrites it before building its
    ''' command, so a value left by an earlier call is never read.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and read by every method to open its own connection; nothing
    ''' else in the class changes it.
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' The string is only stored here and no connection is opened yet, so a bad connection string
    ''' first shows up as a failure in whichever method runs first.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates the azienda table and returns True only when the statement ran. Any exception, such
    ''' as a database that cannot be opened or a table that already exists, gives False with no
    ''' message, so the caller decides what to tell the user.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim result As Boolean = False
        Try
            query = "CREATE TABLE azienda (id_azienda INTEGER PRIMARY KEY,denominazione VARCHAR(250),indirizzo VARCHAR(250),cap VARCHAR(50),citta VARCHAR(250),prov VARCHAR(50),partita_iva VARCHAR(50),codice_fiscale VARCHAR(50),telefono VARCHAR(50),fax VARCHAR(50),email VARCHAR(250),sito_web VARCHAR(250),cellulare VARCHAR(50),sottointestazione VARCHAR(250),rea VARCHAR(50),nome_immagine VARCHAR(250),commerciante YESNO,confezionatore YESNO,frantoiano YESNO,decimali INTEGER,prezzo_ivato YESNO,pesopedana DOUBLE,pathsian VARCHAR(250),ussian VARCHAR(50),passian VARCHAR(50),decimali_qta INTEGER,formcod VARCHAR(50),cartaint YESNO,bndo VARCHAR(50),rgfisc VARCHAR(50),nmfe INTEGER,pivafe VARCHAR(50),pcffe VARCHAR(50),ppecfe VARCHAR(50),puserfe VARCHAR(50),ppassfe VARCHAR(50),ntfsp VARCHAR(250),ltdoc MEMO,dnfe VARCHAR(250),indfe VARCHAR(250),capfe VARCHAR(50),citfe VARCHAR(250),provfe VARCHAR(250),tprt VARCHAR(50),cspgrt VARCHAR(50),pathordini VARCHAR(250),solologo YESNO,provd VARCHAR(50),dsctgc YESNO,utilecedi DOUBLE,miocod VARCHAR(50),usacontsian YESNO,ncontsian VARCHAR(50),dscmr1 VARCHAR(250))"
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As OleDbCommand
            cmd = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Validates an optional VAT number and returns True when it may be saved. On rejection it
    ''' shows the warning box itself before returning False, so callers only need to stop on False
    ''' and need not show their own message.
    ''' </summary>
    Public Function controllo_partita_iva(ByVal partita_iva As String) As Boolean
        Dim result As Boolean
        ' In VB both an empty string and Nothing compare equal to "", so an absent number counts
        ' as valid and skips all checks.
        If partita_iva <> "" Then
            ' The activation form checks the number of its key here: one longer than 11 characters
            ' is refused, prefix or not, as CheckPartitaIva did before it read the country prefix.
            Dim valutazione_piva As Integer = If(partita_iva.Length > 11, 1, function_dll.CheckPartitaIva(partita_iva))
            ' Only a score above zero is treated as an error; a result of zero or any negative
            ' value from function_dll.CheckPartitaIva is accepted.
            If valutazione_piva > 0 Then
                MsgBox("Attenzione la partita iva inserita non è corretta", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
                result = False
            Else
                result = True
            End If
        Else
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Follows the same pattern for the fiscal code. Empty or Nothing passes. Otherwise a positive
    ''' score from function_dll.CheckCodiceFiscale shows a warning and returns False. Unlike the VAT
    ''' check, no length test comes before the call.
    ''' </summary>
    Public Function controllo_codicefiscale(ByVal codicefiscale As String) As Boolean
        Dim result As Boolean
        If codicefiscale <> "" Then
            Dim valutazione_codicefiscale As Integer = function_dll.CheckCodiceFiscale(codicefiscale)
            If valutazione_codicefiscale > 0 Then
                MsgBox("Attenzione il codice fiscale inserito non è corretto", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
                result = False
            Else
                result = True
            End If
        Else
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Inserts one full azienda row built from obj, taking the id from obj.id_azienda and the logo
    ''' bytes from the file at obj.path_immagine when one is given. On commit it returns True and
    ''' calls messaggi.conferma_inserimento. On any failure it rolls back, closes the connection,
    ''' shows the exception text and returns False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_azienda) As Boolean
        Dim result As Boolean = False
        Dim tran As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim cmd As OleDbCommand
        Try
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            cmd = New OleDbCommand()
            cmd.Connection = conn
            ' The column list, the VALUES list and the parameter calls below must stay in the same
            ' order. OleDb text commands bind parameters by position and ignore their names, so a
            ' new column needs its parameter added at the matching spot in the sequence.
            query = "INSERT INTO azienda (id_azienda,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,sottointestazione,rea,nome_immagine,immagine,commerciante,confezionatore,frantoiano,decimali,prezzo_ivato,pesopedana,pathsian,ussian,passian,decimali_qta,formcod,cartaint,bndo,rgfisc,nmfe,pivafe,pcffe,ppecfe,puserfe,ppassfe,ntfsp,ltdoc,dnfe,indfe,capfe,citfe,provfe,tprt,cspgrt,pathordini,solologo,provd,dsctgc,utilecedi,miocod,usacontsian,ncontsian,dscmr1,lgpz,visbarcode) VALUES (@id_azienda,@denominazione,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@telefono,@fax,@email,@sito_web,@cellulare,@sottointestazione,@rea,@nome_immagine,@immagine,@commerciante,@confezionatore,@frantoiano,@decimali,@prezzo_ivato,@pesopedana,@pathsian,@ussian,@passian,@decimali_qta,@formcod,@cartaint,@bndo,@rgfisc,@nmfe,@pivafe,@pcffe,@ppecfe,@puserfe,@ppassfe,@ntfsp,@ltdoc,@dnfe,@indfe,@capfe,@citfe,@provfe,@tprt,@cspgrt,@pathordini,@solologo,@provd,@dsctgc,@utilecedi,@miocod,@usacontsian,@ncontsian,@dscmr1,@lgpz,@visbarcode)"
            function_dll.aggiungi_parametro(cmd, "@id_azienda", OleDbType.Integer, obj.id_azienda)
            ' Appending "" turns a Nothing string into an empty one, so text columns receive ""
            ' rather than NULL; every text field below uses the same idiom.
            function_dll.aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
            function_dll.aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
            function_dll.aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
            function_dll.aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
            function_dll.aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
            function_dll.aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
            function_dll.aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
            function_dll.aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
            function_dll.aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
            function_dll.aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
            function_dll.aggiungi_parametro(cmd, "@sito_web", OleDbType.VarChar, obj.sito_web & "")
            function_dll.aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
            function_dll.aggiungi_parametro(cmd, "@sottointestazione", OleDbType.VarChar, obj.sottointestazione & "")
            function_dll.aggiungi_parametro(cmd, "@rea", OleDbType.VarChar, obj.rea & "")
            function_dll.aggiungi_parametro(cmd, "@nome_immagine", OleDbType.VarChar, obj.nome_immagine & "")

            ' The image parameter is built by hand so that it can carry DBNull when no file is
            ' given. It sits between @nome_immagine and @commerciante to keep its place in the
            ' positional order.
            Dim immagine() As Byte
            immagine = Nothing
            ' A missing or unreadable file throws when the stream opens. That sends the insert
            ' into the catch, which rolls back the transaction already begun.
            If obj.path_immagine <> "" Then
                Dim fstream As New FileStream(obj.path_immagine, FileMode.Open, FileAccess.Read)
                ' VB array bounds are upper indices, hence Length - 1. For example, a 2048-byte
                ' file gives indices 0 to 2047, which is exactly 2048 bytes.
                immagine = New Byte(fstream.Length - 1) {}
                fstream.Read(immagine, 0, fstream.Length)
                fstream.Close()
            End If

            Dim param_img As New OleDbParameter()
            param_img.ParameterName = "@immagine"
            param_img.DbType = DbType.Binary
            If immagine Is Nothing Then
                param_img.Value = DBNull.Value
            Else
                param_img.Value = immagine
            End If
            cmd.Parameters.Add(param_img)

            function_dll.aggiungi_parametro(cmd, "@commerciante", OleDbType.Boolean, obj.commerciante)
            function_dll.aggiungi_parametro(cmd, "@confezionatore", OleDbType.Boolean, obj.confezionatore)
            function_dll.aggiungi_parametro(cmd, "@frantoiano", OleDbType.Boolean, obj.frantoiano)
            function_dll.aggiungi_parametro(cmd, "@decimali", OleDbType.Integer, obj.decimali)
            ' Property and column names differ throughout, for example usa_prezzo_ivato goes to
            ' prezzo_ivato and peso_pedane to pesopedana, so match fields by the parameter name
            ' rather than by the property.
            function_dll.aggiungi_parametro(cmd, "@prezzo_ivato", OleDbType.Boolean, obj.usa_prezzo_ivato)
            function_dll.aggiungi_parametro(cmd, "@pesopedana", OleDbType.Double, obj.peso_pedane)
            function_dll.aggiungi_parametro(cmd, "@pathsian", OleDbType.VarChar, obj.pathsian & "")
            function_dll.aggiungi_parametro(cmd, "@ussian", OleDbType.VarChar, obj.usersian & "")
            function_dll.aggiungi_parametro(cmd, "@passian", OleDbType.VarChar, obj.passwordsian & "")
            function_dll.aggiungi_parametro(cmd, "@decimali_qta", OleDbType.Integer, obj.decimali_qta)
            function_dll.aggiungi_parametro(cmd, "@formcod", OleDbType.VarChar, obj.formato_codice & "")

            function_dll.aggiungi_parametro(cmd, "@cartaint", OleDbType.Boolean, obj.carta_intestasta)
            function_dll.aggiungi_parametro(cmd, "@bndo", OleDbType.VarChar, obj.bndo & "")
            function_dll.aggiungi_parametro(cmd, "@rgfisc", OleDbType.VarChar, obj.regime_fiscale & "")
            function_dll.aggiungi_parametro(cmd, "@nmfe", OleDbType.Integer, obj.numerazione_fattura_elettronica)
            function_dll.aggiungi_parametro(cmd, "@pivafe", OleDbType.VarChar, obj.partita_iva_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@pcffe", OleDbType.VarChar, obj.codice_fiscale_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ppecfe", OleDbType.VarChar, obj.pec_fattura_eletronica & "")
            function_dll.aggiungi_parametro(cmd, "@puserfe", OleDbType.VarChar, obj.user_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ppassfe", OleDbType.VarChar, obj.password_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ntfsp", OleDbType.VarChar, obj.notifica_spedizione & "")
            ' ltdoc is declared as MEMO in the table definition, so its parameter is LongVarChar
            ' rather than VarChar like the 250-character text columns.
            function_dll.aggiungi_parametro(cmd, "@ltdoc", OleDbType.LongVarChar, obj.lettera_documenti & "")
            function_dll.aggiungi_parametro(cmd, "@dnfe", OleDbType.VarChar, obj.den_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@indfe", OleDbType.VarChar, obj.ind_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@capfe", OleDbType.VarChar, obj.cap_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@citfe", OleDbType.VarChar, obj.cit_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@provfe", OleDbType.VarChar, obj.prov_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@tprt", OleDbType.VarChar, obj.tipo_ritenuta & "")
            function_dll.aggiungi_parametro(cmd, "@cspgrt", OleDbType.VarChar, obj.causale_pagamento_ritenuta & "")

            function_dll.aggiungi_parametro(cmd, "@pathordini", OleDbType.VarChar, obj.path_ordini & "")
            function_dll.aggiungi_parametro(cmd, "@solologo", OleDbType.Boolean, obj.usa_solo_logo)
            function_dll.aggiungi_parametro(cmd, "@provd", OleDbType.VarChar, obj.provider_ordine & "")
            function_dll.aggiungi_parametro(cmd, "@dsctgc", OleDbType.Boolean, obj.disattiva_controllo_giacenze)
            function_dll.aggiungi_parametro(cmd, "@utilecedi", OleDbType.Double, obj.utile_cedi)
            function_dll.aggiungi_parametro(cmd, "@miocod", OleDbType.VarChar, obj.mio_codice_univoco & "")
            function_dll.aggiungi_parametro(cmd, "@usacontsian", OleDbType.Boolean, obj.contatore_sian)
            function_dll.aggiungi_parametro(cmd, "@ncontsian", OleDbType.VarChar, obj.numero_contatore_sian & "")
            function_dll.aggiungi_parametro(cmd, "@dscmr1", OleDbType.VarChar, obj.descrizione_cmr & "")

            function_dll.aggiungi_parametro(cmd, "@lgpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
            function_dll.aggiungi_parametro(cmd, "@visbarcode", OleDbType.Boolean, obj.visualizza_barcode_lotti)

            ' CommandText and Transaction are set only after all parameters are added. The command
            ' must be given tran because OleDb refuses to run a command on a connection with a
            ' pending local transaction unless the command is enlisted in it.
            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True
            ' The confirmation comes only after commit and cleanup, so an exception in any earlier
            ' step skips it.
            messaggi.conferma_inserimento()
        Catch ex As Exception
            ' Either object may still be Nothing when the failure came from creating or opening
            ' the connection, hence the checks before Rollback and Close.
            If tran IsNot Nothing Then tran.Rollback()
            If conn IsNot Nothing Then conn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose id_azienda equals obj.id_azienda, and besides the
    ''' insert's columns it also writes cciaa through legrap. The image is replaced only when
    ''' obj.path_immagine names a file. Returns True after commit even when no row matched the id,
    ''' because ExecuteNonQuery then affects zero rows without throwing. Failures roll back, show
    ''' the message and return False.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_azienda) As Boolean
        Dim result As Boolean = False
        Dim tran As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            query = "UPDATE azienda SET denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov,partita_iva=@partita_iva,codice_fiscale=@codice_fiscale,telefono=@telefono,fax=@fax,email=@email,sito_web=@sito_web,cellulare=@cellulare,sottointestazione=@sottointestazione,rea=@rea,nome_immagine=@nome_immagine"
            ' The immagine clause and its parameter are added under the same condition, so
            ' placeholder count and positions stay aligned. With an empty path the stored image is
            ' kept, while nome_immagine is still overwritten from obj.
            If obj.path_immagine <> "" Then
                query &= ",immagine=@immagine"
            End If
            query &= ",commerciante=@commerciante,confezionatore=@confezionatore,frantoiano=@frantoiano,decimali=@decimali,prezzo_ivato=@prezzo_ivato,pesopedana=@pesopedana,pathsian=@pathsian,ussian=@ussian,passian=@passian,decimali_qta=@decimali_qta,formcod=@formcod,cartaint=@cartaint,bndo=@bndo,rgfisc=@rgfisc,nmfe=@nmfe,pivafe=@pivafe,pcffe=@pcffe,ppecfe=@ppecfe,puserfe=@puserfe,ppassfe=@ppassfe,ntfsp=@ntfsp,ltdoc=@ltdoc,dnfe=@dnfe,indfe=@indfe,capfe=@capfe,citfe=@citfe,provfe=@provfe,tprt=@tprt,cspgrt=@cspgrt,pathordini=@pathordini,solologo=@solologo,provd=@provd,dsctgc=@dsctgc,utilecedi=@utilecedi,miocod=@miocod,usacontsian=@usacontsian,ncontsian=@ncontsian,dscmr1=@dscmr1,lgpz=@lgpz,visbarcode=@visbarcode,cciaa=@cciaa,attvorar=@attvorar,pathesian=@pathesian,lfe=@lfe,annatalav=@annatalav,pathartcond=@pathartcond,prezzomolitura=@prezzomolitura,lavoralottirec=@lavoralottirec,legrap=@legrap"
            query &= " WHERE id_azienda=@id_azienda"

            function_dll.aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
            function_dll.aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
            function_dll.aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
            function_dll.aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
            function_dll.aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
            function_dll.aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
            function_dll.aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
            function_dll.aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
            function_dll.aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
            function_dll.aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
            function_dll.aggiungi_parametro(cmd, "@sito_web", OleDbType.VarChar, obj.sito_web & "")
            function_dll.aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
            function_dll.aggiungi_parametro(cmd, "@sottointestazione", OleDbType.VarChar, obj.sottointestazione & "")
            function_dll.aggiungi_parametro(cmd, "@rea", OleDbType.VarChar, obj.rea & "")
            function_dll.aggiungi_parametro(cmd, "@nome_immagine", OleDbType.VarChar, obj.nome_immagine & "")

            If obj.path_immagine <> "" Then
                Dim fstream As New FileStream(obj.path_immagine, FileMode.Open, FileAccess.Read)
                Dim binaryreader As New BinaryReader(fstream)
                Dim immagine() As Byte
                ' The whole file is loaded into memory; as in the insert, the upper bound Length -
                ' 1 gives an array exactly as long as the file.
                immagine = New Byte(fstream.Length - 1) {}
                binaryreader.Read(immagine, 0, fstream.Length)
                fstream.Close()

                Dim param_img As New OleDbParameter()
                param_img.ParameterName = "@immagine"
                param_img.DbType = DbType.Binary
                param_img.Value = immagine
                cmd.Parameters.Add(param_img)
            End If

            function_dll.aggiungi_parametro(cmd, "@commerciante", OleDbType.Boolean, obj.commerciante)
            function_dll.aggiungi_parametro(cmd, "@confezionatore", OleDbType.Boolean, obj.confezionatore)
            function_dll.aggiungi_parametro(cmd, "@frantoiano", OleDbType.Boolean, obj.frantoiano)
            function_dll.aggiungi_parametro(cmd, "@decimali", OleDbType.Integer, obj.decimali)
            function_dll.aggiungi_parametro(cmd, "@prezzo_ivato", OleDbType.Boolean, obj.usa_prezzo_ivato)
            function_dll.aggiungi_parametro(cmd, "@pesopedana", OleDbType.Double, obj.peso_pedane)
            function_dll.aggiungi_parametro(cmd, "@pathsian", OleDbType.VarChar, obj.pathsian & "")
            function_dll.aggiungi_parametro(cmd, "@ussian", OleDbType.VarChar, obj.usersian & "")
            function_dll.aggiungi_parametro(cmd, "@passian", OleDbType.VarChar, obj.passwordsian & "")
            function_dll.aggiungi_parametro(cmd, "@decimali_qta", OleDbType.Integer, obj.decimali_qta)
            function_dll.aggiungi_parametro(cmd, "@formcod", OleDbType.VarChar, obj.formato_codice & "")

            function_dll.aggiungi_parametro(cmd, "@cartaint", OleDbType.Boolean, obj.carta_intestasta)
            function_dll.aggiungi_parametro(cmd, "@bndo", OleDbType.VarChar, obj.bndo & "")
            function_dll.aggiungi_parametro(cmd, "@rgfisc", OleDbType.VarChar, obj.regime_fiscale & "")
            function_dll.aggiungi_parametro(cmd, "@nmfe", OleDbType.Integer, obj.numerazione_fattura_elettronica)
            function_dll.aggiungi_parametro(cmd, "@pivafe", OleDbType.VarChar, obj.partita_iva_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@pcffe", OleDbType.VarChar, obj.codice_fiscale_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ppecfe", OleDbType.VarChar, obj.pec_fattura_eletronica & "")
            function_dll.aggiungi_parametro(cmd, "@puserfe", OleDbType.VarChar, obj.user_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ppassfe", OleDbType.VarChar, obj.password_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@ntfsp", OleDbType.VarChar, obj.notifica_spedizione & "")
            function_dll.aggiungi_parametro(cmd, "@ltdoc", OleDbType.LongVarChar, obj.lettera_documenti & "")
            function_dll.aggiungi_parametro(cmd, "@dnfe", OleDbType.VarChar, obj.den_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@indfe", OleDbType.VarChar, obj.ind_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@capfe", OleDbType.VarChar, obj.cap_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@citfe", OleDbType.VarChar, obj.cit_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@provfe", OleDbType.VarChar, obj.prov_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@tprt", OleDbType.VarChar, obj.tipo_ritenuta & "")
            function_dll.aggiungi_parametro(cmd, "@cspgrt", OleDbType.VarChar, obj.causale_pagamento_ritenuta & "")

            function_dll.aggiungi_parametro(cmd, "@pathordini", OleDbType.VarChar, obj.path_ordini & "")
            function_dll.aggiungi_parametro(cmd, "@solologo", OleDbType.Boolean, obj.usa_solo_logo)
            function_dll.aggiungi_parametro(cmd, "@provd", OleDbType.VarChar, obj.provider_ordine & "")
            function_dll.aggiungi_parametro(cmd, "@dsctgc", OleDbType.Boolean, obj.disattiva_controllo_giacenze)
            function_dll.aggiungi_parametro(cmd, "@utilecedi", OleDbType.Double, obj.utile_cedi)
            function_dll.aggiungi_parametro(cmd, "@miocod", OleDbType.VarChar, obj.mio_codice_univoco & "")
            function_dll.aggiungi_parametro(cmd, "@usacontsian", OleDbType.Boolean, obj.contatore_sian)
            function_dll.aggiungi_parametro(cmd, "@ncontsian", OleDbType.VarChar, obj.numero_contatore_sian & "")
            function_dll.aggiungi_parametro(cmd, "@dscmr1", OleDbType.VarChar, obj.descrizione_cmr & "")
            function_dll.aggiungi_parametro(cmd, "@lgpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
            function_dll.aggiungi_parametro(cmd, "@visbarcode", OleDbType.Boolean, obj.visualizza_barcode_lotti)

            function_dll.aggiungi_parametro(cmd, "@cciaa", OleDbType.VarChar, obj.CCIAA & "")
            function_dll.aggiungi_parametro(cmd, "@attvorar", OleDbType.Boolean, obj.attiva_orario)
            function_dll.aggiungi_parametro(cmd, "@pathesian", OleDbType.VarChar, obj.path_esporta_sian & "")
            function_dll.aggiungi_parametro(cmd, "@lfe", OleDbType.VarChar, obj.lettera_numero_fattura_elettronica & "")
            function_dll.aggiungi_parametro(cmd, "@annatalav", OleDbType.VarChar, obj.annata_lavorazione & "")
            function_dll.aggiungi_parametro(cmd, "@pathartcond", OleDbType.LongVarChar, obj.patharticoli & "")
            function_dll.aggiungi_parametro(cmd, "@prezzomolitura", OleDbType.Double, obj.costomolitura)
            function_dll.aggiungi_parametro(cmd, "@lavoralottirec", OleDbType.Boolean, obj.lavora_lotti_recipiente)
            function_dll.aggiungi_parametro(cmd, "@legrap", OleDbType.VarChar, obj.legalerappresentante & "")
            ' Added last because the WHERE placeholder closes the statement; moving it earlier
            ' would bind the id to a SET column by position.
            function_dll.aggiungi_parametro(cmd, "@id_azienda", OleDbType.Integer, obj.id_azienda)

            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True
        Catch ex As Exception
            If tran IsNot Nothing Then tran.Rollback()
            If conn IsNot Nothing Then conn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Overwrites only partita_iva on the row with id_azienda 1, in its own transaction. It returns
    ''' nothing, so callers learn of a failure only through the message box.
    ''' </summary>
    Public Sub aggiorna_partita_iva(ByVal piva As String)
        Dim tran As OleDbTransaction = Nothing
        Try
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            query = "UPDATE azienda SET partita_iva=@partita_iva"
            query &= " WHERE id_azienda=1"
            function_dll.aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, piva & "")

            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            tran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Stores the activation code on the row with id_azienda 1, using the same steps as
    ''' aggiorna_partita_iva; dettagli_codattv reads the value back.
    ''' </summary>
    Public Sub aggiorna_codice_attivazione(ByVal codattv As String)
        Dim tran As OleDbTransaction = Nothing
        Try
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            query = "UPDATE azienda SET codattv=@codattv"
            query &= " WHERE id_azienda=1"
            function_dll.aggiungi_parametro(cmd, "@codattv", OleDbType.VarChar, codattv & "")

            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            tran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Returns codattv of row 1 as text. It returns Nothing when the row is missing or the query
    ''' fails, and unlike the other readers it shows no message on failure, so Nothing is the only
    ''' signal.
    ''' </summary>
    Public Function dettagli_codattv() As String
        Dim result As String = Nothing
        Try
            query = "SELECT codattv FROM azienda  WHERE id_azienda=1"
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rd As OleDbDataReader
            rd = cmd.ExecuteReader()
            If rd.HasRows Then
                rd.Read()
                Dim tabella_azienda_temp As New tabella_azienda
                With tabella_azienda_temp
                    ' ToString turns a NULL column into an empty string. A present row with no
                    ' code therefore returns "", not Nothing, which lets callers tell a missing
                    ' row from an empty code.
                    .codice_attivazione = rd("codattv").ToString
                End With
                result = tabella_azienda_temp.codice_attivazione
                tabella_azienda_temp = Nothing
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            result = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Writes valoreintra into idintra of row 1 and returns True on commit. On failure it rolls
    ''' back, shows the message and returns False.
    ''' </summary>
    Public Function aggiorna_intrast(ByVal valoreintra As Integer) As Boolean
        Dim result As Boolean = False
        Dim tran As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            query = "UPDATE azienda SET idintra=@idintra"
            query &= " WHERE id_azienda=1"
            ' OleDb matches this single value to the single placeholder @idintra by position, so
            ' the name passed here does not affect binding.
            function_dll.aggiungi_parametro(cmd, "@partita_iva", OleDbType.Integer, valoreintra)
            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True
        Catch ex As Exception
            If tran IsNot Nothing Then tran.Rollback()
            If conn IsNot Nothing Then conn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns idintra of row 1. A missing row gives 0, because result starts as Nothing, which is
    ''' 0 for an Integer. A NULL or non-numeric value also gives 0, and a failure shows a message
    ''' and returns 0, so callers cannot tell these cases apart.
    ''' </summary>
    Public Function dettagli_intra() As Integer
        Dim result As Integer = Nothing
        Try
            query = "SELECT idintra FROM azienda  WHERE id_azienda=1"
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rd As OleDbDataReader
            rd = cmd.ExecuteReader()
            If rd.HasRows Then
                rd.Read()
                Dim tabella_azienda_temp As New tabella_azienda
                With tabella_azienda_temp
                    ' IsNumeric reports DBNull as not numeric, so the check stops the implicit
                    ' Integer conversion below from throwing on a NULL column.
                    If IsNumeric(rd("idintra")) Then
                        .idintrasta = rd("idintra")
                    Else
                        .idintrasta = 0
                    End If

                End With
                result = tabella_azienda_temp.idintrasta
                tabella_azienda_temp = Nothing
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return 0
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes the row whose id matches obj.id_azienda; no other field of obj is read. Returns True
    ''' on commit even when no row matched, and False with a message on failure.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_azienda) As Boolean
        Dim result As Boolean = False
        Dim tran As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            query = "DELETE FROM azienda  WHERE id_azienda=@id_azienda"
            function_dll.aggiungi_parametro(cmd, "@id_azienda", OleDbType.Integer, obj.id_azienda)
            cmd.CommandText = query
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()
            tran.Commit()
            cmd.Dispose()
            cmd = Nothing
            tran.Dispose()
            tran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True
        Catch ex As Exception
            If tran IsNot Nothing Then tran.Rollback()
            If conn IsNot Nothing Then conn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Lists all azienda rows with only the fourteen identity and contact fields filled; the other
    ''' fields of each object keep their defaults, so use dettagli_record for a complete row. It
    ''' returns Nothing on error after a message box.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_azienda)
        Dim lista_record As List(Of tabella_azienda) = Nothing
        Try
            query = "SELECT id_azienda,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,sottointestazione FROM azienda "
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rd As OleDbDataReader
            rd = cmd.ExecuteReader()
            ' The list is created only when rows exist, so an empty table yields Nothing rather
            ' than an empty list, and callers must check for Nothing before iterating.
            If rd.HasRows Then
                lista_record = New List(Of tabella_azienda)
                Do While rd.Read
                    Dim newrecord As New tabella_azienda
                    With newrecord
                        ' id_azienda is read without a numeric guard; the table declares it as
                        ' primary key, so a row without it does not occur.
                        .id_azienda = rd("id_azienda")
                        .denominazione = rd("denominazione").ToString
                        .indirizzo = rd("indirizzo").ToString
                        .cap = rd("cap").ToString
                        .citta = rd("citta").ToString
                        .prov = rd("prov").ToString
                        .partita_iva = rd("partita_iva").ToString
                        .codice_fiscale = rd("codice_fiscale").ToString
                        .telefono = rd("telefono").ToString
                        .fax = rd("fax").ToString
                        .email = rd("email").ToString
                        .sito_web = rd("sito_web").ToString
                        .cellulare = rd("cellulare").ToString
                        .sottointestazione = rd("sottointestazione").ToString
                    End With
                    lista_record.Add(newrecord)
                    newrecord = Nothing
                Loop
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            Return Nothing
        End Try
        Return lista_record
    End Function

    ''' <summary>
    ''' Loads the full row whose id matches obj.id_azienda. As a side effect it writes the stored
    ''' logo to C:\dratezo_basedati\logo under nome_immagine. Returns Nothing when no row matches or
    ''' when reading fails, with a message box in the latter case. The connection is opened before
    ''' the Try, so a failure to open reaches the caller as an exception.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_azienda) As tabella_azienda
        Dim record_trovato As tabella_azienda = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            query = "SELECT id_azienda,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,sottointestazione,rea,nome_immagine,immagine,commerciante,confezionatore,frantoiano,decimali,prezzo_ivato,pesopedana,pathsian,ussian,passian,decimali_qta,formcod,cartaint,bndo,rgfisc,nmfe,pivafe,pcffe,ppecfe,puserfe,ppassfe,ntfsp,ltdoc,dnfe,indfe,capfe,citfe,provfe,tprt,cspgrt,pathordini,solologo,provd,dsctgc,utilecedi,miocod,usacontsian,ncontsian,dscmr1,lgpz,visbarcode,cciaa,attvorar,pathesian,lfe,annatalav,pathartcond,prezzomolitura,lavoralottirec,legrap FROM azienda  WHERE id_azienda=@id_azienda"
            Dim cmd As New OleDbCommand
            function_dll.aggiungi_parametro(cmd, "@id_azienda", OleDbType.Integer, obj.id_azienda)
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rd As OleDbDataReader
            rd = cmd.ExecuteReader()
            If rd.HasRows Then
                rd.Read()
                Dim new_record As New tabella_azienda
                With new_record
                    .id_azienda = rd("id_azienda")
                    .denominazione = rd("denominazione").ToString
                    .indirizzo = rd("indirizzo").ToString
                    .cap = rd("cap").ToString
                    .citta = rd("citta").ToString
                    .prov = rd("prov").ToString
                    .partita_iva = rd("partita_iva").ToString
                    .codice_fiscale = rd("codice_fiscale").ToString
                    .telefono = rd("telefono").ToString
                    .fax = rd("fax").ToString
                    .email = rd("email").ToString
                    .sito_web = rd("sito_web").ToString
                    .cellulare = rd("cellulare").ToString
                    .sottointestazione = rd("sottointestazione").ToString
                    .rea = rd("rea").ToString
                    .nome_immagine = rd("nome_immagine").ToString
                    .notifica_spedizione = rd("ntfsp").ToString
                    ' A non-empty nome_immagine requires immagine to hold bytes. DBNull cannot be
                    ' cast to Byte(), so the exception sends the whole lookup to the catch, which
                    ' returns Nothing.
                    If .nome_immagine <> "" Then
                        ' CreateDirectory also builds any missing parent folders, so the full path
                        ' exists afterwards even on a machine where none of it did.
                        If Not Directory.Exists("C:\dratezo_basedati\logo") Then
                            Directory.CreateDirectory("C:\dratezo_basedati\logo")
                        End If
                        Dim immagine() As Byte
                        immagine = DirectCast(rd("immagine"), Byte())
                        Dim mstream As New MemoryStream(immagine, True)
                        mstream.Write(immagine, 0, immagine.Length)
                        ' FileMode.Create overwrites an existing file with the same name, so each
                        ' lookup refreshes the logo on disk from the database.
                        Dim fstream As New FileStream("C:\dratezo_basedati\logo\" & .nome_immagine, FileMode.Create, FileAccess.Write)
                        ' WriteTo copies the entire buffer of the memory stream to the file,
                        ' whatever its current position.
                        mstream.WriteTo(fstream)
                        fstream.Close()
                        mstream.Close()
                    End If
                    ' Boolean columns are converted directly with no guard; a NULL in any of them
                    ' would throw and make the lookup return Nothing.
                    .commerciante = rd("commerciante")
                    .confezionatore = rd("confezionatore")
                    .frantoiano = rd("frantoiano")
                    ' A NULL or non-numeric decimali falls back to 2 decimal places. By contrast,
                    ' decimali_qta, pesopedana, nmfe, utilecedi and prezzomolitura fall back to 0.
                    If Not IsNumeric(rd("decimali")) Then
                        .decimali = 2
                    Else
                        .decimali = rd("decimali")
                    End If
                    If Not IsNumeric(rd("decimali_qta")) Then
                        .decimali_qta = 0
                    Else
                        .decimali_qta = rd("decimali_qta")
                    End If
                    .usa_prezzo_ivato = rd("prezzo_ivato")
                    If Not IsNumeric(rd("pesopedana")) Then
                        .peso_pedane = 0
                    Else
                        .peso_pedane = rd("pesopedana")
                    End If
                    .pathsian = rd("pathsian").ToString
                    .usersian = rd("ussian").ToString
                    .passwordsian = rd("passian").ToString
                    .formato_codice = rd("formcod").ToString
                    .carta_intestasta = rd("cartaint")
                    .bndo = rd("bndo").ToString
                    .regime_fiscale = rd("rgfisc").ToString
                    If IsNumeric(rd("nmfe")) Then
                        .numerazione_fattura_elettronica = rd("nmfe")
                    Else
                        .numerazione_fattura_elettronica = 0
                    End If
                    .partita_iva_fattura_elettronica = rd("pivafe").ToString
                    .codice_fiscale_fattura_elettronica = rd("pcffe").ToString
                    .pec_fattura_eletronica = rd("ppecfe").ToString
                    .user_fattura_elettronica = rd("puserfe").ToString
                    .password_fattura_elettronica = rd("ppassfe").ToString
                    .lettera_documenti = rd("ltdoc").ToString
                    .den_fattura_elettronica = rd("dnfe").ToString
                    .ind_fattura_elettronica = rd("indfe").ToString
                    .cap_fattura_elettronica = rd("capfe").ToString
                    .cit_fattura_elettronica = rd("citfe").ToString
                    .prov_fattura_elettronica = rd("provfe").ToString
                    .tipo_ritenuta = rd("tprt").ToString
                    .causale_pagamento_ritenuta = rd("cspgrt").ToString

                    .path_ordini = rd("pathordini").ToString
                    .usa_solo_logo = rd("solologo")
                    .provider_ordine = rd("provd").ToString
                    .disattiva_controllo_giacenze = rd("dsctgc")
                    If IsNumeric(rd("utilecedi")) Then
                        .utile_cedi = rd("utilecedi")
                    Else
                        .utile_cedi = 0
                    End If
                    .mio_codice_univoco = rd("miocod").ToString
                    .contatore_sian = rd("usacontsian")
                    .numero_contatore_sian = rd("ncontsian").ToString
                    .descrizione_cmr = rd("dscmr1").ToString
                    .luogo_di_partenza = rd("lgpz").ToString
                    .visualizza_barcode_lotti = rd("visbarcode")
                    .CCIAA = rd("cciaa").ToString
                    .attiva_orario = rd("attvorar")
                    .path_esporta_sian = rd("pathesian").ToString
                    .lettera_numero_fattura_elettronica = rd("lfe").ToString
                    .annata_lavorazione = rd("annatalav").ToString
                    .patharticoli = rd("pathartcond").ToString
                    If IsNumeric(rd("prezzomolitura")) Then
                        .costomolitura = rd("prezzomolitura")
                    Else
                        .costomolitura = 0
                    End If
                    .lavora_lotti_recipiente = rd("lavoralottirec")
                    .legalerappresentante = rd("legrap").ToString

                End With
                ' record_trovato stays Nothing when HasRows is False, which is how callers learn
                ' the id does not exist.
                record_trovato = new_record
                new_record = Nothing
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record Azienda")
            record_trovato = Nothing
            ' Closes the connection that was opened before the Try, so a read error does not leave
            ' it open.
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try
        Return record_trovato
    End Function

    ''' <summary>
    ''' Returns partita_iva of row 1, or Nothing when the row is missing. A failing query shows a
    ''' message box and also returns Nothing. A present row with a NULL number yields "" through
    ''' ToString.
    ''' </summary>
    Public Function dettagli_partita_iva() As String
        Dim result As String = Nothing
        Try
            query = "SELECT partita_iva FROM azienda  WHERE id_azienda=1"
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rd As OleDbDataReader
            rd = cmd.ExecuteReader()
            If rd.HasRows Then
                rd.Read()
                Dim tabella_azienda_temp As New tabella_azienda
                With tabella_azienda_temp
                    .partita_iva = rd("partita_iva").ToString
                End With
                result = tabella_azienda_temp.partita_iva
                tabella_azienda_temp = Nothing
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Hands out the next number from the counter in row 12 of indici. It reads numeroindice, adds
    ''' one, writes the new value back and returns it. The read and the write share one transaction,
    ''' so they commit together. Example: a stored 41 becomes 42, and 42 is returned. Any failure
    ''' rolls back and returns -1 after a message.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim result As Integer
        Dim tran As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            result = -1
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            tran = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=12"
            cmd.Connection = conn
            cmd.CommandText = query
            ' The SELECT is enlisted in tran as well, since OleDb rejects any command on this
            ' connection that lacks the pending transaction.
            cmd.Transaction = tran
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            Dim nuovo_codice As Integer = 0
            ' If row 12 is absent, Read returns False and the field access below throws, which
            ' ends in the catch with a result of -1.
            rd.Read()
            nuovo_codice = rd("numeroindice")
            nuovo_codice += 1
            ' The reader must be closed before cmd2 runs, because OleDb does not let another
            ' command execute on a connection that still has an open reader.
            rd.Close()
            rd = Nothing
            Dim cmd2 As New OleDbCommand
            ' nuovo_codice is an Integer, so concatenating it into the SQL produces only digits,
            ' for example "UPDATE indici SET numeroindice=42 WHERE idindice=12".
            query = "UPDATE indici SET numeroindice=" & nuovo_codice & " WHERE idindice=12"
            cmd2.Connection = conn
            cmd2.CommandText = query
            cmd2.Transaction = tran
            cmd2.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            tran.Commit()
            tran.Dispose()
            tran = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            ' result receives the new number only after commit, so any step that throws before
            ' this point leaves -1 as the answer.
            result = nuovo_codice
        Catch ex As Exception
            If tran IsNot Nothing Then
                tran.Rollback()
                tran.Dispose()
            End If
            tran = Nothing
            If conn IsNot Nothing Then conn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            result = -1
        End Try
        Return result
    End Function

End Class
