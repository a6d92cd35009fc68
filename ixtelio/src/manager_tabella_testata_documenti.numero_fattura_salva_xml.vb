' Checks whether a document number is already used before a document header is saved, and saves a
' header with its rows, VAT summaries and payment schedule in one OLE DB transaction. Both
' duplicate checks count matching rows in testata_documenti, leave out the record's own
' id_testata, and show a warning when a match exists. numero_fattura_gia_inserito_passive also
' filters on fk_anagrafica and lettera, while the other check filters only on number, type and
' year. salva_xml may assign a new id first. It then commits or rolls back according to the result
' of inserisci_testata_xml.
Imports System.Data.OleDb
Imports System.Xml.Serialization
Partial Public Class manager_tabella_testata_documenti


    Public Function numero_fattura_gia_inserito_passive(ByVal obj As tabella_testata_documenti) As Boolean
        numero_fattura_gia_inserito_passive = False
        Dim anno_documento As Integer
        ' Only the year of data_documento is compared with the anno column, so the same number in
        ' a different year is not counted.
        anno_documento = obj.data_documento.Year
        Dim objConnection As OleDbConnection = New OleDbConnection
        objConnection.ConnectionString = Me.stringa_di_connesione
        ' Open is outside the Try, so a connection failure goes to the caller without a message
        ' box.
        objConnection.Open()
        Try
            ' Excluding the current id_testata keeps an edited record from matching itself. The id
            ' is concatenated into the SQL text, while the other values are passed as parameters.
            query = "SELECT COUNT(*) FROM testata_documenti " & _
                   " WHERE numero_documento=@numero_documento" & _
                   " AND fk_tipodocumento=@fk_tipodocumento" & _
                   " AND anno=@anno" & _
                   " AND fk_anagrafica=@fk_anagrafica" & _
                   " AND lettera=@lettera " & _
                   " AND id_testata <>" & obj.id_testata
            Dim objCommand As System.Data.OleDb.OleDbCommand
            objCommand = New OleDb.OleDbCommand()
            ' OLE DB binds parameters by position, not by name, so they must be added in the same
            ' order as their placeholders in the query.
            Call function_dll.aggiungi_parametro(objCommand, "@numero_documento", OleDbType.Integer, obj.numero_documento)
            Call function_dll.aggiungi_parametro(objCommand, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
            Call function_dll.aggiungi_parametro(objCommand, "@anno", OleDbType.Integer, anno_documento)
            Call function_dll.aggiungi_parametro(objCommand, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
            ' Concatenating with "" turns a Nothing lettera into a zero-length string instead of
            ' passing Nothing.
            Call function_dll.aggiungi_parametro(objCommand, "@lettera", OleDbType.VarChar, obj.lettera & "")
            objCommand.Connection = objConnection
            objCommand.CommandText = query
            Dim conta As Integer
            ' ExecuteScalar returns an Object, which is implicitly converted to Integer here.
            conta = objCommand.ExecuteScalar()
            ' Any count above zero is treated as a duplicate. For example, a count of 1 returns
            ' True and shows the warning.
            If conta = 0 Then
                numero_fattura_gia_inserito_passive = False
            Else
                numero_fattura_gia_inserito_passive = True
                MsgBox("Numero documento già presente", MsgBoxStyle.Exclamation, "DrateZo")
            End If
            objCommand.Dispose()
            objCommand = Nothing
            objConnection.Close()
            objConnection.Dispose()
            objConnection = Nothing
        Catch ex As Exception
            objConnection.Close()
            objConnection.Dispose()
            objConnection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' On any error the method reports the number as already present, so a caller that
            ' checks this result will not go on to save.
            numero_fattura_gia_inserito_passive = True
        End Try
        Return numero_fattura_gia_inserito_passive
    End Function

    ''' <summary>
    ''' Works like the passive check, but it does not filter on fk_anagrafica or lettera. A number
    ''' therefore clashes with any document of the same type and year.
    ''' </summary>
    Public Function numero_fattura_gia_inserito_attive(ByVal obj As tabella_testata_documenti) As Boolean
        numero_fattura_gia_inserito_attive = False
        Dim objConnection As OleDbConnection = New OleDbConnection
        objConnection.ConnectionString = Me.stringa_di_connesione
        objConnection.Open()
        Try
            Dim anno_documento As Integer
            anno_documento = obj.data_documento.Year
            query = "SELECT COUNT(*) FROM testata_documenti " & _
                   " WHERE numero_documento=@numero_documento" & _
                   " AND fk_tipodocumento=@fk_tipodocumento" & _
                   " AND anno=@anno" & _
                   " AND id_testata <>" & obj.id_testata
            Dim objCommand As System.Data.OleDb.OleDbCommand
            objCommand = New OleDb.OleDbCommand()
            Call function_dll.aggiungi_parametro(objCommand, "@numero_documento", OleDbType.Integer, obj.numero_documento)
            Call function_dll.aggiungi_parametro(objCommand, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
            Call function_dll.aggiungi_parametro(objCommand, "@anno", OleDbType.Integer, anno_documento)
            objCommand.Connection = objConnection
            objCommand.CommandText = query
            Dim conta As Integer
            conta = objCommand.ExecuteScalar()
            If conta = 0 Then
                numero_fattura_gia_inserito_attive = False
            Else
                numero_fattura_gia_inserito_attive = True
                MsgBox("Numero documento già presente", MsgBoxStyle.Exclamation, "DrateZo")
            End If
            objCommand.Dispose()
            objCommand = Nothing
            objConnection.Close()
            objConnection.Dispose()
            objConnection = Nothing
        Catch ex As Exception
            objConnection.Close()
            objConnection.Dispose()
            objConnection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            numero_fattura_gia_inserito_attive = True
        End Try
        Return numero_fattura_gia_inserito_attive
    End Function

    Public Function salva_xml(ByVal objtst As tabella_testata_documenti, ByVal objrg As List(Of tabella_righe_documenti), _
                               ByVal objri As List(Of tabella_riepilogo_iva_documenti), ByVal codiceAg As String, _
                               ByVal nuovoid As Boolean, ByVal objripag As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean
        salva_xml = False
        ' The new id is taken from contatore_record before the transaction begins, so a later
        ' rollback does not undo this call.
        If nuovoid = True Then
            objtst.id_testata = contatore_record(objtst.anno)
        End If
        Dim objConnection As OleDbConnection = New OleDbConnection
        objConnection.ConnectionString = Me.stringa_di_connesione
        objConnection.Open()
        Dim transaction As OleDbTransaction
        transaction = objConnection.BeginTransaction
        Try
            ' inserisci_testata_xml receives the open connection and transaction, so all of its
            ' writes are committed or rolled back together.
            If inserisci_testata_xml(objtst, objrg, objri, codiceAg, objConnection, transaction, nuovoid, objripag) = False Then
                transaction.Rollback()
                objConnection.Close()
                objConnection = Nothing
                salva_xml = False
                Return salva_xml
            Else
                transaction.Commit()
                transaction = Nothing
                objConnection.Close()
                objConnection = Nothing
                salva_xml = True
            End If
        Catch ex As Exception
            ' An exception rolls back every write in the transaction and returns False without
            ' showing a message.
            transaction.Rollback()
            objConnection.Close()
            objConnection = Nothing
            salva_xml = False
        End Try
    End Function

End Class
