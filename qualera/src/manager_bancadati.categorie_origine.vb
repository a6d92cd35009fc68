' Reads and writes four lookup tables (categorie_sian, origine_sian, origine_specifica_sian and
' unita_misura) through the OleDb connection objcn and the optional transaction objTr, both shared
' with the rest of manager_bancadati. Each method checks that objcn is already open, builds a
' parameterised command, enlists it in objTr when one is active, runs it, and turns the outcome
' into a Boolean, a list or a single model object. Writes count as successful only when exactly
' one row is affected, and reads build a fresh model per row. Exceptions are caught inside each
' method, shown in a message box and turned into False or Nothing, so callers must test the return
' value. The connection, and any transaction, must be opened by the caller beforehand.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database


#Region "CATEGORIE"
    ''' <summary>
    ''' Rewrites description and idsian of the categorie_sian row whose id matches obj.id_categoria.
    ''' Returns True only when exactly one row changed; an id that matches nothing gives False with
    ''' no message.
    ''' </summary>
    Public Function aggiornamento_record_tabella_categorie(ByVal obj As model_categorie) As Boolean
        Dim ris As Boolean = False

        Try

            ' A closed connection is not reopened here: the method shows the connection error and
            ' returns False.
            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "UPDATE categorie_sian SET descrizione=@descrizione,idsian=@idsian WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)
                ' OleDb binds parameters by position, not by name, so these calls must follow the
                ' order of the placeholders in the SQL, with @id last to match the WHERE clause.
                ' Concatenating with "" turns a Nothing description into an empty string before it
                ' is stored.
                aggiungi_parametro(objcmd, "@descrizione", OleDbType.VarChar, obj.descrizione_categoria & "")
                aggiungi_parametro(objcmd, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_categoria))

                ' When a transaction is open on the connection, OleDb rejects any command not
                ' enlisted in it, so every command in this class is attached to objTr when it
                ' exists.
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' Zero rows (id not found) and more than one row both leave ris False, so the
                ' caller cannot tell these cases from a failed query.
                If num_record = 1 Then
                    ris = True
                End If

            Else
                function_dll.msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            ' Any failure in building or running the command ends up here, so the function returns
            ' False and the exception is not rethrown.
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_categorie", MsgBoxStyle.Critical, "DrateZo")
        End Try

        aggiornamento_record_tabella_categorie = ris
    End Function

    ''' <summary>
    ''' Deletes the categorie_sian row whose id equals obj.id_categoria; only that property of obj
    ''' is read. Returns True when exactly one row was removed.
    ''' </summary>
    Public Function elimina_record_tabella_categorie(ByVal obj As model_categorie) As Boolean
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "DELETE FROM categorie_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_categoria))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' Deleting an id that no longer exists affects 0 rows and returns False without
                ' showing a message.
                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - elimina_record_tabella_categorie", MsgBoxStyle.Critical, "DrateZo")
        End Try

        elimina_record_tabella_categorie = ris
    End Function

    ''' <summary>
    ''' Returns every categorie_sian row as a new model_categorie, in whatever order the provider
    ''' yields since there is no ORDER BY. An empty table gives an empty list, while a closed
    ''' connection or any error gives Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_categorie() As List(Of model_categorie)
        Dim lista As List(Of model_categorie) = Nothing
        Dim objdr As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,idsian FROM categorie_sian "

                Dim objcmd As New OleDbCommand
                objcmd.CommandText = sql

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                objcmd.Connection = objcn

                ' The reader stays open on objcn until closed below; another reader on the same
                ' connection would fail while it is open.
                objdr = objcmd.ExecuteReader
                objcmd = Nothing

                ' The list is created only after the query succeeds, so Nothing always means
                ' failure and an empty list means no rows.
                lista = New List(Of model_categorie)

                If objdr.HasRows Then

                    Dim obj As model_categorie

                    While objdr.Read
                        obj = New model_categorie

                        With obj
                            .id_categoria = CInt(objdr("id"))
                            .descrizione_categoria = objdr("descrizione").ToString()
                            ' CInt on a NULL idsian raises an exception, which the Catch turns
                            ' into a Nothing result for the whole list rather than skipping the
                            ' row.
                            .id_sian = CInt(objdr("idsian"))
                        End With


                        lista.Add(obj)

                        obj = Nothing
                    End While

                End If

                objdr.Close()
                objdr = Nothing


            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' On failure the reader may still be open; closing it frees objcn for later commands.
            If objdr IsNot Nothing AndAlso Not objdr.IsClosed Then objdr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_categorie", MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
        End Try

        elenco_record_tabella_categorie = lista
    End Function
    ''' <summary>
    ''' Looks up one categorie_sian row by obj.id_categoria and returns a new model_categorie filled
    ''' from it. The object passed in is only used for its id and is not modified. Returns Nothing
    ''' when no row matches or on any error.
    ''' </summary>
    Public Function dettagli_record_tabella_categorie(ByVal obj As model_categorie) As model_categorie
        Dim ris As model_categorie = Nothing
        Dim objdr As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,idsian FROM categorie_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                ' Only @id is bound, matching the single placeholder in the WHERE clause.
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_categoria))


                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                objdr = objcmd.ExecuteReader
                objcmd = Nothing

                If objdr.HasRows Then
                    ' HasRows guarantees at least one row, so this Read succeeds; only the first
                    ' matching row is used.
                    objdr.Read()
                    Dim nobj As New model_categorie

                    With nobj
                        .id_categoria = CInt(objdr("id"))
                        .descrizione_categoria = objdr("descrizione").ToString()
                        .id_sian = CInt(objdr("idsian"))
                    End With

                    ' ris stays Nothing when HasRows is false, which the caller sees as "not
                    ' found".
                    ris = nobj
                    nobj = Nothing

                End If

                objdr.Close()
                objdr = Nothing

            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            If objdr IsNot Nothing AndAlso Not objdr.IsClosed Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_categorie", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try

        dettagli_record_tabella_categorie = ris
    End Function
#End Region

#Region "ORIGINE"
    ''' <summary>
    ''' Inserts a new origine_sian row using the key already held in obj.id_origine; the key is not
    ''' generated by the database here. Returns True only when exactly one row is inserted.
    ''' </summary>
    Public Function inserimento_record_tabella_origine(ByVal obj As model_origine) As Boolean
        Dim ris As Boolean = False

        Try

            'se è = - 1 non esiste ancora una chiave primaria
            If obj.id_origine = -1 Then
                ' An id of -1 aborts before touching the database: after the message the function
                ' exits and returns its default value, False.
                function_dll.msg_Errore_contatore()
                Exit Function
            End If

            ' verifica_indice is called with the target table and key column; a False result shows
            ' the index error and returns False without inserting. It runs with the same
            ' connection and transaction, so it sees uncommitted rows from objTr.
            If objcn.State = ConnectionState.Open Then
                'controllo se la la chiave primaria è valida oppure è già usata
                If verifica_indice("origine_sian", "id", "", obj.id_origine, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                'creo istruzione sql x il database
                Dim sql As String = "INSERT INTO origine_sian (id,descrizione,idsian,origine_specifica) VALUES (@id,@descrizione,@idsian,@origine_specifica)"

                Dim objcmd As New OleDbCommand(sql, objcn)
                ' Parameter order follows the column list of the INSERT (id, descrizione, idsian,
                ' origine_specifica), which OleDb requires because it binds positionally.
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine))
                aggiungi_parametro(objcmd, "@descrizione", OleDbType.VarChar, obj.descrizione_origine & "")
                aggiungi_parametro(objcmd, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
                ' The flag is passed as the text produced by CStr, "True" or "False", tagged as
                ' OleDbType.Boolean.
                aggiungi_parametro(objcmd, "@origine_specifica", OleDbType.Boolean, CStr(obj.carica_origine_specifica))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - inserimento_record_tabella_origine", MsgBoxStyle.Critical, "DrateZo")
        End Try

        inserimento_record_tabella_origine = ris
    End Function
    ''' <summary>
    ''' Updates descrizione, idsian and origine_specifica of the origine_sian row matching
    ''' obj.id_origine; every column except the key is overwritten from obj. Returns True only when
    ''' exactly one row changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_origine(ByVal obj As model_origine) As Boolean
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "UPDATE origine_sian SET descrizione=@descrizione,idsian=@idsian,origine_specifica=@origine_specifica WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcmd, "@descrizione", OleDbType.VarChar, obj.descrizione_origine & "")
                aggiungi_parametro(objcmd, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
                aggiungi_parametro(objcmd, "@origine_specifica", OleDbType.Boolean, CStr(obj.carica_origine_specifica))

                ' @id is added after the SET parameters because its placeholder comes last in the
                ' SQL; moving it earlier would bind the values to the wrong columns.
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If

            Else
                function_dll.msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_origine", MsgBoxStyle.Critical, "DrateZo")
        End Try

        aggiornamento_record_tabella_origine = ris
    End Function
    ''' <summary>
    ''' Removes the origine_sian row with obj.id_origine. A missing id returns False silently, while
    ''' a database error shows a message and also returns False.
    ''' </summary>
    Public Function elimina_record_tabella_origine(ByVal obj As model_origine) As Boolean
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "DELETE FROM origine_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - elimina_record_tabella_origine", MsgBoxStyle.Critical, "DrateZo")
        End Try

        elimina_record_tabella_origine = ris
    End Function
    ''' <summary>
    ''' Returns every origine_sian row as a new model_origine: an empty list when the table is
    ''' empty, Nothing when the connection is closed or a read fails.
    ''' </summary>
    Public Function elenco_record_tabella_origine() As List(Of model_origine)
        Dim lista As List(Of model_origine) = Nothing
        Dim objdr As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,origine_specifica,idsian FROM origine_sian "

                Dim objcmd As New OleDbCommand
                objcmd.CommandText = sql

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                objcmd.Connection = objcn

                objdr = objcmd.ExecuteReader
                objcmd = Nothing

                lista = New List(Of model_origine)

                If objdr.HasRows Then

                    Dim obj As model_origine

                    While objdr.Read
                        obj = New model_origine

                        With obj
                            .id_origine = CInt(objdr("id"))
                            .descrizione_origine = objdr("descrizione").ToString()
                            ' CBool and CInt throw on NULL values, so a single row with a NULL
                            ' origine_specifica or idsian makes the whole call return Nothing.
                            .carica_origine_specifica = CBool(objdr("origine_specifica"))
                            .id_sian = CInt(objdr("idsian"))
                        End With


                        lista.Add(obj)

                        obj = Nothing
                    End While

                End If

                objdr.Close()
                objdr = Nothing


            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing AndAlso Not objdr.IsClosed Then objdr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_origine", MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
        End Try

        elenco_record_tabella_origine = lista
    End Function
    ''' <summary>
    ''' Fetches one origine_sian row by obj.id_origine into a new model_origine; returns Nothing
    ''' when the id is absent or an error occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_origine(ByVal obj As model_origine) As model_origine
        Dim ris As model_origine = Nothing
        Dim objdr As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,origine_specifica,idsian FROM origine_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine))


                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                objdr = objcmd.ExecuteReader
                objcmd = Nothing

                If objdr.HasRows Then
                    objdr.Read()
                    Dim nobj As New model_origine

                    With nobj
                        .id_origine = CInt(objdr("id"))
                        .descrizione_origine = objdr("descrizione").ToString()
                        ' The same field conversions as the list method, so a NULL in these
                        ' columns makes the result Nothing through the Catch.
                        .carica_origine_specifica = CBool(objdr("origine_specifica"))
                        .id_sian = CInt(objdr("idsian"))
                    End With

                    ris = nobj
                    nobj = Nothing

                End If

                objdr.Close()
                objdr = Nothing

            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            If objdr IsNot Nothing AndAlso Not objdr.IsClosed Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_origine", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try

        dettagli_record_tabella_origine = ris
    End Function
#End Region

#Region "ORIGINE SPECIFICA"
    ''' <summary>
    ''' Inserts into origine_specifica_sian with the caller-supplied key obj.id_origine_specifica.
    ''' Like the other inserts, it rejects -1 and any key refused by verifica_indice before writing,
    ''' returning False in both cases.
    ''' </summary>
    Public Function inserimento_record_tabella_origine_specifica(ByVal obj As model_originespecifica) As Boolean
        Dim ris As Boolean = False

        Try

            'se è = - 1 non esiste ancora una chiave primaria
            If obj.id_origine_specifica = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If

            ' The key check happens only once the connection is known to be open, because
            ' verifica_indice queries through objcn.
            If objcn.State = ConnectionState.Open Then
                'controllo se la la chiave primaria è valida oppure è già usata
                If verifica_indice("origine_specifica_sian", "id", "", obj.id_origine_specifica, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                'creo istruzione sql x il database
                Dim sql As String = "INSERT INTO origine_specifica_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"

                Dim objcmd As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))
                ' A Nothing description becomes "" through the concatenation, so it is stored as
                ' empty text.
                aggiungi_parametro(objcmd, "@descrizione", OleDbType.VarChar, obj.descrizione_origine_specifica & "")
                aggiungi_parametro(objcmd, "@idsian", OleDbType.Integer, CStr(obj.id_sian))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - inserimento_record_tabella_origine_specifica", MsgBoxStyle.Critical, "DrateZo")
        End Try

        inserimento_record_tabella_origine_specifica = ris
    End Function
    ''' <summary>
    ''' Overwrites descrizione and idsian of the origine_specifica_sian row matching
    ''' obj.id_origine_specifica; True only when exactly one row is affected.
    ''' </summary>
    Public Function aggiornamento_record_tabella_origine_specifica(ByVal obj As model_originespecifica) As Boolean
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "UPDATE origine_specifica_sian SET descrizione=@descrizione,idsian=@idsian WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcmd, "@descrizione", OleDbType.VarChar, obj.descrizione_origine_specifica & "")
                aggiungi_parametro(objcmd, "@idsian", OleDbType.Integer, CStr(obj.id_sian))

                ' Added last to match the position of the WHERE placeholder, as OleDb requires.
                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If

            Else
                function_dll.msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_origine_specifica", MsgBoxStyle.Critical, "DrateZo")
        End Try

        aggiornamento_record_tabella_origine_specifica = ris
    End Function
    ''' <summary>
    ''' Deletes the origine_specifica_sian row by obj.id_origine_specifica; True when exactly one
    ''' row is gone, False otherwise.
    ''' </summary>
    Public Function elimina_record_tabella_origine_specifica(ByVal obj As model_originespecifica) As Boolean
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "DELETE FROM origine_specifica_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - elimina_record_tabella_origine_specifica", MsgBoxStyle.Critical, "DrateZo")
        End Try

        elimina_record_tabella_origine_specifica = ris
    End Function
    ''' <summary>
    ''' Returns all origine_specifica_sian rows. Unlike the categorie and origine lists, a
    ''' non-numeric idsian does not abort the read but becomes 0.
    ''' </summary>
    Public Function elenco_record_tabella_origine_specifica() As List(Of model_originespecifica)
        Dim lista As List(Of model_originespecifica) = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,idsian FROM origine_specifica_sian "

                Dim objcmd As New OleDbCommand
                objcmd.CommandText = sql

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                objcmd.Connection = objcn

                ' The reader is declared inside the If block here, so the Catch below cannot reach
                ' it.
                Dim objdr As OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing

                lista = New List(Of model_originespecifica)

                If objdr.HasRows Then

                    Dim obj As model_originespecifica

                    While objdr.Read
                        obj = New model_originespecifica

                        With obj
                            .id_origine_specifica = CInt(objdr("id"))
                            .descrizione_origine_specifica = objdr("descrizione").ToString()

                            ' IsNumeric is False for DBNull and for non-numeric text, so either
                            ' case maps to 0. Example: a row with idsian NULL yields id_sian = 0,
                            ' and the loop continues with the next row.
                            If IsNumeric(objdr("idsian")) Then
                                .id_sian = CInt(objdr("idsian"))
                            Else
                                .id_sian = 0
                            End If

                        End With


                        lista.Add(obj)

                        obj = Nothing
                    End While

                End If

                objdr.Close()
                objdr = Nothing


            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' An exception here leaves lista as Nothing, the same failure signal used by the other
            ' list methods.
            MsgBox(ex.Message & " - elenco_record_tabella_origine_specifica", MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
        End Try

        elenco_record_tabella_origine_specifica = lista
    End Function
    ''' <summary>
    ''' Reads one origine_specifica_sian row by obj.id_origine_specifica into a new object, mapping
    ''' a non-numeric idsian to 0. Returns Nothing when the id is not found or on error.
    ''' </summary>
    Public Function dettagli_record_tabella_origine_specifica(ByVal obj As model_originespecifica) As model_originespecifica
        Dim ris As model_originespecifica = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                'creo istruzione sql x il database
                Dim sql As String = "SELECT id,descrizione,idsian FROM origine_specifica_sian  WHERE id=@id"

                Dim objcmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))


                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim objdr As OleDbDataReader = objcmd.ExecuteReader
                objcmd = Nothing

                If objdr.HasRows Then
                    objdr.Read()
                    Dim nobj As New model_originespecifica

                    With nobj
                        .id_origine_specifica = CInt(objdr("id"))
                        .descrizione_origine_specifica = objdr("descrizione").ToString()

                        ' Same guard as the list method: a NULL idsian gives 0 instead of raising
                        ' an exception.
                        If IsNumeric(objdr("idsian")) Then
                            .id_sian = CInt(objdr("idsian"))
                        Else
                            .id_sian = 0
                        End If

                    End With

                    ris = nobj
                    nobj = Nothing

                End If

                ' Runs whether or not a row was found, so the reader never stays open on the
                ' success path.
                objdr.Close()
                objdr = Nothing

            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_origine_specifica", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try

        dettagli_record_tabella_origine_specifica = ris
    End Function
#End Region

#Region "UM"
    ''' <summary>
    ''' Inserts a unita_misura row whose key column is id_um rather than id, with the same -1 and
    ''' verifica_indice checks as the other inserts. Returns True only when exactly one row is
    ''' added.
    ''' </summary>
    Public Function inserimento_record_tabella_um(ByVal obj As model_um) As Boolean
        Dim ris As Boolean = False

        Try

            'se è = - 1 non esiste ancora una chiave primaria
            If obj.id_um = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If

            ' Here verifica_indice receives "unita_misura" and "id_um", matching the key column of
            ' this table.
            If objcn.State = ConnectionState.Open Then
                'controllo se la la chiave primaria è valida oppure è già usata
                If verifica_indice("unita_misura", "id_um", "", obj.id_um, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                'creo istruzione sql x il database
                Dim sql As String = "INSERT INTO unita_misura (id_um,descrizione_um,pred) VALUES (@id_um,@descrizione_um,@pred)"

                Dim objcmd As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcmd, "@id_um", OleDbType.Integer, CStr(obj.id_um))
                ' Parameters follow the INSERT column order id_um, descrizione_um, pred, because
                ' OleDb binds them by position.
                aggiungi_parametro(objcmd, "@descrizione_um", OleDbType.VarChar, obj.descrizione_um & "")
                ' predefinito is sent as the CStr text of the Boolean, "True" or "False", into the
                ' pred column.
                aggiungi_parametro(objcmd, "@pred", OleDbType.Boolean, CStr(obj.predefinito))

                If Not IsNothing(objTr) Then objcmd.Transaction = objTr

                Dim num_record As Integer = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If num_record = 1 Then
                    ris = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - inserimento_record_tabella_um", MsgBoxStyle.Critical, "DrateZo")
        End Try

        ' Reached after a normal run or a caught exception. The early Exit Function paths skip
        ' this line and still return the default False.
        inserimento_record_tabella_um = ris
    End Function
#End Region


End Class
