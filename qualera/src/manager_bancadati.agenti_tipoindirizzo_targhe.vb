' Reads and writes rows of the agenti, tipo_indirizzo and targhe tables, plus one annotation
' lookup, through the class's shared OleDb connection objcn and, when it is set, the open
' transaction objTr. Each function first checks that objcn is open, builds parameterized SQL,
' binds values with aggiungi_parametro and enlists the command in objTr. It then either maps
' reader rows to model objects or tests that exactly one row was affected. Inserts also reject an
' id of -1 and need verifica_indice to approve the id before they run. Failures are shown in a
' message box and turned into False or Nothing, never rethrown; agents are deactivated on delete,
' while address types and plates are removed.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Deployment.Application
Imports System.Collections.Generic


Partial Public Class manager_bancadati
    Inherits Database


#Region "FUNZIONI PER INTERROGARE IL DATABASE" 'funzioni che si utilizzano quando si vuole leggere dati dal database MAGGIORMENTE UTILIZZATE


    '--FINE FUNZIONI
#End Region


#Region "FUNZIONI PER INSERIRE, MODIFICARE, VISIONARE DATI"
    'funzioni che si utilizzano quando si vuole inserire o modificare o estrarre un dato dal database

    '--------------------------------------------------------
    ' TABELLE ANNOTAZIONI ANAGRAFICA
    '-------------------------------------------------------  

    Public Function dettagli_record_tabella_annotazione_anagrafica(ByVal obj As model_annotazioni_anagrafica) As model_annotazioni_anagrafica 'annotazione anagrafica
        ' Looks up one annotation by id_annotazione in annotazioni_documenti and returns a new
        ' model holding its id and description. The result starts as Nothing, so a missing row, a
        ' closed connection or an exception all return Nothing. Only the first matching row is
        ' read.
        dettagli_record_tabella_annotazione_anagrafica = Nothing
        Try
            ' When the connection is not open, the message is shown and the function falls through
            ' to return its initial value: Nothing here and in the other read functions, False in
            ' the write functions.
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "SELECT id_annotazione,descrizione_annotazione FROM annotazioni_documenti " _
               & " WHERE id_annotazione=@id_annotazione"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@id_annotazione", System.Data.OleDb.OleDbType.Integer, obj.id_annotazione)
                objcmd.Connection = objcn
                ' Enlisting in objTr when one is set lets this read see rows written earlier in
                ' the same pending transaction; with no transaction the command runs on the bare
                ' connection.
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim dtr As OleDb.OleDbDataReader = objcmd.ExecuteReader
                ' Dropping the command reference does not affect the reader, which stays bound to
                ' the connection until it is closed below.
                objcmd = Nothing
                Dim out_obj As model_annotazioni_anagrafica = Nothing
                If dtr.HasRows Then
                    dtr.Read()
                    out_obj = New model_annotazioni_anagrafica
                    With out_obj
                        .id_annotazione = dtr("id_annotazione")
                        ' ToString turns a DBNull description into an empty string, so a null
                        ' column yields "" rather than an error; the id is assigned without that
                        ' guard.
                        .descrizione_annotazione = dtr("descrizione_annotazione").ToString
                    End With
                End If
                ' Closing the reader before returning keeps the shared connection from being left
                ' with an open reader when the next command runs.
                dtr.Close()
                dtr = Nothing
                dettagli_record_tabella_annotazione_anagrafica = out_obj
                out_obj = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The error is reported to the user here and swallowed, so callers only see Nothing
            ' and cannot tell a failure from a missing row.
            MsgBox(ex.Message + " - dettagli_record_tabella_annotazione_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_annotazione_anagrafica = Nothing
        End Try
        Return dettagli_record_tabella_annotazione_anagrafica
    End Function

#Region "AGENTI TABELLE"
    ''' <summary>
    ''' Inserts one agent row with the id supplied by the caller and returns True only when exactly
    ''' one row is written. The id must already be assigned: -1, or any id refused by
    ''' verifica_indice, stops the insert before SQL runs, each with its own message.
    ''' </summary>
    Public Function inserimento_record_tabella_agenti(ByVal obj As model_agenti) As Boolean
        inserimento_record_tabella_agenti = False
        Try
            ' -1 is the value this check treats as a failed id counter; Exit Function returns the
            ' False set above, so no connection test or SQL happens.
            If obj.id_gente = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' verifica_indice receives the table name, the key column, the candidate id, and
                ' the connection and transaction, so the check runs inside the same transaction as
                ' the insert. A False result aborts with an index error and no insert.
                If verifica_indice("agenti", "id_agente", "", obj.id_gente, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim selectSQL As String = "INSERT INTO agenti (id_agente,denominazione_agente,codiceagente,predagente) " _
               & "VALUES (@id_agente,@denominazione_agente,@codiceagente,@predagente)"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                ' OleDb binds parameters by position, not by name, so these calls must keep the
                ' order of the placeholders in the VALUES list.
                Call aggiungi_parametro(objcmd, "@id_agente", System.Data.OleDb.OleDbType.Integer, obj.id_gente)
                ' Concatenating with "" turns a Nothing string into an empty string, so the text
                ' columns receive "" instead of NULL.
                Call aggiungi_parametro(objcmd, "@denominazione_agente", System.Data.OleDb.OleDbType.VarChar, obj.denominazione_agente & "")
                Call aggiungi_parametro(objcmd, "@codiceagente", System.Data.OleDb.OleDbType.VarChar, obj.codice_agente & "")
                Call aggiungi_parametro(objcmd, "@predagente", System.Data.OleDb.OleDbType.Boolean, obj.predefinito)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                ' ExecuteNonQuery returns the number of rows affected; anything other than 1
                ' leaves the result False.
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then inserimento_record_tabella_agenti = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_agenti = False
            MsgBox(ex.Message + " - inserimento_record_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti

    ''' <summary>
    ''' Rewrites the name, code and default flag of the agent with the given id. It returns True
    ''' only when exactly one row is updated, so an unknown id gives False without any message. Only
    ''' this row's predagente changes; the flags on other agents are left as they are.
    ''' </summary>
    Public Function aggiornamento_record_tabella_agenti(ByVal obj As model_agenti) As Boolean
        aggiornamento_record_tabella_agenti = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "UPDATE agenti " _
              & "SET denominazione_agente=@denominazione_agente,codiceagente=@codiceagente,predagente=@predagente " _
               & "WHERE id_agente=@id_agente"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                ' The SET parameters come first and the id comes last because OleDb matches them
                ' by position; reordering these calls would bind values to the wrong columns.
                Call aggiungi_parametro(objcmd, "@denominazione_agente", System.Data.OleDb.OleDbType.VarChar, obj.denominazione_agente & "")
                Call aggiungi_parametro(objcmd, "@codiceagente", System.Data.OleDb.OleDbType.VarChar, obj.codice_agente & "")
                Call aggiungi_parametro(objcmd, "@predagente", System.Data.OleDb.OleDbType.Boolean, obj.predefinito)
                Call aggiungi_parametro(objcmd, "@id_agente", System.Data.OleDb.OleDbType.Integer, obj.id_gente)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then aggiornamento_record_tabella_agenti = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_agenti = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti

    ''' <summary>
    ''' Deactivates an agent rather than deleting it: the row stays, disattivaag becomes true and
    ''' predagente false. The agent then drops out of elenco_record_tabella_agenti and the default
    ''' lookup, but dettagli_record_tabella_agenti, which does not filter on disattivaag, can still
    ''' load it by id.
    ''' </summary>
    Public Function elimina_record_tabella_agenti(ByVal obj As model_agenti) As Boolean
        elimina_record_tabella_agenti = False
        Try
            Dim comS As String
            If objcn.State = ConnectionState.Open Then
                ' Clearing predagente together with the deactivation keeps a disabled agent from
                ' remaining the default. Calling this on an agent that is already deactivated
                ' still matches one row, so it returns True again.
                comS = "UPDATE  agenti SET disattivaag=true,predagente=false WHERE id_agente=@id_agente"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(comS, objcn)
                Call aggiungi_parametro(objcmd, "@id_agente", System.Data.OleDb.OleDbType.Integer, obj.id_gente)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' A non-existent id matches no row, so esito is 0 and the function returns False.
                If esito = 1 Then elimina_record_tabella_agenti = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_agenti = False
            MsgBox(ex.Message + " - elimina_record_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti


    ''' <summary>
    ''' Returns every active agent (disattivaag false) in the order the provider yields, since no
    ''' ORDER BY is given. An empty table yields an empty list, while a closed connection or an
    ''' exception yields Nothing, so callers must check for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record_tabella_agenti() As List(Of model_agenti)
        elenco_record_tabella_agenti = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim comS As String = "SELECT id_agente,denominazione_agente,codiceagente,predagente FROM agenti WHERE disattivaag=false"
                Dim objcmd As New OleDbCommand
                objcmd.CommandText = comS
                ' The transaction is set before the connection here; both only need to be in place
                ' by the time ExecuteReader runs.
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                Dim dtr As OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing
                Dim out_list As New List(Of model_agenti)
                If dtr.HasRows Then
                    Do While dtr.Read
                        Dim out_obj = New model_agenti
                        With out_obj
                            ' The model property is id_gente while the column is id_agente; every
                            ' read and every bound parameter in this region uses that pairing.
                            .id_gente = dtr("id_agente")
                            .denominazione_agente = dtr("denominazione_agente").ToString
                            .codice_agente = dtr("codiceagente").ToString
                            ' predagente is assigned straight from the reader, so the column must
                            ' hold a boolean value for the assignment to succeed.
                            .predefinito = dtr("predagente")
                        End With
                        out_list.Add(out_obj)
                        out_obj = Nothing
                    Loop
                End If
                dtr.Close()
                dtr = Nothing
                elenco_record_tabella_agenti = out_list
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_agenti = Nothing
        End Try
        Return elenco_record_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti

    ''' <summary>
    ''' Loads one agent by id whatever its disattivaag value, so deactivated agents are still
    ''' returned; the result is Nothing when the id is not found.
    ''' </summary>
    Public Function dettagli_record_tabella_agenti(ByVal obj As model_agenti) As model_agenti
        dettagli_record_tabella_agenti = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "SELECT id_agente,denominazione_agente,codiceagente,predagente FROM agenti " _
               & " WHERE id_agente=@id_agente"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@id_agente", System.Data.OleDb.OleDbType.Integer, obj.id_gente)
                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim dtr As OleDb.OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing
                Dim out_obj As model_agenti = Nothing
                If dtr.HasRows Then
                    dtr.Read()
                    out_obj = New model_agenti
                    With out_obj
                        .id_gente = dtr("id_agente")
                        .denominazione_agente = dtr("denominazione_agente").ToString
                        .codice_agente = dtr("codiceagente").ToString
                        .predefinito = dtr("predagente")
                    End With
                End If
                dtr.Close()
                dtr = Nothing
                dettagli_record_tabella_agenti = out_obj
                out_obj = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_agenti = Nothing
        End Try
        Return dettagli_record_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti

    ''' <summary>
    ''' Returns the first active agent whose predagente is true; the obj argument is never read.
    ''' With no ORDER BY, if several active rows carry the flag the provider decides which one comes
    ''' first; if none do, the result is Nothing.
    ''' </summary>
    Public Function dettagli_record_predefinito_tabella_agenti(ByVal obj As model_agenti) As model_agenti
        dettagli_record_predefinito_tabella_agenti = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "SELECT id_agente,denominazione_agente,codiceagente,predagente FROM agenti " _
               & " WHERE disattivaag=false AND predagente=@predagente"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                ' The flag is bound as a Boolean parameter with value True rather than written
                ' into the SQL text.
                Call aggiungi_parametro(objcmd, "@predagente", System.Data.OleDb.OleDbType.Boolean, True)
                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim dtr As OleDb.OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing
                Dim out_obj As model_agenti = Nothing
                If dtr.HasRows Then
                    dtr.Read()
                    out_obj = New model_agenti
                    With out_obj
                        .id_gente = dtr("id_agente")
                        .denominazione_agente = dtr("denominazione_agente").ToString
                        .codice_agente = dtr("codiceagente").ToString
                        .predefinito = dtr("predagente")
                    End With
                End If
                dtr.Close()
                dtr = Nothing
                dettagli_record_predefinito_tabella_agenti = out_obj
                out_obj = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_predefinito_tabella_agenti", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_predefinito_tabella_agenti = Nothing
        End Try
        Return dettagli_record_predefinito_tabella_agenti
    End Function 'fine operazioni su agenti tabella agenti
#End Region

#Region "TIPO INDIRIZZO"
    ''' <summary>
    ''' Follows the same flow as the agent insert for tipo_indirizzo: reject id -1, check the id
    ''' with verifica_indice, then insert the id and description. It returns True only when one row
    ''' is written.
    ''' </summary>
    Public Function inserimento_record_tabella_tipoindirizzo(ByVal obj As model_tipoindirizzo) As Boolean
        inserimento_record_tabella_tipoindirizzo = False
        Try
            If obj.id_tipoindirizzo = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                If verifica_indice("tipo_indirizzo", "id_tipoindirizzo", "", obj.id_tipoindirizzo, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim selectSQL As String = "INSERT INTO tipo_indirizzo (id_tipoindirizzo,descrizione_tipoindirizzo) " _
               & "VALUES (@id_tipoindirizzo,@descrizione_tipoindirizzo)"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@id_tipoindirizzo", System.Data.OleDb.OleDbType.Integer, obj.id_tipoindirizzo)
                ' obj.descrizione maps to the column descrizione_tipoindirizzo; a Nothing
                ' description is stored as "".
                Call aggiungi_parametro(objcmd, "@descrizione_tipoindirizzo", System.Data.OleDb.OleDbType.VarChar, obj.descrizione & "")
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then inserimento_record_tabella_tipoindirizzo = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_tipoindirizzo = False
            MsgBox(ex.Message + " - inserimento_record_tabella_tipoindirizzo", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_tipoindirizzo
    End Function 'fine operazioni su tipoindirizzo tabella tipoindirizzo

    ''' <summary>
    ''' Changes only the description of the address type with the given id; an id with no row
    ''' updates nothing and returns False.
    ''' </summary>
    Public Function aggiornamento_record_tabella_tipoindirizzo(ByVal obj As model_tipoindirizzo) As Boolean
        aggiornamento_record_tabella_tipoindirizzo = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "UPDATE tipo_indirizzo " _
              & "SET descrizione_tipoindirizzo=@descrizione_tipoindirizzo " _
               & "WHERE id_tipoindirizzo=@id_tipoindirizzo"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@descrizione_tipoindirizzo", System.Data.OleDb.OleDbType.VarChar, obj.descrizione & "")
                ' The id parameter is added after the description so that it matches its position
                ' in the WHERE clause.
                Call aggiungi_parametro(objcmd, "@id_tipoindirizzo", System.Data.OleDb.OleDbType.Integer, obj.id_tipoindirizzo)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then aggiornamento_record_tabella_tipoindirizzo = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_tipoindirizzo = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_tipoindirizzo", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_tipoindirizzo
    End Function 'fine operazioni su tipoindirizzo tabella tipoindirizzo

    ''' <summary>
    ''' Unlike agents, address types are removed with DELETE, so the row cannot be read back
    ''' afterwards. If the command throws, the message is shown and False is returned.
    ''' </summary>
    Public Function elimina_record_tabella_tipoindirizzo(ByVal obj As model_tipoindirizzo) As Boolean
        elimina_record_tabella_tipoindirizzo = False
        Try
            Dim comS As String
            If objcn.State = ConnectionState.Open Then
                comS = "DELETE FROM tipo_indirizzo  WHERE id_tipoindirizzo=@id_tipoindirizzo"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(comS, objcn)
                Call aggiungi_parametro(objcmd, "@id_tipoindirizzo", System.Data.OleDb.OleDbType.Integer, obj.id_tipoindirizzo)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then elimina_record_tabella_tipoindirizzo = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_tipoindirizzo = False
            MsgBox(ex.Message + " - elimina_record_tabella_tipoindirizzo", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_tipoindirizzo
    End Function 'fine operazioni su tipoindirizzo tabella tipoindirizzo


    ''' <summary>
    ''' Returns all address types with no filter and no ORDER BY. The result is an empty list when
    ''' there are no rows, and Nothing when the connection is closed or an error occurs.
    ''' </summary>
    Public Function elenco_record_tabella_tipoindirizzo() As List(Of model_tipoindirizzo)
        elenco_record_tabella_tipoindirizzo = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim comS As String = "SELECT id_tipoindirizzo,descrizione_tipoindirizzo FROM tipo_indirizzo "
                Dim objcmd As New OleDbCommand
                objcmd.CommandText = comS
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                Dim dtr As OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing
                Dim out_list As New List(Of model_tipoindirizzo)
                If dtr.HasRows Then
                    ' Each row becomes a new model instance, appended in the order the reader
                    ' returns rows.
                    Do While dtr.Read
                        Dim out_obj = New model_tipoindirizzo
                        With out_obj
                            .id_tipoindirizzo = dtr("id_tipoindirizzo")
                            .descrizione = dtr("descrizione_tipoindirizzo").ToString
                        End With
                        out_list.Add(out_obj)
                        out_obj = Nothing
                    Loop
                End If
                dtr.Close()
                dtr = Nothing
                elenco_record_tabella_tipoindirizzo = out_list
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_tipoindirizzo", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_tipoindirizzo = Nothing
        End Try
        Return elenco_record_tabella_tipoindirizzo
    End Function 'fine operazioni su tipoindirizzo tabella tipoindirizzo

    ''' <summary>
    ''' Reads a single address type by id and maps only the first row; Nothing signals no match, a
    ''' closed connection or an exception.
    ''' </summary>
    Public Function dettagli_record_tabella_tipoindirizzo(ByVal obj As model_tipoindirizzo) As model_tipoindirizzo
        dettagli_record_tabella_tipoindirizzo = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "SELECT id_tipoindirizzo,descrizione_tipoindirizzo FROM tipo_indirizzo " _
               & " WHERE id_tipoindirizzo=@id_tipoindirizzo"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@id_tipoindirizzo", System.Data.OleDb.OleDbType.Integer, obj.id_tipoindirizzo)
                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim dtr As OleDb.OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing
                Dim out_obj As model_tipoindirizzo = Nothing
                If dtr.HasRows Then
                    dtr.Read()
                    out_obj = New model_tipoindirizzo
                    With out_obj
                        .id_tipoindirizzo = dtr("id_tipoindirizzo")
                        .descrizione = dtr("descrizione_tipoindirizzo").ToString
                    End With
                End If
                dtr.Close()
                dtr = Nothing
                dettagli_record_tabella_tipoindirizzo = out_obj
                out_obj = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_tipoindirizzo", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_tipoindirizzo = Nothing
        End Try
        Return dettagli_record_tabella_tipoindirizzo
    End Function 'fine operazioni su tipoindirizzo tabella tipoindirizzo
#End Region

#Region "TARGHE"
    ''' <summary>
    ''' Inserts a plate linked to a subject through fksog. The same -1 and verifica_indice guards as
    ''' in the other inserts run before the INSERT, and True means exactly one row was written.
    ''' </summary>
    Public Function inserimento_record_tabella_targhe(ByVal obj As model_targhe) As Boolean
        inserimento_record_tabella_targhe = False
        Try
            If obj.id_targa = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The key column passed here is idtarga, the table's own column name, while the
                ' model exposes the value as id_targa.
                If verifica_indice("targhe", "idtarga", "", obj.id_targa, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim selectSQL As String = "INSERT INTO targhe (idtarga,fksog,targa1) " _
               & "VALUES (@idtarga,@fksog,@targa1)"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@idtarga", System.Data.OleDb.OleDbType.Integer, obj.id_targa)
                ' fksoggetto is bound as an Integer and stored in fksog; nothing in this function
                ' checks that the referenced subject exists.
                Call aggiungi_parametro(objcmd, "@fksog", System.Data.OleDb.OleDbType.Integer, obj.fksoggetto)
                Call aggiungi_parametro(objcmd, "@targa1", System.Data.OleDb.OleDbType.VarChar, obj.targa & "")
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then inserimento_record_tabella_targhe = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_targhe = False
            MsgBox(ex.Message + " - inserimento_record_tabella_targhe", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_targhe
    End Function 'fine operazioni su targhe tabella targhe

    ''' <summary>
    ''' Only targa1 is changed; the subject link fksog, set at insert time, is never touched by this
    ''' update. The result is True only when exactly one row matches idtarga.
    ''' </summary>
    Public Function aggiornamento_record_tabella_targhe(ByVal obj As model_targhe) As Boolean
        aggiornamento_record_tabella_targhe = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim selectSQL As String = "UPDATE targhe " _
              & "SET targa1=@targa1 " _
               & "WHERE idtarga=@idtarga"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(selectSQL, objcn)
                Call aggiungi_parametro(objcmd, "@targa1", System.Data.OleDb.OleDbType.VarChar, obj.targa & "")
                Call aggiungi_parametro(objcmd, "@idtarga", System.Data.OleDb.OleDbType.Integer, obj.id_targa)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then aggiornamento_record_tabella_targhe = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_targhe = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_targhe", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_targhe
    End Function 'fine operazioni su targhe tabella targhe

    ''' <summary>
    ''' Deletes the plate row outright by idtarga and returns True only when exactly one row is
    ''' removed. Deleting an id that has already been removed returns False.
    ''' </summary>
    Public Function elimina_record_tabella_targhe(ByVal obj As model_targhe) As Boolean
        elimina_record_tabella_targhe = False
        Try
            Dim comS As String
            If objcn.State = ConnectionState.Open Then
                comS = "DELETE FROM targhe  WHERE idtarga=@idtarga"
                Dim objcmd As New System.Data.OleDb.OleDbCommand(comS, objcn)
                Call aggiungi_parametro(objcmd, "@idtarga", System.Data.OleDb.OleDbType.Integer, obj.id_targa)
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                Dim esito = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If esito = 1 Then elimina_record_tabella_targhe = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_targhe = False
            MsgBox(ex.Message + " - elimina_record_tabella_targhe", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_targhe
    End Function 'fine operazioni su targhe tabella targhe


#End Region

#End Region


End Class
