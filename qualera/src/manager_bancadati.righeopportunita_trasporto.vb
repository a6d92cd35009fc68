' Reads and writes opportunity lines and transport methods, running one SQL statement per call
' over the shared OleDb connection objcn and joining the transaction objTr when one is set.
' Opportunity lines are keyed by the pair idrigo and annorg, while transports are keyed by
' id_trasporto alone. Every method checks that objcn is open before doing anything; if it is
' closed, the method shows the connection error and returns False or Nothing. Write methods
' succeed only when exactly one row was affected, and read methods build model objects from a data
' reader. Exceptions are caught inside each method, shown in a message box and returned as False
' or Nothing rather than rethrown.
Imports ixtelio
Imports qualera.function_dll
Imports qualera.licenza
Imports System.IO.Packaging
Imports System.Data.OleDb
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports Ionic.Zip

Partial Public Class manager_bancadati
    Inherits Database
#Region "RIGHE OPPORTUNITA"
    ''' <summary>
    ''' Rewrites the editable fields of one opportunity line found by idrigo plus annorg. It returns
    ''' True only when exactly one row changed, so an absent key (0 rows) and a duplicated key (2 or
    ''' more rows) both give False. A closed connection or any exception also gives False.
    ''' </summary>
    Public Function aggiornamento_record_tabella_righeopportunita(ByVal obj As model_righeopportunita) As Boolean
        aggiornamento_record_tabella_righeopportunita = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "UPDATE righe_opportunita SET fkartrg=@fkartrg,prezzorg=@prezzorg,barcoderg=@barcoderg,tagliarg=@tagliarg,colorerg=@colorerg,ivtrg=@ivtrg,pzacqrg=@pzacqrg,utileeuro=@utileeuro,utileperc=@utileperc WHERE idrg=@idrg AND annorg=@annorg"
                Dim cmd As New OleDbCommand(query, objcn)
                ' OleDb binds parameters by position, not by name, so these calls must follow the
                ' order of the placeholders in the query: the nine SET values first, then idrg and
                ' annorg for the WHERE clause.
                aggiungi_parametro(cmd, "@fkartrg", OleDbType.Integer, obj.fkarticolo)
                aggiungi_parametro(cmd, "@prezzorg", OleDbType.Double, obj.prezzo)
                ' Appending an empty string turns a Nothing text property into "", so each VarChar
                ' parameter always carries a string.
                aggiungi_parametro(cmd, "@barcoderg", OleDbType.VarChar, obj.barcode & "")
                aggiungi_parametro(cmd, "@tagliarg", OleDbType.VarChar, obj.taglia & "")
                aggiungi_parametro(cmd, "@colorerg", OleDbType.VarChar, obj.colore & "")
                aggiungi_parametro(cmd, "@ivtrg", OleDbType.Boolean, obj.ivato)
                aggiungi_parametro(cmd, "@pzacqrg", OleDbType.Double, obj.prezzo_acquisto)
                aggiungi_parametro(cmd, "@utileeuro", OleDbType.Double, obj.utileeuro)
                aggiungi_parametro(cmd, "@utileperc", OleDbType.Double, obj.utilepercentuale)
                aggiungi_parametro(cmd, "@idrg", OleDbType.Integer, obj.idrigo)
                aggiungi_parametro(cmd, "@annorg", OleDbType.Integer, obj.annorg)
                ' While a transaction is pending on the shared connection, a command must be
                ' enlisted in it or ADO.NET refuses to execute it. Outside a transaction objTr is
                ' Nothing and the command runs on its own.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                If i = 1 Then aggiornamento_record_tabella_righeopportunita = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_righeopportunita = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_righeopportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_righeopportunita
    End Function
    ''' <summary>
    ''' Deletes the line matching idrigo and annorg; no other property of obj is read. As with the
    ''' update, only exactly one deleted row counts as success.
    ''' </summary>
    Public Function elimina_record_tabella_righepportunita(ByVal obj As model_righeopportunita) As Boolean
        elimina_record_tabella_righepportunita = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "DELETE FROM righe_opportunita WHERE idrg=@idrg AND annorg=@annorg"
                Dim cmd As New OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@idrg", OleDbType.Integer, obj.idrigo)
                aggiungi_parametro(cmd, "@annorg", OleDbType.Integer, obj.annorg)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                If i = 1 Then elimina_record_tabella_righepportunita = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_righepportunita = False
            MsgBox(ex.Message & " - elimina_record_tabella_righepportunita", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_righepportunita
    End Function
    ''' <summary>
    ''' Lists the lines of one opportunity header for one annorg, optionally narrowed to one
    ''' article. It returns an empty list when nothing matches and Nothing on a closed connection or
    ''' an error, so callers must test for Nothing separately from an empty result.
    ''' </summary>
    Public Function elenco_record_tabella_righeopportunita(obj As model_righeopportunita) As List(Of model_righeopportunita)
        elenco_record_tabella_righeopportunita = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' Both joins are LEFT JOINs, so a line whose article or cultivar is missing is
                ' still returned, with the joined columns NULL. The parentheses group the first
                ' join before the cultivar join is applied.
                Dim query As String = "SELECT idrg,annorg,fktestatarg,fkartrg,prezzorg,articoli.descrizione AS dsart,barcoderg,tagliarg,colorerg,cultivar.descrizione_cultivar AS dscult,articoli.codice AS cdart,ivtrg,pzacqrg,utileeuro,utileperc,articoli.pcolore AS coloreRic,articoli.pscalarino AS scalarinoRic FROM (righe_opportunita  LEFT JOIN articoli ON articoli.id_prodotto=righe_opportunita.fkartrg) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar WHERE fktestatarg=@fktestatarg AND annorg=@annorg"
                Dim objcmd As New OleDbCommand
                aggiungi_parametro(objcmd, "@fktestatarg", OleDbType.Integer, obj.fktestata_opportunita)
                aggiungi_parametro(objcmd, "@annorg", OleDbType.Integer, obj.annorg)
                ' A zero or negative fkarticolo means no article filter. Both the placeholder and
                ' the parameter are appended last, so the positional order still holds: fktestata
                ' 7, annorg 2 and fkarticolo 12 bind as 7, 2, 12.
                If obj.fkarticolo > 0 Then
                    query += " AND fkartrg=@fkartrg"
                    aggiungi_parametro(objcmd, "@fkartrg", OleDbType.Integer, obj.fkarticolo)
                End If
                ' Text and connection are set only here, after the optional filter has been
                ' appended to the query.
                objcmd.CommandText = query
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                objdr = objcmd.ExecuteReader
                objcmd = Nothing
                Dim l As New List(Of model_righeopportunita)
                If objdr.HasRows Then
                    ' Read returns False after the last row, which ends the loop. On an empty
                    ' result the loop is skipped and the list stays empty.
                    Do Until objdr.Read = False
                        Dim t As New model_righeopportunita
                        With t
                            .idrigo = objdr.Item("idrg")
                            .annorg = objdr.Item("annorg")
                            .fktestata_opportunita = objdr.Item("fktestatarg")
                            .fkarticolo = objdr.Item("fkartrg")
                            ' DBNull.ToString gives "", so a line with no matching article gets
                            ' the description "-". Code A1 with description Rose gives "A1-Rose".
                            ' A non-empty cultivar name is then added on a second line.
                            .descrizione_articolo = objdr.Item("cdart").ToString & "-" & objdr.Item("dsart").ToString
                            .codice_articolo = objdr.Item("cdart").ToString
                            If Not objdr.Item("dscult").ToString = "" Then .descrizione_articolo = .descrizione_articolo & vbNewLine & objdr.Item("dscult").ToString
                            ' Price and the VAT flag are assigned without a NULL check. A NULL in
                            ' either column makes the conversion throw, control goes to the Catch
                            ' and the whole call returns Nothing instead of a partial list.
                            .prezzo = objdr.Item("prezzorg")
                            .barcode = objdr.Item("barcoderg").ToString
                            .taglia = objdr.Item("tagliarg").ToString
                            .colore = objdr.Item("colorerg").ToString
                            .ivato = objdr.Item("ivtrg")
                            ' IsNumeric is False for DBNull, so a missing purchase price is stored
                            ' as 0 instead of failing the conversion. The two margin columns below
                            ' follow the same rule.
                            If IsNumeric(objdr.Item("pzacqrg")) Then
                                .prezzo_acquisto = objdr("pzacqrg")
                            Else
                                .prezzo_acquisto = 0
                            End If

                            If IsNumeric(objdr.Item("utileeuro")) Then
                                .utileeuro = objdr("utileeuro")
                            Else
                                .utileeuro = 0
                            End If


                            If IsNumeric(objdr.Item("utileperc")) Then
                                .utilepercentuale = objdr("utileperc")
                            Else
                                .utilepercentuale = 0
                            End If

                            ' Only this list query selects these two article columns; the
                            ' single-line detail method does not fill them.
                            .coloreRicerca = objdr("coloreRic").ToString
                            .scalarinoRicerca = objdr("scalarinoRic").ToString
                        End With
                        l.Add(t)
                        t = Nothing
                    Loop
                End If
                ' All methods share this connection, so the reader is closed both here on success
                ' and in the Catch on failure, freeing the connection for the next command.
                objdr.Close()
                objdr = Nothing
                elenco_record_tabella_righeopportunita = l
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_righeopportunita", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_righeopportunita = Nothing
        End Try
        Return elenco_record_tabella_righeopportunita
    End Function
    ''' <summary>
    ''' Loads one line by idrigo and annorg and returns Nothing when no row matches.
    ''' </summary>
    Public Function dettagli_record_tabella_righeopportunita(ByVal obj As model_righeopportunita) As model_righeopportunita
        dettagli_record_tabella_righeopportunita = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' This query has no cultivar join and no article code. descrizione_articolo
                ' therefore holds only the bare article description, without the "code-" prefix
                ' the list method builds.
                Dim query As String = "SELECT idrg,annorg,fktestatarg,fkartrg,prezzorg,articoli.descrizione AS dsart,barcoderg,tagliarg,colorerg,ivtrg,pzacqrg,utileeuro,utileperc FROM righe_opportunita  LEFT JOIN articoli ON articoli.id_prodotto=righe_opportunita.fkartrg WHERE idrg=@idrg AND annorg=@annorg"
                Dim objcmd As New OleDbCommand
                aggiungi_parametro(objcmd, "@idrg", OleDbType.Integer, obj.idrigo)
                aggiungi_parametro(objcmd, "@annorg", OleDbType.Integer, obj.annorg)
                objcmd.CommandText = query
                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objdr = objcmd.ExecuteReader
                objcmd = Nothing
                If objdr.HasRows Then
                    ' Only the first row is read; any further rows with the same id and annorg are
                    ' ignored.
                    objdr.Read()
                    Dim o As New model_righeopportunita
                    With o
                        .idrigo = objdr.Item("idrg")
                        .annorg = objdr.Item("annorg")
                        .fktestata_opportunita = objdr.Item("fktestatarg")
                        .fkarticolo = objdr.Item("fkartrg")
                        .prezzo = objdr.Item("prezzorg")
                        .descrizione_articolo = objdr.Item("dsart").ToString
                        .barcode = objdr.Item("barcoderg").ToString
                        .taglia = objdr.Item("tagliarg").ToString
                        .colore = objdr.Item("colorerg").ToString
                        .ivato = objdr.Item("ivtrg")

                        If IsNumeric(objdr.Item("pzacqrg")) Then
                            .prezzo_acquisto = objdr("pzacqrg")
                        Else
                            .prezzo_acquisto = 0
                        End If
                        If IsNumeric(objdr.Item("utileeuro")) Then
                            .utileeuro = objdr("utileeuro")
                        Else
                            .utileeuro = 0
                        End If

                        If IsNumeric(objdr.Item("utileperc")) Then
                            .utilepercentuale = objdr("utileperc")
                        Else
                            .utilepercentuale = 0
                        End If
                    End With
                    dettagli_record_tabella_righeopportunita = o
                    o = Nothing
                End If
                objdr.Close()
                objdr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_righeopportunita", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_righeopportunita = Nothing
        End Try
        Return dettagli_record_tabella_righeopportunita
    End Function
    ''' <summary>
    ''' Looks up the offer price of an article on a document date. Each line is joined to its header
    ''' on both id and year, and only headers whose dal_op to al_op range contains datadoc are kept,
    ''' both ends included.
    ''' </summary>
    Public Function dettagli_record_tabella_righeopportunita_prezzo_in_offerta(ByVal datadoc As Date, ByVal idart As Integer, ByVal colore As String, ByVal taglia As String) As model_righeopportunita
        dettagli_record_tabella_righeopportunita_prezzo_in_offerta = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The date is formatted month/day/year with the invariant culture inside #
                ' delimiters, so the SQL parser reads it the same way whatever the machine's
                ' regional settings. idart is an Integer, so it is concatenated as plain digits.
                Dim query As String = "SELECT prezzorg,ivtrg,pzacqrg FROM righe_opportunita  INNER JOIN testata_opportunita ON testata_opportunita.idtest_op=righe_opportunita.fktestatarg AND testata_opportunita.anno_op=righe_opportunita.annorg WHERE dal_op<=#" & datadoc.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# AND al_op>=#" & datadoc.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# AND righe_opportunita.fkartrg=" & idart & ""
                Dim objcmd As New OleDbCommand
                ' An empty colore skips the variant filter; so does Nothing, because VB compares
                ' Nothing equal to "". When colore is given, taglia is always compared too: colore
                ' "red" with taglia "" matches only rows whose tagliarg is empty. These are the
                ' only placeholders, so positional binding is not disturbed by the concatenated
                ' values.
                If Not colore = "" Then
                    query += " AND colorerg=@colorerg AND tagliarg=@tagliarg"
                    aggiungi_parametro(objcmd, "@colorerg", OleDbType.VarChar, colore & "")
                    aggiungi_parametro(objcmd, "@tagliarg", OleDbType.VarChar, taglia & "")
                End If
                objcmd.CommandText = query
                objcmd.Connection = objcn
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objdr = objcmd.ExecuteReader
                objcmd = Nothing
                ' The model is created before reading, so a date with no active offer still
                ' returns an object with default values rather than Nothing. Nothing comes back
                ' only on a closed connection or an error.
                Dim o As New model_righeopportunita
                ' There is no ORDER BY, so when several offers cover the date, whichever row the
                ' provider returns first supplies the price.
                If objdr.HasRows Then
                    objdr.Read()

                    With o
                        .prezzo = objdr.Item("prezzorg")
                        .ivato = objdr.Item("ivtrg")
                        If IsNumeric(objdr.Item("pzacqrg")) Then
                            .prezzo_acquisto = objdr("pzacqrg")
                        Else
                            .prezzo_acquisto = 0
                        End If

                    End With

                End If
                objdr.Close()
                objdr = Nothing
                dettagli_record_tabella_righeopportunita_prezzo_in_offerta = o
                o = Nothing
                objcmd = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_righeopportunita_prezzo_in_offerta", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_righeopportunita_prezzo_in_offerta = Nothing
        End Try
        Return dettagli_record_tabella_righeopportunita_prezzo_in_offerta
    End Function

#End Region

#Region "TRASPORTO"
    ''' <summary>
    ''' Inserts a transport with an id supplied by the caller. The -1 check runs before the
    ''' connection is touched, and Exit Function returns the False already assigned.
    ''' </summary>
    Public Function inserimento_record_tabella_trasporto(ByVal obj As model_trasporto) As Boolean
        inserimento_record_tabella_trasporto = False
        Try
            If obj.id_trasporto = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' When verifica_indice returns False, the index error is shown and no insert is
                ' attempted. The check receives the shared connection and the current transaction,
                ' which may be Nothing.
                If verifica_indice("trasporti", "id_trasporto", "", obj.id_trasporto, 0, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If
                Dim query As String = "INSERT INTO trasporti (id_trasporto,descrizione_trasporto,ppred) VALUES (@id_trasporto,@descrizione_trasporto,@ppred)"
                Dim cmd As New OleDbCommand(query, objcn)
                ' Parameters are added in the order of the VALUES list because OleDb binds them by
                ' position.
                aggiungi_parametro(cmd, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
                aggiungi_parametro(cmd, "@descrizione_trasporto", OleDbType.VarChar, obj.descrizione_trasporto & "")
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Success means exactly one inserted row; any other count leaves the result False.
                If i = 1 Then inserimento_record_tabella_trasporto = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_trasporto = False
            MsgBox(ex.Message & " - inserimento_record_tabella_trasporto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_trasporto
    End Function
    ''' <summary>
    ''' Updates the description and default flag of the transport with id_trasporto. The id
    ''' parameter is added last because its placeholder comes last in the query. Only one changed
    ''' row returns True.
    ''' </summary>
    Public Function aggiornamento_record_tabella_trasporto(ByVal obj As model_trasporto) As Boolean
        aggiornamento_record_tabella_trasporto = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "UPDATE trasporti SET descrizione_trasporto=@descrizione_trasporto,ppred=@ppred WHERE id_trasporto=@id_trasporto"
                Dim cmd As New OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@descrizione_trasporto", OleDbType.VarChar, obj.descrizione_trasporto & "")
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                aggiungi_parametro(cmd, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                If i = 1 Then aggiornamento_record_tabella_trasporto = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_trasporto = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_trasporto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_trasporto
    End Function
    ''' <summary>
    ''' Deletes by id alone and returns False when no row, or more than one row, matched.
    ''' </summary>
    Public Function elimina_record_tabella_trasporto(ByVal obj As model_trasporto) As Boolean
        elimina_record_tabella_trasporto = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "DELETE FROM trasporti  WHERE id_trasporto=@id_trasporto"
                Dim cmd As New OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                If i = 1 Then elimina_record_tabella_trasporto = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_trasporto = False
            MsgBox(ex.Message & " - elimina_record_tabella_trasporto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_trasporto
    End Function
    ''' <summary>
    ''' Returns all transports in whatever order the provider yields them, since there is no ORDER
    ''' BY. An empty table gives an empty list; a closed connection or an error gives Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_trasporto() As List(Of model_trasporto)
        elenco_record_tabella_trasporto = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti "
                Dim objcmd As New OleDbCommand
                objcmd.CommandText = query
                If Not IsNothing(objTr) Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                objdr = objcmd.ExecuteReader
                objcmd = Nothing
                Dim l As New List(Of model_trasporto)
                If objdr.HasRows Then
                    Do Until objdr.Read = False
                        Dim t As New model_trasporto
                        With t
                            .id_trasporto = objdr.Item("id_trasporto")
                            .descrizione_trasporto = objdr.Item("descrizione_trasporto").ToString
                            ' ppred is assigned without a NULL check, so a NULL flag throws and
                            ' the call returns Nothing.
                            .predfinito = objdr.Item("ppred")
                        End With
                        l.Add(t)
                        t = Nothing
                    Loop
                End If
                objdr.Close()
                objdr = Nothing
                elenco_record_tabella_trasporto = l
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_trasporto", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_trasporto = Nothing
        End Try
        Return elenco_record_tabella_trasporto
    End Function
    ''' <summary>
    ''' Loads one transport by id and returns Nothing when that id does not exist.
    ''' </summary>
    Public Function dettagli_record_tabella_trasporto(ByVal obj As model_trasporto) As model_trasporto
        dettagli_record_tabella_trasporto = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti  WHERE id_trasporto=@id_trasporto"
                Dim cmd As New OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
                cmd.Connection = objcn
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                objdr = cmd.ExecuteReader
                cmd = Nothing
                If objdr.HasRows Then
                    objdr.Read()
                    Dim o As New model_trasporto
                    With o
                        .id_trasporto = objdr.Item("id_trasporto")
                        .descrizione_trasporto = objdr.Item("descrizione_trasporto").ToString
                        .predfinito = objdr.Item("ppred")
                    End With
                    dettagli_record_tabella_trasporto = o
                    o = Nothing
                End If
                objdr.Close()
                objdr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_trasporto", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_trasporto = Nothing
        End Try
        Return dettagli_record_tabella_trasporto
    End Function


    Public Function dettagli_record_tabella_trasporto_predefinito(ByVal obj As model_trasporto) As model_trasporto
        dettagli_record_tabella_trasporto_predefinito = Nothing
        Dim objdr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query As String = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti  WHERE ppred=@ppred"
                Dim cmd As New OleDbCommand(query, objcn)
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
                cmd.Connection = objcn
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                objdr = cmd.ExecuteReader
                cmd = Nothing
                If objdr.HasRows Then
                    objdr.Read()
                    Dim o As New model_trasporto
                    With o
                        .id_trasporto = objdr.Item("id_trasporto")
                        .descrizione_trasporto = objdr.Item("descrizione_trasporto").ToString
                        .predfinito = objdr.Item("ppred")
                    End With
                    dettagli_record_tabella_trasporto_predefinito = o
                    o = Nothing
                Else
                    ' When no transport is flagged, a new empty model_trasporto is returned
                    ' instead of Nothing. Nothing therefore signals only a closed connection or an
                    ' error, and callers must inspect the model's values to detect "no default".
                    Dim o As New model_trasporto
                    dettagli_record_tabella_trasporto_predefinito = o
                    o = Nothing
                End If
                objdr.Close()
                objdr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If objdr IsNot Nothing Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_trasporto_predefinito", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_trasporto_predefinito = Nothing
        End Try
        Return dettagli_record_tabella_trasporto_predefinito
    End Function
#End Region

End Class
