' Reads contact rows, and reads, inserts, updates and deletes additional-address rows through
' OleDb, mapping result columns onto model_contatti and model_altriindirizzi objects. Each method
' uses the shared connection objcn and proceeds only when its State is Open; otherwise it calls
' msg_Errore_connesione_database and returns its failure value. When objTr is set, every command
' is enlisted in that transaction, so callers can group several of these calls and commit or roll
' back outside them. Write methods report True only when exactly one row is affected. Exceptions
' are caught, shown in a MsgBox tagged with the method name, and turned into False or Nothing
' instead of being rethrown.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "Table_CONTATTI"
    '-> Dettagli 
    Public Function dettagli_record_tabella_contatti(ByVal obj As model_contatti) As model_contatti
        ' Stays Nothing when the connection is closed, when no contact matches the id, or when any
        ' read or conversion fails, so callers must test the result for Nothing.
        Dim objModel As model_contatti = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query
                Dim query As String = "SELECT id_contatto,fk_anagrafica,contatti.referente AS ref,contatti.telefono AS tel,contatti.cellulare AS cel,contatti.fax AS fx,contatti.email AS eml,contatti.annotazione AS ant,seleziona,anagrafica.denominazione AS dssg FROM contatti " & _
                    " INNER JOIN anagrafica ON anagrafica.id_anagrafica=contatti.fk_anagrafica" & _
                   " WHERE id_contatto=" & obj.id_contatto
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                'imposto i parametri
                aggiungi_parametro(cmd, "@id_contatto", OleDbType.Integer, obj.id_contatto)
                cmd.Connection = objcn
                ' ADO.NET requires a command on a connection with a pending transaction to carry
                ' that transaction, so objTr is attached whenever it is set.
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                dr = cmd.ExecuteReader
                ' Dropping the command reference does not close the reader, which keeps reading
                ' from the connection until Close is called.
                cmd = Nothing
                'recupero i risultati
                If dr.HasRows Then
                    ' Only the first matching row is mapped; any further rows are ignored.
                    dr.Read()
                    'istanzio l'oggetto
                    Dim objTable As New model_contatti()
                    With objTable
                        .id_contatto = CInt(dr("id_contatto"))
                        ' Going through ToString turns a database null into an empty string, which
                        ' CInt cannot convert, so a contact without fk_anagrafica ends in the
                        ' Catch and the method returns Nothing.
                        .fk_anagrafica = CInt(dr("fk_anagrafica").ToString)
                        ' The names read here are the aliases set in the SELECT (tel, fx, eml,
                        ' cel, ref, ant, dssg), so renaming one side requires renaming the other;
                        ' dssg carries the linked anagrafica denominazione.
                        .telefono = dr("tel").ToString
                        .fax = dr("fx").ToString
                        .email = dr("eml").ToString
                        .cellulare = dr("cel").ToString
                        .referente = dr("ref").ToString
                        .annotazioni = dr("ant").ToString
                        ' CBool on a null seleziona throws, and the Catch turns that into a
                        ' Nothing result.
                        .seleziona = CBool(dr("seleziona"))
                        .denominazionesoggetto = dr("dssg").ToString
                    End With
                    objModel = objTable
                    objTable = Nothing
                End If
                ' The reader is closed before returning so the shared connection is free for the
                ' next command.
                dr.Close()
                dr = Nothing
            Else
                ' With the connection not open nothing is queried and objModel is returned as
                ' Nothing.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' A conversion can fail while the reader is still open; closing it here keeps the
            ' shared connection usable for later calls.
            If Not IsNothing(dr) Then dr.Close()
            ' Errors surface only as a message box; the caller sees just the Nothing result.
            MsgBox(ex.Message & " - dettagli_record_tabella_contatti", MsgBoxStyle.Critical, "DrateZo")
            objModel = Nothing
        End Try
        Return objModel
    End Function
#End Region

#Region "Table_ALTRIINDIRIZZI"

    '-> Inserimento record 
    Public Function inserimento_record_tabella_altriindirizzi(ByVal obj As model_altriindirizzi) As Boolean
        ' False is the result on every failure path: closed connection, either guard check, an
        ' exception, or an affected-row count other than one.
        Dim esito As Boolean = False
        Try
            'controllo gestione contatore
            If obj.id_indirizzo_aggiuntivo = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            'imposto la variabile di connessione            
            If (objcn.State = ConnectionState.Open) Then
                'controllo se la chiave esiste già
                If verifica_indice("indirizzi_aggiuntivi", "id_indirizzoaggiuntivo", "", obj.id_indirizzo_aggiuntivo, 0, objcn, objTr) = False Then
                    ' When verifica_indice answers False for this id in indirizzi_aggiuntivi, the
                    ' insert is abandoned before any SQL runs and the function returns False.
                    msg_Errore_indice()
                    Exit Function
                End If
                'imposto la query di inserimento
                Dim query As String = "INSERT INTO indirizzi_aggiuntivi (id_indirizzoaggiuntivo,fk_anagrafica,denominazione,indirizzo,cap,citta,prov,referente," & _
                    "telefono,cellulare,fax,email,annotazione,ds_nazione,fk_tipoindirizzo,predind) VALUES (@id_indirizzoaggiuntivo,@fk_anagrafica,@denominazione,@indirizzo,@cap,@citta,@prov,@referente," & _
                    "@telefono,@cellulare,@fax,@email,@annotazione,@ds_nazione,@fk_tipoindirizzo,@predind)"
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                'imposto i parametri  
                aggiungi_parametro(cmd, "@id_indirizzoaggiuntivo", OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
                ' OleDb binds parameters by position, not by name, so these calls must follow the
                ' exact column order of the VALUES list; inserting or moving one shifts every
                ' later value into the wrong column.
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                ' Concatenating with "" turns a Nothing string into an empty one, so each text
                ' column receives "" rather than a missing value.
                aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(cmd, "@referente", OleDbType.VarChar, obj.referente & "")
                aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
                aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
                aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
                aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, obj.annotazione & "")
                aggiungi_parametro(cmd, "@ds_nazione", OleDbType.VarChar, obj.descrizione_nazione & "")
                aggiungi_parametro(cmd, "@fk_tipoindirizzo", OleDbType.Integer, obj.fk_idtipoindirizzo)
                ' predind is written as given; this method does not change the flag on other
                ' addresses of the same anagrafica.
                aggiungi_parametro(cmd, "@predind", OleDbType.Boolean, obj.predefinisci_indirizzo)
                ' Enlisting in objTr lets this insert be committed or rolled back together with
                ' the caller's other operations.
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                Dim eseguito As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                'controllo l'esito
                If eseguito = 1 Then
                    ' A successful insert adds exactly one row; any other count leaves esito
                    ' False.
                    esito = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            esito = False
            ' The exception is not rethrown, so callers learn of the failure only from the False
            ' result.
            MsgBox(ex.Message & " - inserimento_record_tabella_altriindirizzi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function

    '-> Aggiornamento record 
    Public Function aggiornamento_record_tabella_altriindirizzi(ByVal obj As model_altriindirizzi) As Boolean
        ' True only if exactly one row carries the given id_indirizzo_aggiuntivo; an id that
        ' matches no row updates nothing and gives False.
        Dim esito As Boolean = False
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query di inserimento
                Dim query As String = "UPDATE indirizzi_aggiuntivi SET fk_anagrafica=@fk_anagrafica,denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap," & _
                    "citta=@citta,prov=@prov,referente=@referente,telefono=@telefono,cellulare=@cellulare,fax=@fax,email=@email,annotazione=@annotazione,ds_nazione=@ds_nazione,fk_tipoindirizzo=@fk_tipoindirizzo,predind=@predind" & _
                    " WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                'imposto i parametri                
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                ' Parameters follow the SET list in order, because OleDb matches them to the
                ' placeholders by position.
                aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(cmd, "@referente", OleDbType.VarChar, obj.referente & "")
                aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
                aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
                aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
                aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, obj.annotazione & "")
                aggiungi_parametro(cmd, "@ds_nazione", OleDbType.VarChar, obj.descrizione_nazione & "")
                aggiungi_parametro(cmd, "@fk_tipoindirizzo", OleDbType.Integer, obj.fk_idtipoindirizzo)
                aggiungi_parametro(cmd, "@predind", OleDbType.Boolean, obj.predefinisci_indirizzo)
                ' Added last because the WHERE placeholder comes after every SET placeholder;
                ' binding it earlier would shift all values by one slot.
                aggiungi_parametro(cmd, "@id_indirizzoaggiuntivo", OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                Dim eseguito As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                'controllo l'esito
                If eseguito = 1 Then
                    esito = True
                End If
            Else
                ' With the connection closed, no update is attempted and False is returned.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            esito = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_altriindirizzi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function

    '-> Eliminazione record 
    Public Function elimina_record_tabella_altriindirizzi(ByVal obj As model_altriindirizzi) As Boolean
        ' Deletes by id alone; the other fields of obj are ignored, and an id that matches no row
        ' returns False.
        Dim esito As Boolean = False
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query di inserimento
                Dim query As String = "DELETE FROM indirizzi_aggiuntivi " & _
                    " WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                'imposto i parametri 
                aggiungi_parametro(cmd, "@id_indirizzoaggiuntivo", OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                Dim eseguito As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                'controllo l'esito
                If eseguito = 1 Then
                    ' One affected row confirms the deletion; zero means no row had that id.
                    esito = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            esito = False
            MsgBox(ex.Message & " - elimina_record_tabella_altriindirizzi", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function

    '-> Elenco
    Public Function elenco_record_tabella_altriindirizzi(ByVal obj As model_altriindirizzi) As List(Of model_altriindirizzi)
        ' Result is a filled or empty list on success, and Nothing when the connection is closed
        ' or a read fails.
        Dim objLista As List(Of model_altriindirizzi) = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query
                Dim query As String = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,indirizzi_aggiuntivi.denominazione AS dnind,indirizzi_aggiuntivi.indirizzo AS indagg,indirizzi_aggiuntivi.cap AS capagg" & _
                                    ",indirizzi_aggiuntivi.citta AS cittaagg,indirizzi_aggiuntivi.prov AS provagg,indirizzi_aggiuntivi.referente AS refagg,indirizzi_aggiuntivi.telefono AS telagg,indirizzi_aggiuntivi.cellulare AS cellagg" & _
                                    ",indirizzi_aggiuntivi.fax AS faxagg,indirizzi_aggiuntivi.email AS emlagg,indirizzi_aggiuntivi.annotazione AS anagg,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,predind,anagrafica.denominazione AS dssg " & _
                                    " FROM (indirizzi_aggiuntivi " & _
                                    " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo) INNER JOIN anagrafica ON anagrafica.id_anagrafica=indirizzi_aggiuntivi.fk_anagrafica"
                ' With obj Nothing or fk_anagrafica 0 no filter is added and the addresses of
                ' every anagrafica are returned; otherwise the id is appended, e.g. fk_anagrafica
                ' 12 adds " WHERE fk_anagrafica=12".
                If Not IsNothing(obj) Then
                    If obj.fk_anagrafica <> 0 Then
                        query &= " WHERE fk_anagrafica=" & obj.fk_anagrafica
                    End If
                End If
                'preparo il comando
                Dim cmd As New OleDbCommand
                ' Both joins are INNER, so an address whose fk_tipoindirizzo or fk_anagrafica has
                ' no matching row is left out of the list; the first join is parenthesized so the
                ' second joins onto its result.
                cmd.CommandText = query
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                cmd.Connection = objcn
                'ottengo il risultato
                dr = cmd.ExecuteReader
                cmd = Nothing
                ' The list is created only after the reader opens, so a query with no rows yields
                ' an empty list, not Nothing.
                objLista = New List(Of model_altriindirizzi)
                'recupero i risultati
                If dr.HasRows Then
                    ' No ORDER BY is given, so the list follows whatever order the database
                    ' returns the rows in.
                    While dr.Read
                        'istanzio l'oggetto
                        Dim objTable As New model_altriindirizzi()
                        With objTable
                            ' soggetto takes the anagrafica denominazione (dssg) while
                            ' denominazione takes the address's own name (dnind); both tables have
                            ' a denominazione column, which is why the SELECT aliases them.
                            .soggetto = dr("dssg").ToString
                            .id_indirizzo_aggiuntivo = CInt(dr("id_indirizzoaggiuntivo"))
                            .fk_anagrafica = CInt(dr("fk_anagrafica").ToString)
                            .denominazione = dr("dnind").ToString
                            .indirizzo = dr("indagg").ToString
                            .cap = dr("capagg").ToString
                            .citta = dr("cittaagg").ToString
                            .prov = dr("provagg").ToString
                            .telefono = dr("telagg").ToString
                            .fax = dr("faxagg").ToString
                            .email = dr("emlagg").ToString
                            .cellulare = dr("cellagg").ToString
                            .referente = dr("refagg").ToString
                            .annotazione = dr("anagg").ToString
                            ' fk_tipoindirizzo cannot be null in these rows, because the INNER
                            ' JOIN on tipo_indirizzo only keeps rows with a match.
                            .fk_idtipoindirizzo = CInt(dr("fk_tipoindirizzo"))
                            .descrizione_tipoindirizzo = dr("ds_tipo_ind").ToString
                            ' A null predind makes CBool throw, and the Catch then discards the
                            ' whole list and returns Nothing.
                            .predefinisci_indirizzo = CBool(dr("predind"))
                        End With
                        objLista.Add(objTable)
                        objTable = Nothing
                    End While
                End If
                dr.Close()
                dr = Nothing
                ' Returning here skips the final Return; the closed-connection branch falls
                ' through to it with objLista still Nothing.
                Return objLista
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Closing a reader left open by a failed conversion keeps the shared connection
            ' usable.
            If Not IsNothing(dr) Then dr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_altriindirizzi", MsgBoxStyle.Critical, "DrateZo")
            objLista = Nothing
        End Try
        Return objLista
    End Function

    '-> Dettagli 
    Public Function dettagli_record_tabella_altriindirizzi(ByVal obj As model_altriindirizzi) As model_altriindirizzi
        ' Nothing when no row has the id, when the connection is closed, or on error.
        Dim objModel As model_altriindirizzi = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query
                Dim query As String = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,indirizzi_aggiuntivi.denominazione AS dnind,indirizzi_aggiuntivi.indirizzo AS indagg,indirizzi_aggiuntivi.cap AS capagg" & _
                                    ",indirizzi_aggiuntivi.citta AS cittaagg,indirizzi_aggiuntivi.prov AS provagg,indirizzi_aggiuntivi.referente AS refagg,indirizzi_aggiuntivi.telefono AS telagg,indirizzi_aggiuntivi.cellulare AS cellagg" & _
                                    ",indirizzi_aggiuntivi.fax AS faxagg,indirizzi_aggiuntivi.email AS emlagg,indirizzi_aggiuntivi.annotazione AS anagg,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,predind,anagrafica.denominazione AS dssg" & _
                                    " FROM (indirizzi_aggiuntivi " & _
                                    " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo) INNER JOIN anagrafica ON anagrafica.id_anagrafica=indirizzi_aggiuntivi.fk_anagrafica" & _
                                    " WHERE id_indirizzoaggiuntivo=@id_indirizzoaggiuntivo"
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                ' The id is the only placeholder; because of the INNER JOINs, an address with no
                ' matching type or anagrafica is reported as not found.
                aggiungi_parametro(cmd, "@id_indirizzoaggiuntivo", OleDbType.Integer, obj.id_indirizzo_aggiuntivo)
                cmd.Connection = objcn
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                dr = cmd.ExecuteReader
                cmd = Nothing
                'recupero i risultati
                If dr.HasRows Then
                    ' Only the first row is mapped; any further rows are ignored.
                    dr.Read()
                    'istanzio l'oggetto
                    Dim objTable As New model_altriindirizzi()
                    With objTable
                        .soggetto = dr("dssg").ToString
                        .id_indirizzo_aggiuntivo = CInt(dr("id_indirizzoaggiuntivo"))
                        ' A null fk_anagrafica becomes "" via ToString, CInt rejects it, and the
                        ' method returns Nothing.
                        .fk_anagrafica = CInt(dr("fk_anagrafica").ToString)
                        .denominazione = dr("dnind").ToString
                        .indirizzo = dr("indagg").ToString
                        .cap = dr("capagg").ToString
                        .citta = dr("cittaagg").ToString
                        .prov = dr("provagg").ToString
                        .telefono = dr("telagg").ToString
                        .fax = dr("faxagg").ToString
                        .email = dr("emlagg").ToString
                        .cellulare = dr("cellagg").ToString
                        .referente = dr("refagg").ToString
                        .annotazione = dr("anagg").ToString
                        .fk_idtipoindirizzo = CInt(dr("fk_tipoindirizzo"))
                        .descrizione_tipoindirizzo = dr("ds_tipo_ind").ToString
                        .predefinisci_indirizzo = CBool(dr("predind"))
                    End With
                    objModel = objTable
                    objTable = Nothing
                End If
                ' Closing the reader frees the shared connection for the caller's next command.
                dr.Close()
                dr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If Not IsNothing(dr) Then dr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_altriindirizzi", MsgBoxStyle.Critical, "DrateZo")
            objModel = Nothing
        End Try
        Return objModel
    End Function

    '-> Dettagli
    Public Function dettagli_record_tabella_altriindirizzi_predefinito(ByVal obj As model_altriindirizzi) As model_altriindirizzi
        ' Unlike dettagli_record_tabella_altriindirizzi, this returns an empty
        ' model_altriindirizzi when the anagrafica has no default address, and Nothing only when
        ' the connection is closed or an error occurs.
        Dim objModel As model_altriindirizzi = Nothing
        Try
            'imposto la variabile di connessione
            If (objcn.State = ConnectionState.Open) Then
                'imposto la query
                Dim query As String = "SELECT id_indirizzoaggiuntivo,fk_anagrafica,indirizzi_aggiuntivi.denominazione AS dnind,indirizzi_aggiuntivi.indirizzo AS indagg,indirizzi_aggiuntivi.cap AS capagg" & _
                                    ",indirizzi_aggiuntivi.citta AS cittaagg,indirizzi_aggiuntivi.prov AS provagg,indirizzi_aggiuntivi.referente AS refagg,indirizzi_aggiuntivi.telefono AS telagg,indirizzi_aggiuntivi.cellulare AS cellagg" & _
                                    ",indirizzi_aggiuntivi.fax AS faxagg,indirizzi_aggiuntivi.email AS emlagg,indirizzi_aggiuntivi.annotazione AS anagg,fk_tipoindirizzo,tipo_indirizzo.descrizione_tipoindirizzo AS ds_tipo_ind,predind,anagrafica.denominazione AS dssg" & _
                                    " FROM (indirizzi_aggiuntivi " & _
                                    " INNER JOIN tipo_indirizzo ON indirizzi_aggiuntivi.fk_tipoindirizzo=tipo_indirizzo.id_tipoindirizzo) INNER JOIN anagrafica ON anagrafica.id_anagrafica=indirizzi_aggiuntivi.fk_anagrafica" & _
                                    " WHERE fk_anagrafica=@fk_anagrafica AND predind=@ppred"
                'preparo il comando
                Dim cmd As New OleDbCommand(query, objcn)
                ' Bound in the order of the WHERE clause, fk_anagrafica first and then the predind
                ' flag, since OleDb matches placeholders by position.
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                ' Fixing @ppred to True limits the search to addresses flagged as default.
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
                cmd.Connection = objcn
                If Not IsNothing(objTr) Then
                    cmd.Transaction = objTr
                End If
                'eseguo il comando
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                ' Dropping the command leaves the reader open; it is closed explicitly below.
                cmd = Nothing
                'recupero i risultati
                If dr.HasRows Then
                    ' If several addresses of the anagrafica are flagged, only the first returned
                    ' is used, and with no ORDER BY which one comes first is not fixed.
                    dr.Read()
                    'istanzio l'oggetto
                    Dim objTable As New model_altriindirizzi()
                    With objTable
                        .soggetto = dr("dssg").ToString
                        .id_indirizzo_aggiuntivo = CInt(dr("id_indirizzoaggiuntivo"))
                        .fk_anagrafica = CInt(dr("fk_anagrafica").ToString)
                        .denominazione = dr("dnind").ToString
                        .indirizzo = dr("indagg").ToString
                        .cap = dr("capagg").ToString
                        .citta = dr("cittaagg").ToString
                        .prov = dr("provagg").ToString
                        .telefono = dr("telagg").ToString
                        .fax = dr("faxagg").ToString
                        .email = dr("emlagg").ToString
                        .cellulare = dr("cellagg").ToString
                        .referente = dr("refagg").ToString
                        .annotazione = dr("anagg").ToString
                        .fk_idtipoindirizzo = CInt(dr("fk_tipoindirizzo"))
                        .descrizione_tipoindirizzo = dr("ds_tipo_ind").ToString
                        .predefinisci_indirizzo = CBool(dr("predind"))
                    End With
                    objModel = objTable
                    objTable = Nothing
                Else
                    'imposto un oggetto vuoto
                    Dim objTable As New model_altriindirizzi()
                    ' The caller receives a new, unfilled model instead of Nothing, so "no default
                    ' address" can be told apart from a failure.
                    objModel = objTable
                    objTable = Nothing
                End If
                ' The reader is closed on both branches before the model is returned.
                dr.Close()
                dr = Nothing
            Else
                ' With the connection closed, objModel stays Nothing.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The reader is declared inside the Try, so this handler has no reference through
            ' which to close it.
            MsgBox(ex.Message & " - dettagli_record_tabella_altriindirizzi_predefinito", MsgBoxStyle.Critical, "DrateZo")
            objModel = Nothing
        End Try
        Return objModel
    End Function

#End Region

End Class
