' Provides the data access for the packaging table imballi and its child table sottoimballo over
' the shared OleDb connection objcn and the optional transaction objTr of the partial
' manager_bancadati class. Each method first checks that the connection is open, builds SQL whose
' placeholders are filled through aggiungi_parametro, enlists the command in objTr when one is
' active, and runs it. Write methods report True only when exactly one row changed, and read
' methods map rows onto model_imballi or model_sottoimballi, turning null columns into 0 or empty
' strings. Any exception is caught and shown in a message box tagged with the method name, then
' returned as False or Nothing, so callers must test the return value instead of expecting an
' exception. Sub-packaging rows point at their parent packaging through fk_idimballo and are read
' joined to imballi so each carries the parent description.
Imports qualera.function_dll
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "imballi"


    ''' <summary>
    ''' Overwrites every editable column of one imballi row, chosen by obj.id_imballo, with the
    ''' values in obj; the key itself is never changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_imballi(ByVal obj As model_imballi) As Boolean

        Dim _return As Boolean = False

        Try

            ' Without an open connection nothing runs: the user gets
            ' msg_Errore_connesione_database and the method returns False.
            If objcn.State = ConnectionState.Open Then

                Dim sql As String
                ' The OleDb provider binds parameters by position, not by name, so the
                ' aggiungi_parametro calls below must keep exactly the order in which the
                ' placeholders appear in this text.
                sql = "UPDATE imballi SET descrizione_imballo=@descrizione_imballo,peso_netto=@peso_netto,peso_lordo=@peso_lordo,tara=@tara,dscat=@dscat,fk_ivaimb=@fk_ivaimb,fkumimb=@fkumimb,scorta_imb=@scorta_imb,fkforn=@fkforn,cdlt1=@cdlt1,bliv=@bliv WHERE id_imballo=@id_imballo"

                Dim cmd As New OleDbCommand(sql, objcn)

                ' Appending "" turns a Nothing string into an empty string, so the column receives
                ' "" rather than a missing value; numeric and boolean fields are passed as strings
                ' through CStr and typed by the OleDbType argument.
                aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, obj.descrizione_imballo & "")
                aggiungi_parametro(cmd, "@peso_netto", OleDbType.Double, CStr(obj.peso_netto))
                aggiungi_parametro(cmd, "@peso_lordo", OleDbType.Double, CStr(obj.peso_lordo))
                aggiungi_parametro(cmd, "@tara", OleDbType.Double, CStr(obj.tara))
                ' The model's descrizione_sotto_imballo is stored in the dscat column, and the
                ' read methods map it back from there.
                aggiungi_parametro(cmd, "@dscat", OleDbType.LongVarChar, obj.descrizione_sotto_imballo & "")
                aggiungi_parametro(cmd, "@fk_ivaimb", OleDbType.Integer, CStr(obj.fk_iva))
                aggiungi_parametro(cmd, "@fkumimb", OleDbType.Integer, CStr(obj.fk_um))
                aggiungi_parametro(cmd, "@scorta_imb", OleDbType.Double, CStr(obj.scorta_minima))
                aggiungi_parametro(cmd, "@fkforn", OleDbType.Integer, CStr(obj.fk_fornitore))
                aggiungi_parametro(cmd, "@cdlt1", OleDbType.VarChar, obj.codice_lotto & "")
                aggiungi_parametro(cmd, "@bliv", OleDbType.Boolean, CStr(obj.blocca_aliquota))

                ' The key is added last because its placeholder is the last one in the statement,
                ' after the SET list.
                aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, CStr(obj.id_imballo))


                ' ADO.NET refuses to run a command on a connection with a pending transaction
                ' unless the command is enlisted in it, so objTr must be attached whenever it is
                ' set.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim counter As Integer = cmd.ExecuteNonQuery()

                cmd = Nothing

                ' Success means exactly one affected row; an id that matches no row gives 0 and a
                ' False result with no message shown.
                If counter = 1 Then
                    _return = True
                End If

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            ' Errors are reported to the user here and not rethrown, so a caller sees only False
            ' and cannot tell a failure from a missing row.
            _return = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return _return


    End Function

    ''' <summary>
    ''' Deletes the single imballi row whose id_imballo equals obj.id_imballo; the other fields of
    ''' obj are ignored.
    ''' </summary>
    Public Function elimina_record_tabella_imballi(ByVal obj As model_imballi) As Boolean

        Dim _return As Boolean = False

        Try


            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "DELETE FROM imballi  WHERE id_imballo=@id_imballo"
                Dim cmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, CStr(obj.id_imballo))
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim counter As Integer = cmd.ExecuteNonQuery()

                cmd = Nothing

                ' Returns True only when one row was removed; deleting an id that no longer exists
                ' returns False silently.
                If counter = 1 Then
                    _return = True
                End If
            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            _return = False
            MsgBox(ex.Message & " - elimina_record_tabella_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return _return

    End Function


    ''' <summary>
    ''' Returns imballi rows ordered by description, optionally filtered by a substring of the
    ''' description. An empty list means no matches, while Nothing means a closed connection or an
    ''' error.
    ''' </summary>
    Public Function elenco_record_tabella_imballi(ByVal obj As model_imballi) As List(Of model_imballi)

        Dim _return As List(Of model_imballi) = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim listaoggetti As List(Of model_imballi)
                Dim rec_obj As model_imballi

                ' The three LEFT JOINs keep packaging rows even when the unit, VAT rate or
                ' supplier they point to is absent; in that case dsum, cdiva, dsiva and dnanag
                ' come back null.
                Dim sql As String = "SELECT id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,dscat,fk_ivaimb,fkumimb,unita_misura.descrizione_um AS dsum,scorta_imb,aliquote_iva.codice_iva AS cdiva,aliquote_iva.descrizione_iva AS dsiva,fkforn,anagrafica.denominazione AS dnanag,cdlt1,bliv FROM ((imballi  LEFT JOIN unita_misura ON unita_misura.id_um=imballi.fkumimb) LEFT JOIN aliquote_iva ON aliquote_iva.id_iva=imballi.fk_ivaimb) LEFT JOIN anagrafica ON anagrafica.id_anagrafica=imballi.fkforn"

                Dim cmd As New OleDbCommand()

                ' A Nothing obj or an empty descrizione_imballo leaves the query unfiltered and
                ' returns all packaging rows.
                If Not IsNothing(obj) Then

                    If obj.descrizione_imballo <> "" Then

                        sql = sql & " WHERE descrizione_imballo LIKE @descrizione_imballo"
                        ' The search text is wrapped in % wildcards, so searching "cart" matches
                        ' any description containing "cart" anywhere, such as "Cartone grande".
                        aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, "%" & obj.descrizione_imballo & "%")

                    End If

                End If

                ' ORDER BY is appended after the optional WHERE clause because SQL requires it to
                ' come last.
                sql = sql & " ORDER BY descrizione_imballo"
                cmd.CommandText = sql
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                ' The command was created empty, so the connection is set here before execution,
                ' after the text and parameters are in place.
                cmd.Connection = objcn
                Dim dataread As OleDbDataReader = cmd.ExecuteReader()
                cmd = Nothing

                ' The list is created before rows are checked, so a query with no matches still
                ' returns an empty list rather than Nothing.
                listaoggetti = New List(Of model_imballi)

                If dataread.HasRows = True Then
                    While dataread.Read
                        rec_obj = New model_imballi
                        With rec_obj

                            .id_imballo = CInt(dataread("id_imballo"))
                            .descrizione_imballo = dataread("descrizione_imballo").ToString

                            ' A null column is not numeric, so IsNumeric sends it to the Else
                            ' branch and the field becomes 0; the same pattern repeats for each
                            ' numeric or foreign key column below.
                            If IsNumeric(dataread("peso_netto")) = True Then
                                .peso_netto = CDbl(dataread("peso_netto"))
                            Else
                                .peso_netto = 0
                            End If

                            If IsNumeric(dataread("peso_lordo")) = True Then
                                .peso_lordo = CDbl(dataread("peso_lordo"))
                            Else
                                .peso_lordo = 0
                            End If

                            If IsNumeric(dataread("tara")) = True Then
                                .tara = CDbl(dataread("tara"))
                            Else
                                .tara = 0
                            End If

                            .descrizione_sotto_imballo = dataread("dscat").ToString

                            If IsNumeric(dataread("fk_ivaimb")) = True Then
                                .fk_iva = CInt(dataread("fk_ivaimb"))
                            Else
                                .fk_iva = 0
                            End If

                            If IsNumeric(dataread("scorta_imb")) = True Then
                                .scorta_minima = CDbl(dataread("scorta_imb"))
                            Else
                                .scorta_minima = 0
                            End If

                            If IsNumeric(dataread("fkumimb")) = True Then
                                .fk_um = CInt(dataread("fkumimb"))
                            Else
                                .fk_um = 0
                            End If

                            ' ToString on a null column gives an empty string, so description
                            ' fields left empty by the LEFT JOINs become "".
                            .um = dataread("dsum").ToString
                            .descrizione_iva = dataread("dsiva").ToString
                            .codice_iva = dataread("cdiva").ToString

                            If IsNumeric(dataread("fkforn")) = True Then
                                .fk_fornitore = CInt(dataread("fkforn"))
                            Else
                                .fk_fornitore = 0
                            End If

                            .descrizione_fornitore = dataread("dnanag").ToString
                            .codice_lotto = dataread("cdlt1").ToString
                            ' The flag column is converted with CBool and no null check; a null
                            ' value raises an exception that the Catch turns into a message and a
                            ' Nothing result.
                            .blocca_aliquota = CBool(dataread("bliv"))

                            listaoggetti.Add(rec_obj)

                        End With

                        rec_obj = Nothing

                    End While

                End If

                dataread.Close()
                dataread = Nothing

                ' The list is published only after the reader has been closed, so the caller never
                ' receives rows from a half-read result.
                _return = listaoggetti

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_imballi", MsgBoxStyle.Critical, "DrateZo")
            _return = Nothing
        End Try

        Return _return

    End Function

    ''' <summary>
    ''' Loads one imballi row by obj.id_imballo with the same joins and mapping as the list method,
    ''' but returns a display-ready VAT code. Nothing is returned both when the id is not found and
    ''' when an error occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_imballi(ByVal obj As model_imballi) As model_imballi

        Dim _return As model_imballi = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "SELECT id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,dscat,fk_ivaimb,fkumimb,unita_misura.descrizione_um AS dsum,scorta_imb,aliquote_iva.codice_iva AS cdiva,aliquote_iva.descrizione_iva AS dsiva,fkforn,anagrafica.denominazione AS dnanag,cdlt1,bliv FROM ((imballi  LEFT JOIN unita_misura ON unita_misura.id_um=imballi.fkumimb) LEFT JOIN aliquote_iva ON aliquote_iva.id_iva=imballi.fk_ivaimb) LEFT JOIN anagrafica ON anagrafica.id_anagrafica=imballi.fkforn WHERE id_imballo=@id_imballo"
                Dim cmd As New OleDbCommand()
                ' Here the parameter is added before CommandText is set; binding is still
                ' positional and the statement has only one placeholder.
                aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, CStr(obj.id_imballo))

                cmd.CommandText = sql
                cmd.Connection = objcn

                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim dataread As OleDbDataReader = cmd.ExecuteReader()
                cmd = Nothing

                ' Only the first row is read; when the id matches nothing, _return stays Nothing.
                If dataread.HasRows = True Then

                    dataread.Read()

                    Dim rec_obj As New model_imballi

                    With rec_obj

                        .id_imballo = CInt(dataread("id_imballo"))
                        .descrizione_imballo = dataread("descrizione_imballo").ToString

                        If IsNumeric(dataread("peso_netto")) = True Then
                            .peso_netto = CDbl(dataread("peso_netto"))
                        Else
                            .peso_netto = 0
                        End If

                        If IsNumeric(dataread("peso_lordo")) = True Then
                            .peso_lordo = CDbl(dataread("peso_lordo"))
                        Else
                            .peso_lordo = 0
                        End If

                        If IsNumeric(dataread("tara")) = True Then
                            .tara = CDbl(dataread("tara"))
                        Else
                            .tara = 0
                        End If

                        .descrizione_sotto_imballo = dataread("dscat").ToString

                        If IsNumeric(dataread("fk_ivaimb")) = True Then
                            .fk_iva = CInt(dataread("fk_ivaimb"))
                        Else
                            .fk_iva = 0
                        End If

                        If IsNumeric(dataread("scorta_imb")) = True Then
                            .scorta_minima = CDbl(dataread("scorta_imb"))
                        Else
                            .scorta_minima = 0
                        End If

                        If IsNumeric(dataread("fkumimb")) = True Then
                            .fk_um = CInt(dataread("fkumimb"))
                        Else
                            .fk_um = 0
                        End If

                        .um = dataread("dsum").ToString
                        .descrizione_iva = dataread("dsiva").ToString
                        .codice_iva = dataread("cdiva").ToString

                        ' The detail form joins code and description, e.g. codice_iva "A1" and
                        ' descrizione_iva "Esente" give "A1 - Esente"; with no description the
                        ' bare code is kept. The list method leaves codice_iva unjoined.
                        If .descrizione_iva <> "" Then
                            .codice_iva = .codice_iva & " - " & .descrizione_iva
                        End If

                        If IsNumeric(dataread("fkforn")) = True Then
                            .fk_fornitore = CInt(dataread("fkforn"))
                        Else
                            .fk_fornitore = 0
                        End If

                        .descrizione_fornitore = dataread("dnanag").ToString
                        .codice_lotto = dataread("cdlt1").ToString
                        .blocca_aliquota = CBool(dataread("bliv"))

                    End With

                    ' The object is handed out before the reader is closed; the Close below still
                    ' runs because no exception can occur in between.
                    _return = rec_obj
                    rec_obj = Nothing


                End If

                dataread.Close()
                dataread = Nothing

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_imballi", MsgBoxStyle.Critical, "DrateZo")
            _return = Nothing
        End Try

        Return _return

    End Function

#End Region

#Region "sotto_imballi"

    ''' <summary>
    ''' Inserts one sottoimballo row using the id already set in obj; the method does not generate
    ''' the key itself.
    ''' </summary>
    Public Function inserimento_record_tabella_sotto_imballi(ByVal obj As model_sottoimballi) As Boolean

        Dim _return As Boolean = False

        Try

            ' An id of -1 is treated as a counter failure: the user is shown msg_Errore_contatore
            ' and the method returns False before touching the database.
            If obj.id_sottoimballo = -1 Then
                msg_Errore_contatore()
                Return _return
            End If

            If objcn.State = ConnectionState.Open Then

                ' Insertion goes ahead only when verifica_indice returns True for this id on the
                ' same connection and transaction; otherwise msg_Errore_indice is shown and False
                ' is returned.
                If verifica_indice("sottoimballo", "id_sottoimballo", "", obj.id_sottoimballo, 0, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Return _return
                End If

                ' The VALUES placeholders follow the column list one for one, and the parameter
                ' calls below must keep this order because binding is positional.
                Dim sql As String = "INSERT INTO sottoimballo (id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim) VALUES (@id_sottoimballo,@fk_idimballo,@descrizione_sottoim,@qtanetta_sottoim,@qtalorda_sottoim)"

                Dim cmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(cmd, "@id_sottoimballo", OleDbType.Integer, CStr(obj.id_sottoimballo))
                aggiungi_parametro(cmd, "@fk_idimballo", OleDbType.Integer, CStr(obj.fk_imballo))
                aggiungi_parametro(cmd, "@descrizione_sottoim", OleDbType.VarChar, obj.descrizione_sotto_imballo & "")
                ' The model's peso_netto and peso_lordo are stored in the qtanetta_sottoim and
                ' qtalorda_sottoim columns, and the read methods map them back the same way.
                aggiungi_parametro(cmd, "@qtanetta_sottoim", OleDbType.Double, CStr(obj.peso_netto))
                aggiungi_parametro(cmd, "@qtalorda_sottoim", OleDbType.Double, CStr(obj.peso_lordo))

                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim counter As Integer = cmd.ExecuteNonQuery()

                cmd = Nothing

                ' True only when exactly one row was inserted.
                If counter = 1 Then
                    _return = True
                End If

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            _return = False
            MsgBox(ex.Message & " - inserimento_record_tabella_sotto_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return _return

    End Function

    ''' <summary>
    ''' Rewrites parent link, description and both quantities of the sottoimballo row matching
    ''' obj.id_sottoimballo, so a sub-packaging can be moved under another packaging.
    ''' </summary>
    Public Function aggiornamento_record_tabella_sotto_imballi(ByVal obj As model_sottoimballi) As Boolean

        Dim _return As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String
                sql = "UPDATE sottoimballo SET fk_idimballo=@fk_idimballo,descrizione_sottoim=@descrizione_sottoim,qtanetta_sottoim=@qtanetta_sottoim,qtalorda_sottoim=@qtalorda_sottoim WHERE id_sottoimballo=@id_sottoimballo"

                Dim cmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(cmd, "@fk_idimballo", OleDbType.Integer, CStr(obj.fk_imballo))
                aggiungi_parametro(cmd, "@descrizione_sottoim", OleDbType.VarChar, obj.descrizione_sotto_imballo & "")
                aggiungi_parametro(cmd, "@qtanetta_sottoim", OleDbType.Double, CStr(obj.peso_netto))
                aggiungi_parametro(cmd, "@qtalorda_sottoim", OleDbType.Double, CStr(obj.peso_lordo))

                ' The key goes last to match the position of its placeholder in the WHERE clause.
                aggiungi_parametro(cmd, "@id_sottoimballo", OleDbType.Integer, CStr(obj.id_sottoimballo))


                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim counter As Integer = cmd.ExecuteNonQuery()

                cmd = Nothing

                If counter = 1 Then
                    _return = True
                End If

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            _return = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_sotto_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return _return


    End Function

    ''' <summary>
    ''' Deletes one sottoimballo row by obj.id_sottoimballo and returns True only if exactly one row
    ''' was removed.
    ''' </summary>
    Public Function elimina_record_tabella_sotto_imballi(ByVal obj As model_sottoimballi) As Boolean

        Dim _return As Boolean = False

        Try


            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "DELETE FROM sottoimballo  WHERE id_sottoimballo=@id_sottoimballo"
                Dim cmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(cmd, "@id_sottoimballo", OleDbType.Integer, CStr(obj.id_sottoimballo))
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim counter As Integer = cmd.ExecuteNonQuery()

                cmd = Nothing

                If counter = 1 Then
                    _return = True
                End If
            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            _return = False
            MsgBox(ex.Message & " - elimina_record_tabella_sotto_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return _return

    End Function

    ''' <summary>
    ''' Returns sub-packaging rows ordered by their own description, either all of them or only
    ''' those of one parent packaging; an empty list means no matches and Nothing means failure.
    ''' </summary>
    Public Function elenco_record_tabella_sotto_imballi(ByVal obj As model_sottoimballi) As List(Of model_sottoimballi)

        Dim _return As List(Of model_sottoimballi) = Nothing
        ' The reader is declared outside the Try so the Catch block can see it and close it if
        ' reading fails midway.
        Dim dataread As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim listaoggetti As List(Of model_sottoimballi)
                Dim rec_obj As model_sottoimballi

                ' The INNER JOIN drops any sub-packaging whose fk_idimballo has no matching
                ' imballi row, and supplies the parent description as dsimb.
                Dim sql As String = "SELECT id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim,imballi.descrizione_imballo AS dsimb FROM sottoimballo INNER JOIN imballi ON imballi.id_imballo=sottoimballo.fk_idimballo"

                Dim cmd As New OleDbCommand()

                If Not IsNothing(obj) Then

                    ' A Nothing obj or an fk_imballo of 0 returns every sub-packaging; any other
                    ' value, e.g. 7, narrows the result to rows with fk_idimballo = 7.
                    If obj.fk_imballo <> 0 Then

                        sql = sql & " WHERE fk_idimballo=" & obj.fk_imballo

                    End If

                End If

                sql = sql & " ORDER BY descrizione_sottoim"
                cmd.CommandText = sql
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn
                dataread = cmd.ExecuteReader()
                cmd = Nothing

                listaoggetti = New List(Of model_sottoimballi)

                If dataread.HasRows = True Then
                    While dataread.Read
                        rec_obj = New model_sottoimballi
                        With rec_obj

                            .id_sottoimballo = CInt(dataread("id_sottoimballo"))
                            .fk_imballo = CInt(dataread("fk_idimballo"))

                            .descrizione_sotto_imballo = dataread("descrizione_sottoim").ToString
                            .descrizione_imballo = dataread("dsimb").ToString

                            ' The quantities are converted with CDbl directly, with no IsNumeric
                            ' guard as in the imballi methods; a null quantity throws, and the
                            ' Catch reports it and returns Nothing.
                            .peso_netto = CDbl(dataread("qtanetta_sottoim"))
                            .peso_lordo = CDbl(dataread("qtalorda_sottoim"))

                            listaoggetti.Add(rec_obj)

                        End With

                        rec_obj = Nothing

                    End While

                End If

                dataread.Close()
                dataread = Nothing

                _return = listaoggetti

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            ' Closing the reader here releases the connection for later commands; the exception
            ' may occur before the reader exists, hence the Nothing test.
            If Not IsNothing(dataread) Then dataread.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_sotto_imballi", MsgBoxStyle.Critical, "DrateZo")
            _return = Nothing
        End Try

        Return _return

    End Function

    ''' <summary>
    ''' Loads a single sub-packaging by obj.id_sottoimballo together with its parent's description,
    ''' returning Nothing when it is not found or on error.
    ''' </summary>
    Public Function dettagli_record_tabella_sotto_imballi(ByVal obj As model_sottoimballi) As model_sottoimballi

        Dim _return As model_sottoimballi = Nothing
        Dim dataread As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "SELECT id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim,imballi.descrizione_imballo AS dsimb FROM sottoimballo INNER JOIN imballi ON imballi.id_imballo=sottoimballo.fk_idimballo WHERE id_sottoimballo=@id_sottoimballo"
                Dim cmd As New OleDbCommand()
                aggiungi_parametro(cmd, "@id_sottoimballo", OleDbType.Integer, CStr(obj.id_sottoimballo))

                cmd.CommandText = sql
                cmd.Connection = objcn

                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                dataread = cmd.ExecuteReader()
                cmd = Nothing

                ' Only the first matching row is mapped; when there is none, the method returns
                ' Nothing while still closing the reader below.
                If dataread.HasRows = True Then

                    dataread.Read()

                    Dim rec_obj As New model_sottoimballi


                    With rec_obj

                        .id_sottoimballo = CInt(dataread("id_sottoimballo"))
                        .fk_imballo = CInt(dataread("fk_idimballo"))

                        .descrizione_sotto_imballo = dataread("descrizione_sottoim").ToString
                        .descrizione_imballo = dataread("dsimb").ToString

                        ' Both quantities come from their columns without a null guard, so a null
                        ' value ends in the Catch with a Nothing result.
                        .peso_netto = CDbl(dataread("qtanetta_sottoim"))
                        .peso_netto = CDbl(dataread("qtanetta_sottoim"))
                        .peso_lordo = CDbl(dataread("qtalorda_sottoim"))

                    End With

                    _return = rec_obj
                    rec_obj = Nothing


                End If

                dataread.Close()
                dataread = Nothing

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            ' Same cleanup as in the list method: an open reader is closed before the error is
            ' reported, so the shared connection can be reused afterwards.
            If Not IsNothing(dataread) Then dataread.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_sotto_imballi", MsgBoxStyle.Critical, "DrateZo")
            _return = Nothing
        End Try

        Return _return

    End Function

#End Region



End Class
