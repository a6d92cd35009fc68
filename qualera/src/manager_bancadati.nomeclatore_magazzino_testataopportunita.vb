' Data-access routines on the shared connection objcn: one part reads warehouse movement codes
' from nomeclatore_sian together with their load and unload registers, destination article,
' cultivar and document type, and the other part writes and reads opportunity headers and their
' rows. Each method first checks that objcn is open. It then builds an OleDb command, enlists it
' in objTr when a transaction is active, and maps reader columns onto a model object. Errors are
' caught inside each method, shown in a message box, and returned as Nothing or False, so callers
' must test the result instead of expecting an exception. Headers are identified by an id together
' with a year, and a row points to its header through fktestatarg and annorg.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "nomeclatore_magazzino"
    ''' <summary>
    ''' Returns every active movement code, optionally narrowed by a description fragment. The
    ''' result is an empty list when nothing matches, and Nothing when the connection is closed or
    ''' any read or conversion fails.
    ''' </summary>
    Public Function elenco_record_tabella_nomeclatore_magazzino(ByVal obj As modelnomeclatore_magazzino) As List(Of modelnomeclatore_magazzino)
        Dim res As List(Of modelnomeclatore_magazzino) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then

                ' The nested parentheses are the form Access/Jet SQL needs to chain several joins.
                ' Every join is LEFT, so a code with no register, article or document type is
                ' still listed and only its description columns come back as DBNull. The cultivar
                ' is reached through the article, so dscul is empty whenever fkartfl is empty.
                ' Codes flagged disattivans are always excluded.
                Dim strsql As String = "SELECT id_nomeclatore" _
                        & ",descrizione_mov" _
                        & ",scarico_mov" _
                        & ",fk_registro_scarico" _
                        & ",reg1.descrizione_registro AS dsregscar" _
                        & ",carico_mov" _
                        & ",fk_registro_carico" _
                        & ",reg2.descrizione_registro AS dsregcar" _
                        & ",nomeclatore_sian.codsian AS cdsn" _
                        & ",codice_nom" _
                        & ",confz" _
                        & ",cmpdoc" _
                        & ",fkartfl" _
                        & ",articoli.descrizione AS dsartdest" _
                        & ",opzrec" _
                        & ",opzlotti" _
                        & ",opzprod" _
                        & ",annt" _
                        & ",cultivar.descrizione_cultivar AS dscul" _
                        & ",idoperazione1" _
                        & ",generaacquisto" _
                        & ",generavendita" _
                        & ",fktipodocnm" _
                        & ",tipi_documenti.descrizione_documento AS dstpdoc" _
                        & " FROM ((((nomeclatore_sian " _
                        & " LEFT JOIN registro_movimenti AS reg1 ON reg1.id_registro=nomeclatore_sian.fk_registro_scarico)" _
                        & " LEFT JOIN registro_movimenti AS reg2 ON reg2.id_registro=nomeclatore_sian.fk_registro_carico)" _
                        & " LEFT JOIN articoli ON articoli.id_prodotto=nomeclatore_sian.fkartfl)" _
                        & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" _
                        & " LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=nomeclatore_sian.fktipodocnm" _
                        & " WHERE disattivans=false"

                Dim cmd As New OleDb.OleDbCommand
                ' A Nothing obj or an empty descrizione adds no filter, so the whole active list
                ' is returned.
                If IsNothing(obj) = False Then
                    If (obj.descrizione <> "") Then
                        strsql += " AND descrizione_mov LIKE @descrizione_mov"
                        ' The wildcards are wrapped around the value here rather than in the SQL.
                        ' For example, descrizione "olio" binds "%olio%", which matches any
                        ' description containing that text.
                        aggiungi_parametro(cmd, "@descrizione_mov", OleDbType.VarChar, "%" & obj.descrizione & "%")
                    End If
                End If

                cmd.CommandText = strsql
                ' The transaction must be attached before executing, because a command run on a
                ' connection with a pending transaction has to belong to that transaction.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing

                Dim lista_result As New List(Of modelnomeclatore_magazzino)
                ' The Finally closes the reader even when a conversion below throws. Otherwise
                ' objcn would be left with an open reader for the next command.
                Try
                If dr.HasRows Then
                    Do While dr.Read
                        Dim item As New modelnomeclatore_magazzino
                        With item
                            ' These CInt and CBool conversions have no DBNull guard. A null in any
                            ' of these columns throws, so the Catch below discards the whole list,
                            ' not just that row.
                            .id_nomeclatore = CInt(dr("id_nomeclatore"))
                            .descrizione = dr("descrizione_mov").ToString
                            .scarico = CBool(dr("scarico_mov"))
                            .fk_registro_scarico = CInt(dr("fk_registro_scarico"))
                            .descrizione_registro_scarico = dr("dsregscar").ToString
                            .carico = CBool(dr("carico_mov"))
                            .fk_registro_carico = CInt(dr("fk_registro_carico"))
                            .descrizione_registro_carico = dr("dsregcar").ToString
                            .codice_sian = dr("cdsn").ToString
                            .codice = dr("codice_nom").ToString
                            .confezionamento = CBool(dr("confz"))
                            .compila_documento = CBool(dr("cmpdoc"))
                            ' fkartfl may be empty, and it is only converted when it is numeric.
                            ' IsNumeric returns False for DBNull, so a code without a destination
                            ' article gets 0 instead of failing.
                            If IsNumeric(dr("fkartfl")) = True Then
                                .fk_articolo_destinazione = CInt(dr("fkartfl"))
                            Else
                                .fk_articolo_destinazione = 0
                            End If
                            ' Calling ToString on DBNull gives an empty string, so descriptions
                            ' missing from the LEFT JOINs arrive as "" rather than Nothing.
                            .descrizione_articolo_destinazione = dr("dsartdest").ToString
                            .opz_recipiente = CBool(dr("opzrec"))
                            .opz_lotti = CBool(dr("opzlotti"))
                            .opz_prod = CBool(dr("opzprod"))
                            .annotazioni = dr("annt").ToString
                            .varieta = dr("dscul").ToString
                            If IsNumeric(dr("idoperazione1")) = True Then
                                .id_operazione = CInt(dr("idoperazione1"))
                            Else
                                .id_operazione = 0
                            End If
                            .genera_acquisto = CBool(dr("generaacquisto"))
                            .genera_vendita = CBool(dr("generavendita"))
                            If IsNumeric(dr("fktipodocnm")) = True Then
                                .fktipodoc = CInt(dr("fktipodocnm"))
                            Else
                                .fktipodoc = 0
                            End If
                            .descrizionetipodocumento = dr("dstpdoc").ToString
                        End With
                        lista_result.Add(item)
                        item = Nothing
                    Loop
                End If
                Finally
                    dr.Close()
                End Try
                dr = Nothing

                ' res is only set on this path, so an empty list means "no matches" and Nothing
                ' means a closed connection or an error.
                res = lista_result
            Else
                ' With the connection closed, res stays Nothing after the error message.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_nomeclatore_magazzino", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Loads a single active movement code with the same columns and joins as the list query. The
    ''' code is selected by id_nomeclatore, by codice, or by both. The result is Nothing when no
    ''' active row matches or on any error.
    ''' </summary>
    Public Function dettagli_record_tabella_nomeclatore_magazzino(ByVal obj As modelnomeclatore_magazzino) As modelnomeclatore_magazzino
        Dim res As modelnomeclatore_magazzino = Nothing
        Try
            If objcn.State = ConnectionState.Open Then

                Dim strsql As String = "SELECT id_nomeclatore" _
                        & ",descrizione_mov" _
                        & ",scarico_mov" _
                        & ",fk_registro_scarico" _
                        & ",reg1.descrizione_registro AS dsregscar" _
                        & ",carico_mov" _
                        & ",fk_registro_carico" _
                        & ",reg2.descrizione_registro AS dsregcar" _
                        & ",nomeclatore_sian.codsian AS cdsn" _
                        & ",codice_nom" _
                        & ",confz" _
                        & ",cmpdoc" _
                        & ",fkartfl" _
                        & ",articoli.descrizione AS dsartdest" _
                        & ",opzrec" _
                        & ",opzlotti" _
                          & ",opzprod" _
                        & ",annt" _
                        & ",cultivar.descrizione_cultivar AS dscul" _
                        & ",idoperazione1" _
                        & ",generaacquisto" _
                        & ",generavendita" _
                        & ",fktipodocnm" _
                        & ",tipi_documenti.descrizione_documento AS dstpdoc" _
                        & " FROM ((((nomeclatore_sian " _
                        & " LEFT JOIN registro_movimenti AS reg1 ON reg1.id_registro=nomeclatore_sian.fk_registro_scarico)" _
                        & " LEFT JOIN registro_movimenti AS reg2 ON reg2.id_registro=nomeclatore_sian.fk_registro_carico)" _
                        & " LEFT JOIN articoli ON articoli.id_prodotto=nomeclatore_sian.fkartfl)" _
                        & " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" _
                        & " LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=nomeclatore_sian.fktipodocnm" _
                        & " WHERE disattivans=false"

                Dim cmd As New OleDb.OleDbCommand

                ' Each criterion is added only when set, and the two combine with AND. For
                ' example, id 5 with code "A1" matches only a row that has both. When id is 0 and
                ' the code is empty, no filter is added and the first active row read is returned.
                If obj.id_nomeclatore <> 0 Then
                    strsql += " AND id_nomeclatore=@id_nomeclatore"
                    aggiungi_parametro(cmd, "@id_nomeclatore", OleDbType.Integer, obj.id_nomeclatore)
                End If
                If obj.codice <> "" Then
                    strsql += " AND codice_nom=@codice_nom"
                    ' obj must not be Nothing here, because its fields are read directly. A
                    ' Nothing obj would throw and end in the Catch with a Nothing result.
                    aggiungi_parametro(cmd, "@codice_nom", OleDbType.VarChar, obj.codice.ToString)
                End If

                cmd.CommandText = strsql
                cmd.Connection = objcn
                If (Not IsNothing(objTr)) Then cmd.Transaction = objTr
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing

                Try
                ' Only the first returned row is mapped. Any further matches are ignored.
                If (dr.HasRows) Then
                    dr.Read()
                    Dim item As New modelnomeclatore_magazzino
                    With item
                        .id_nomeclatore = CInt(dr("id_nomeclatore"))
                        .descrizione = dr("descrizione_mov").ToString
                        .scarico = CBool(dr("scarico_mov"))
                        .fk_registro_scarico = CInt(dr("fk_registro_scarico"))
                        .descrizione_registro_scarico = dr("dsregscar").ToString
                        .carico = CBool(dr("carico_mov"))
                        .fk_registro_carico = CInt(dr("fk_registro_carico"))
                        .descrizione_registro_carico = dr("dsregcar").ToString
                        .codice_sian = dr("cdsn").ToString
                        .codice = dr("codice_nom").ToString
                        .confezionamento = CBool(dr("confz"))
                        .compila_documento = CBool(dr("cmpdoc"))
                        If IsNumeric(dr("fkartfl")) = True Then
                            .fk_articolo_destinazione = CInt(dr("fkartfl"))
                        Else
                            .fk_articolo_destinazione = 0
                        End If
                        .descrizione_articolo_destinazione = dr("dsartdest").ToString
                        .opz_recipiente = CBool(dr("opzrec"))
                        .opz_lotti = CBool(dr("opzlotti"))
                        .opz_prod = CBool(dr("opzprod"))
                        .annotazioni = dr("annt").ToString
                        .varieta = dr("dscul").ToString
                        If IsNumeric(dr("idoperazione1")) = True Then
                            .id_operazione = CInt(dr("idoperazione1"))
                        Else
                            .id_operazione = 0
                        End If
                        .genera_acquisto = CBool(dr("generaacquisto"))
                        .genera_vendita = CBool(dr("generavendita"))
                        If IsNumeric(dr("fktipodocnm")) = True Then
                            .fktipodoc = CInt(dr("fktipodocnm"))
                        Else
                            .fktipodoc = 0
                        End If
                        .descrizionetipodocumento = dr("dstpdoc").ToString
                    End With
                    res = item
                    item = Nothing
                End If
                Finally
                    dr.Close()
                End Try
                dr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_nomeclatore_magazzino", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        Return res
    End Function
#End Region

#Region "testata_opportunita"
    ''' <summary>
    ''' Inserts one opportunity header with the id already chosen by the caller. It returns True
    ''' only when exactly one row was written.
    ''' </summary>
    Function inserimento_record_tabella_testataopportunita(ByVal obj As model_testataopportunita) As Boolean
        Dim res As Boolean = False
        Try
            ' An id of -1 is treated as a failed counter. Exit Function returns the implicit
            ' result, which is still its default of False, and nothing is written.
            If obj.id = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The id is checked with verifica_indice before inserting, on the same connection
                ' and transaction. When the check reports False, the index error is shown and the
                ' function returns False.
                If verifica_indice("testata_opportunita", "idtest_op", , obj.id, , objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If
                Dim strSql As String = "INSERT INTO testata_opportunita " _
                                & "(idtest_op,anno_op,dal_op,al_op,den_op) " _
                                & "VALUES (@idtest_op,@anno_op,@dal_op,@al_op,@den_op)"
                ' The parameters are added in the same order as the placeholders in VALUES. The
                ' OleDb provider binds parameters by position rather than by name, so that order
                ' must be kept.
                Dim cmd As New OleDbCommand(strSql, objcn)
                aggiungi_parametro(cmd, "@idtest_op", OleDbType.Integer, obj.id)
                aggiungi_parametro(cmd, "@anno_op", OleDbType.Integer, obj.anno)
                aggiungi_parametro(cmd, "@dal_op", OleDbType.Date, obj.dal)
                aggiungi_parametro(cmd, "@al_op", OleDbType.Date, obj.al)
                ' Concatenating with "" turns a Nothing denominazione into an empty string, so the
                ' column is never bound to Nothing.
                aggiungi_parametro(cmd, "@den_op", OleDbType.VarChar, obj.denominazione & "")

                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim rec As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Any affected count other than 1 leaves res False.
                If rec = 1 Then
                    res = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res = False
            MsgBox(ex.Message & " - inserimento_record_tabella_testataopportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        inserimento_record_tabella_testataopportunita = res
    End Function
    ''' <summary>
    ''' Rewrites the dates and name of an existing header, which is found by its id and year. The id
    ''' and year themselves cannot be changed here.
    ''' </summary>
    Function aggiornamento_record_tabella_testataopportunita(ByVal obj As model_testataopportunita) As Boolean
        Dim res As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSql As String = "UPDATE testata_opportunita" _
                & " SET dal_op=@dal_op,al_op=@al_op,den_op=@den_op" _
                & " WHERE idtest_op=@idtest_op AND anno_op=@anno_op"
                Dim cmd As New OleDbCommand(strSql, objcn)

                ' The SET parameters come first and the WHERE parameters after them, matching
                ' their positions in the SQL, because OleDb binds by order. For example, swapping
                ' idtest_op and anno_op would look up the wrong row.
                aggiungi_parametro(cmd, "@dal_op", OleDbType.Date, obj.dal)
                aggiungi_parametro(cmd, "@al_op", OleDbType.Date, obj.al)
                aggiungi_parametro(cmd, "@den_op", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@idtest_op", OleDbType.Integer, obj.id)
                aggiungi_parametro(cmd, "@anno_op", OleDbType.Integer, obj.anno)

                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim rec As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' When no header has this id and year, 0 rows are affected and the result is
                ' False.
                If rec = 1 Then
                    res = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_testataopportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        aggiornamento_record_tabella_testataopportunita = res
    End Function
    ''' <summary>
    ''' Removes an opportunity: the header is only flagged as disabled, while its rows are
    ''' physically deleted. Both commands join objTr when one is active. Without a transaction, the
    ''' first one stays applied even if the second fails.
    ''' </summary>
    Function elimina_record_tabella_testataopportunita(ByVal obj As model_testataopportunita) As Boolean
        Dim res As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                ' A soft delete: the header stays in the table. The list query filters on
                ' disabilita, so the header disappears from the list.
                Dim strSql As String = "UPDATE testata_opportunita" _
                  & " SET disabilita=true" _
                  & " WHERE idtest_op=@idtest_op AND anno_op=@anno_op"

                Dim cmd As New OleDbCommand
                cmd.CommandText = strSql
                cmd.Connection = objcn

                aggiungi_parametro(cmd, "@idtest_op", OleDbType.Integer, obj.id)
                aggiungi_parametro(cmd, "@anno_op", OleDbType.Integer, obj.anno)

                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim rec As Integer = cmd.ExecuteNonQuery
                cmd = Nothing

                ' The rows are matched to the header through their foreign key and year, using the
                ' same id and year that identify the header.
                strSql = "DELETE FROM righe_opportunita" _
                & " WHERE fktestatarg=@fktestatarg AND annorg=@annorg"

                cmd = New OleDbCommand
                cmd.CommandText = strSql
                cmd.Connection = objcn

                aggiungi_parametro(cmd, "@fktestatarg", OleDbType.Integer, obj.id)
                aggiungi_parametro(cmd, "@annorg", OleDbType.Integer, obj.anno)

                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim rec2 As Integer = cmd.ExecuteNonQuery
                cmd = Nothing

                ' Success means at least one of the two commands changed something. For example, a
                ' header with no rows gives rec 1 and rec2 0, so the result is True. An unknown id
                ' and year gives 0 and 0, so the result is False.
                If (rec = 0) And (rec2 = 0) Then
                    res = False
                Else
                    res = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res = False
            MsgBox(ex.Message & " - elimina_record_tabella_testataopportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        elimina_record_tabella_testataopportunita = res
    End Function
    ''' <summary>
    ''' Lists every header not flagged as disabled, in the order the database returns them. The
    ''' result is an empty list when there are none, and Nothing when the connection is closed or on
    ''' error.
    ''' </summary>
    Function elenco_record_tabella_testataopportunita() As List(Of model_testataopportunita)
        Dim res As List(Of model_testataopportunita) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strsql As String = "SELECT idtest_op,anno_op,dal_op,al_op,den_op" _
                    & " FROM testata_opportunita" _
                    & " WHERE disabilita=false"

                Dim cmd As New OleDb.OleDbCommand
                cmd.CommandText = strsql
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing
                Dim lista_result As New List(Of model_testataopportunita)
                Try
                If dr.HasRows Then
                    Do While dr.Read
                        Dim item As New model_testataopportunita
                        With item
                            .id = CInt(dr("idtest_op"))
                            .anno = CInt(dr("anno_op"))
                            ' CDate has no DBNull guard. A header with an empty dal_op or al_op
                            ' throws, and the Catch turns the whole result into Nothing.
                            .dal = CDate(dr("dal_op"))
                            .al = CDate(dr("al_op"))
                            .denominazione = dr("den_op").ToString
                        End With
                        lista_result.Add(item)
                        item = Nothing
                    Loop
                End If
                Finally
                    dr.Close()
                End Try
                dr = Nothing
                res = lista_result
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_testataopportunita", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        elenco_record_tabella_testataopportunita = res
    End Function
    ''' <summary>
    ''' Loads one header by its id and year. This query does not filter on disabilita, so a
    ''' soft-deleted header is still returned.
    ''' </summary>
    Function dettagli_record_tabella_testataopportunita(ByVal obj As model_testataopportunita) As model_testataopportunita
        Dim res As model_testataopportunita = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strsql As String = "SELECT idtest_op,anno_op,dal_op,al_op,den_op" _
                & " FROM testata_opportunita " _
                & " WHERE idtest_op=@idtest_op AND anno_op=@anno_op"

                Dim cmd As New OleDb.OleDbCommand
                ' Both parameters are added before CommandText is set. This has no effect on
                ' binding, which follows only the order of the additions: idtest_op first, then
                ' anno_op.
                aggiungi_parametro(cmd, "@idtest_op", OleDbType.Integer, obj.id)
                aggiungi_parametro(cmd, "@anno_op", OleDbType.Integer, obj.anno)

                cmd.CommandText = strsql
                cmd.Connection = objcn
                If (Not IsNothing(objTr)) Then cmd.Transaction = objTr
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing

                Try
                ' When no row matches, res stays Nothing, the same value returned on an error.
                If (dr.HasRows) Then
                    dr.Read()
                    Dim item As New model_testataopportunita
                    With item
                        .id = CInt(dr("idtest_op"))
                        .anno = CInt(dr("anno_op"))
                        .dal = CDate(dr("dal_op"))
                        .al = CDate(dr("al_op"))
                        .denominazione = dr("den_op").ToString
                    End With
                    res = item
                    item = Nothing
                End If
                Finally
                    dr.Close()
                End Try
                dr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_testataopportunita", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        dettagli_record_tabella_testataopportunita = res
    End Function
#End Region

#Region "righe_opportunita"
    ''' <summary>
    ''' Inserts one opportunity row with a caller-assigned idrg. It follows the same checks as the
    ''' header insert: the -1 counter guard, the open connection, and verifica_indice on idrg. It
    ''' returns True only when exactly one row was written.
    ''' </summary>
    Function inserimento_record_tabella_righeopportunita(ByVal obj As model_righeopportunita) As Boolean
        Dim res As Boolean = False
        Try
            ' An idrigo of -1 ends the call with the implicit False before the database is
            ' touched.
            If obj.idrigo = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                If verifica_indice("righe_opportunita", "idrg", , obj.idrigo, , objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If
                Dim strSql As String = "INSERT INTO righe_opportunita " _
                                & "(idrg,annorg,fktestatarg,fkartrg,prezzorg,barcoderg,tagliarg,colorerg,ivtrg,pzacqrg,utileeuro,utileperc) " _
                                & "VALUES (@idrg,@annorg,@fktestatarg,@fkartrg,@prezzorg,@barcoderg,@tagliarg,@colorerg,@ivtrg,@pzacqrg,@utileeuro,@utileperc)"
                Dim cmd As New OleDbCommand(strSql, objcn)
                ' The twelve parameters follow the column order of the INSERT exactly, because
                ' OleDb binds them by position.
                aggiungi_parametro(cmd, "@idrg", OleDbType.Integer, obj.idrigo)
                aggiungi_parametro(cmd, "@annorg", OleDbType.Integer, obj.annorg)
                ' fktestatarg together with annorg ties the row to its header. These are the same
                ' two values that elimina_record_tabella_testataopportunita uses to delete the
                ' rows of a header.
                aggiungi_parametro(cmd, "@fktestatarg", OleDbType.Integer, obj.fktestata_opportunita)
                aggiungi_parametro(cmd, "@fkartrg", OleDbType.Integer, obj.fkarticolo)
                aggiungi_parametro(cmd, "@prezzorg", OleDbType.Double, obj.prezzo)
                ' The "" concatenation stores Nothing text fields as empty strings.
                aggiungi_parametro(cmd, "@barcoderg", OleDbType.VarChar, obj.barcode & "")
                aggiungi_parametro(cmd, "@tagliarg", OleDbType.VarChar, obj.taglia & "")
                aggiungi_parametro(cmd, "@colorerg", OleDbType.VarChar, obj.colore & "")
                aggiungi_parametro(cmd, "@ivtrg", OleDbType.Boolean, obj.ivato)
                aggiungi_parametro(cmd, "@pzacqrg", OleDbType.Double, obj.prezzo_acquisto)
                aggiungi_parametro(cmd, "@utileeuro", OleDbType.Double, obj.utileeuro)
                aggiungi_parametro(cmd, "@utileperc", OleDbType.Double, obj.utilepercentuale)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim rec As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Only an affected count of 1 counts as success. Any other count, or a caught
                ' exception, returns False.
                If rec = 1 Then
                    res = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res = False
            MsgBox(ex.Message & " - inserimento_record_tabella_righeopportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        inserimento_record_tabella_righeopportunita = res
    End Function
#End Region

End Class
