' Writes changes to document headers and their warehouse movements in an OleDb database. Several
' methods each update a single header: agent, electronic-invoice file name, notification text,
' invoice status and withholding-paid flag. Others delete a whole document or only its movements.
' Every method opens its own connection from stringa_di_connesione, begins a transaction, stores
' the SQL text in the class's query field, binds values through aggiungi_parametro, executes,
' commits and closes. Rows are found by the id_testata/anno pair, or fk_testata_documento/anno in
' magazzino, except the batch notification update, which matches on idfe. An error inside the Try
' shows a message box, and the functions then return False.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class manager_tabella_testata_documenti

    ''' <summary>
    ''' Rewrites date, warehouse and document number on every magazzino row linked to the document
    ''' given by fk_testata_documento and anno, leaving the other movement columns as they are.
    ''' Returns True only once the update has been committed.
    ''' </summary>
    Public Function aggiornamento_magazzino_solo_numero_data(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Dim mov As Boolean = False
        Dim conn As OleDbConnection
        Dim comando1 As OleDbCommand
        Dim transazione1 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' Open is called before the Try, in this and every other method here. A connection failure
        ' therefore reaches the caller as an exception instead of being shown in a message box and
        ' turned into a False result.
        conn.Open()
        Try
            transazione1 = conn.BeginTransaction
            comando1 = New OleDbCommand
            comando1.Connection = conn
            ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
            ' must follow the placeholder order in this text: data, fk_magazzino, ndoc,
            ' fk_testata_documento, anno. Reordering either side writes values into the wrong
            ' columns.
            query = "UPDATE magazzino SET data=@data,fk_magazzino=@fk_magazzino,ndoc=@ndoc WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
            aggiungi_parametro(comando1, "@data", OleDb.OleDbType.Date, objmag.data_documento)
            aggiungi_parametro(comando1, "@fk_magazzino", OleDb.OleDbType.Integer, objmag.fk_magazzino)
            ' Concatenating with an empty string turns a Nothing number into "", so the text
            ' parameter gets an empty value instead of Nothing. The same idiom recurs for most
            ' text values in this class.
            aggiungi_parametro(comando1, "@ndoc", OleDb.OleDbType.VarChar, objmag.numero_documento & "")
            aggiungi_parametro(comando1, "@fk_testata_documento", OleDb.OleDbType.Integer, objmag.fk_testata_documento)
            aggiungi_parametro(comando1, "@anno", OleDb.OleDbType.Integer, objmag.anno)
            comando1.CommandText = query
            comando1.Transaction = transazione1
            comando1.ExecuteNonQuery()

            ' The update becomes permanent only here. Cleanup and the True result come after it,
            ' so True means the new values are stored.
            transazione1.Commit()
            comando1.Dispose()
            comando1 = Nothing
            transazione1.Dispose()
            transazione1 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = True

        Catch ex As Exception
            ' Rolling back undoes the update, so the movements keep their previous date, warehouse
            ' and number when False is returned.
            transazione1.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return mov
    End Function

    ''' <summary>
    ''' Sets fk_agente on each header in the list inside a single transaction. Either every header
    ''' gets its new agent, or, if any update throws, the rollback leaves all of them unchanged.
    ''' Each element carries its own fk_agente, so different headers can get different agents in one
    ''' call. An empty list runs no update, commits an empty transaction and returns True.
    ''' </summary>
    Public Function aggiornamento_agente(ByVal obj As List(Of tabella_testata_documenti)) As Boolean
        Dim mov As Boolean = False
        Dim conn As OleDbConnection
        Dim comando1 As OleDbCommand
        Dim transazione1 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione1 = conn.BeginTransaction
            For i As Integer = 0 To obj.Count - 1
                ' A new command for each element gives each UPDATE exactly its own three
                ' parameters. All of these commands share the one connection and transaction.
                comando1 = New OleDbCommand
                comando1.Connection = conn
                ' A list element whose id_testata/anno pair matches no header changes nothing and
                ' raises no error, because the affected-row count from ExecuteNonQuery is not
                ' checked.
                query = "UPDATE testata_documenti SET fk_agente=@fk_agente WHERE id_testata=@id_testata AND anno=@anno"
                aggiungi_parametro(comando1, "@fk_agente", OleDb.OleDbType.Integer, obj(i).fk_agente)
                aggiungi_parametro(comando1, "@id_testata", OleDb.OleDbType.Integer, obj(i).id_testata)
                aggiungi_parametro(comando1, "@anno", OleDb.OleDbType.Integer, obj(i).anno)
                comando1.CommandText = query
                comando1.Transaction = transazione1
                comando1.ExecuteNonQuery()
                comando1 = Nothing
            Next
            transazione1.Commit()
            transazione1.Dispose()
            transazione1 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = True

        Catch ex As Exception
            transazione1.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return mov
    End Function

    ''' <summary>
    ''' Stores the electronic-invoice file name in nomefe for one header chosen by id_testata and
    ''' anno. Returns True after the commit, and False with an "Aggiornamento record" message when
    ''' the update throws.
    ''' </summary>
    Public Function aggiornamento_record_file_fattura_elettronica(ByVal obj As tabella_testata_documenti) As Boolean
        Dim scheda As Boolean = False
        Dim conn As OleDbConnection
        Dim comando2 As OleDbCommand
        Dim transazione2 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione2 = conn.BeginTransaction
            comando2 = New OleDbCommand
            comando2.Connection = conn
            query = "UPDATE testata_documenti SET nomefe=@nomefe WHERE id_testata=@id_testata AND anno=@anno"
            ' A Nothing file name reaches the database as an empty string, so nomefe is cleared
            ' rather than set to null.
            aggiungi_parametro(comando2, "@nomefe", OleDb.OleDbType.VarChar, obj.nome_fattura_elettronica & "")
            aggiungi_parametro(comando2, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando2, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando2.CommandText = query
            comando2.Transaction = transazione2
            comando2.ExecuteNonQuery()
            comando2 = Nothing
            transazione2.Commit()
            transazione2.Dispose()
            transazione2 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aggiornamento record")
        End Try
        Return scheda
    End Function

    ''' <summary>
    ''' Saves the notification text into notfe for one header. As a Sub it gives the caller no
    ''' success flag, so a failure inside the Try shows up only as the message box.
    ''' </summary>
    Public Sub aggiornamento_notifica_fattura_elettronica(ByVal obj As tabella_testata_documenti)
        Dim conn As OleDbConnection
        Dim comando2 As OleDbCommand
        Dim transazione2 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione2 = conn.BeginTransaction
            comando2 = New OleDbCommand
            comando2.Connection = conn
            query = "UPDATE testata_documenti SET notfe=@notfe WHERE id_testata=@id_testata AND anno=@anno"
            aggiungi_parametro(comando2, "@notfe", OleDb.OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
            aggiungi_parametro(comando2, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando2, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando2.CommandText = query
            comando2.Transaction = transazione2
            comando2.ExecuteNonQuery()
            comando2 = Nothing
            transazione2.Commit()
            transazione2.Dispose()
            transazione2 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Applies a batch of notification texts, matching headers by the SDI identifier in idfe
    ''' instead of id_testata/anno. All updates share one transaction that is committed once after
    ''' the loop. If two elements carry the same idfe, both updates run in list order and the later
    ''' text is the one that remains.
    ''' </summary>
    Public Sub aggiornamento_notifica_fattura_elettronica_massiva(ByVal obj As List(Of tabella_testata_documenti))
        Dim conn As OleDbConnection
        Dim comando2 As OleDbCommand
        Dim transazione2 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione2 = conn.BeginTransaction
            For i As Integer = 0 To obj.Count - 1
                comando2 = New OleDbCommand
                comando2.Connection = conn
                ' The condition leaves anno out, so every header with this idfe is updated, in
                ' whatever year it sits.
                query = "UPDATE testata_documenti SET notfe=@notfe WHERE idfe=@idfe"
                aggiungi_parametro(comando2, "@notfe", OleDb.OleDbType.VarChar, obj(i).notfiche_fattura_elettronica & "")
                ' The idfe value is passed without the & "" idiom used for the other text values,
                ' so a Nothing id reaches aggiungi_parametro as it stands.
                aggiungi_parametro(comando2, "@idfe", OleDb.OleDbType.VarChar, obj(i).id_nome_fattura_elettronica_sdi)
                comando2.CommandText = query
                comando2.Transaction = transazione2
                comando2.ExecuteNonQuery()
                comando2 = Nothing
            Next
            transazione2.Commit()
            transazione2.Dispose()
            transazione2 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole electronic-invoice state of one header in one statement: status text,
    ''' sent-to-SDI flag, SDI identifier and file name. Among these methods, only this one writes
    ''' idfe, the key that aggiornamento_notifica_fattura_elettronica_massiva matches on. Returns
    ''' True after commit.
    ''' </summary>
    Public Function aggiornamento_record_stato_fattura_elettronica(ByVal obj As tabella_testata_documenti) As Boolean
        Dim scheda As Boolean = False
        Dim conn As OleDbConnection
        Dim comando2 As OleDbCommand
        Dim transazione2 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione2 = conn.BeginTransaction
            comando2 = New OleDbCommand
            comando2.Connection = conn
            ' Six placeholders are bound in the order statofe, inviatasdi, idfe, nomefe,
            ' id_testata, anno. Adding a column means inserting its parameter at the same position
            ' as in the SET list.
            query = "UPDATE testata_documenti SET statofe=@statofe,inviatasdi=@inviatasdi,idfe=@idfe,nomefe=@nomefe WHERE id_testata=@id_testata AND anno=@anno"
            ' statofe is bound as LongVarChar while the other text fields use VarChar, so the
            ' parameter type has to stay in step with the column if either one changes.
            aggiungi_parametro(comando2, "@statofe", OleDb.OleDbType.LongVarChar, obj.stato_fattura_elettronica & "")
            aggiungi_parametro(comando2, "@inviatasdi", OleDb.OleDbType.Boolean, obj.inviata_sdi)
            aggiungi_parametro(comando2, "@idfe", OleDb.OleDbType.VarChar, obj.id_nome_fattura_elettronica_sdi & "")
            aggiungi_parametro(comando2, "@nomefe", OleDb.OleDbType.VarChar, obj.nome_fattura_elettronica & "")
            aggiungi_parametro(comando2, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando2, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando2.CommandText = query
            comando2.Transaction = transazione2
            comando2.ExecuteNonQuery()
            comando2 = Nothing
            transazione2.Commit()
            transazione2.Dispose()
            transazione2 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aggiornamento record")
        End Try
        Return scheda
    End Function

    ''' <summary>
    ''' Sets only the ritpag Boolean of one header from ritenuta_pagata. Its other fields are left
    ''' untouched, and the function returns True after commit.
    ''' </summary>
    Public Function aggiornamento_record_stato_ritenutaacconto(ByVal obj As tabella_testata_documenti) As Boolean
        Dim scheda As Boolean = False
        Dim conn As OleDbConnection
        Dim comando2 As OleDbCommand
        Dim transazione2 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione2 = conn.BeginTransaction
            comando2 = New OleDbCommand
            comando2.Connection = conn
            query = "UPDATE testata_documenti SET ritpag=@ritpag WHERE id_testata=@id_testata AND anno=@anno"
            aggiungi_parametro(comando2, "@ritpag", OleDb.OleDbType.Boolean, obj.ritenuta_pagata)
            aggiungi_parametro(comando2, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando2, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando2.CommandText = query
            comando2.Transaction = transazione2
            comando2.ExecuteNonQuery()
            comando2 = Nothing
            transazione2.Commit()
            transazione2.Dispose()
            transazione2 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            scheda = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aggiornamento record")
        End Try
        Return scheda
    End Function

    ''' <summary>
    ''' Deletes a document header and the rows tied to it in one transaction: DDT references that
    ''' name it as the invoice, its lines, its payment schedule, its VAT summary and its
    ''' missed-article rows. Its warehouse movements are deleted or detached according to two flags
    ''' on obj. Every statement runs under transazione1, so a failure at any step also undoes the
    ''' earlier deletes. The document is then either fully removed, or left intact and False is
    ''' returned.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_testata_documenti) As Boolean
        Dim mov As Boolean = False
        Dim conn As OleDbConnection
        Dim comando1 As OleDbCommand
        Dim comando2 As OleDbCommand
        Dim comando3 As OleDbCommand
        Dim comando4 As OleDbCommand
        Dim comando5 As OleDbCommand
        Dim comando6 As OleDbCommand
        Dim comando7 As OleDbCommand
        Dim comando8 As OleDbCommand
        Dim comando9 As OleDbCommand
        Dim transazione1 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            '***eliminazione righe documento, movimenti magazzino e comunicazione iva e scadenze
            transazione1 = conn.BeginTransaction
            'eliminazione fatture riferite
            comando9 = New OleDbCommand
            comando9.Connection = conn
            ' riferimenti_ddt is matched on idfattura/annofattura rather than id_testata/anno, so
            ' links are found through the columns that hold this document as the invoice.
            query = "DELETE FROM riferimenti_ddt  WHERE idfattura=@idfattura AND annofattura=@annofattura"
            aggiungi_parametro(comando9, "@idfattura", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando9, "@annofattura", OleDb.OleDbType.Integer, obj.anno)
            comando9.CommandText = query
            comando9.Transaction = transazione1
            comando9.ExecuteNonQuery()
            'eliminazione documento
            comando1 = New OleDbCommand
            comando1.Connection = conn
            query = "DELETE FROM testata_documenti  WHERE id_testata=@id_testata AND anno=@anno"
            aggiungi_parametro(comando1, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando1, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando1.CommandText = query
            comando1.Transaction = transazione1
            comando1.ExecuteNonQuery()
            'eliminazione righe documento
            comando2 = New OleDbCommand
            comando2.Connection = conn
            query = "DELETE FROM righe_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"
            aggiungi_parametro(comando2, "@fk_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando2, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando2.CommandText = query
            comando2.Transaction = transazione1
            comando2.ExecuteNonQuery()
            'eliminazione magazzino
            If obj.blocca_eliminazione_magazzino = False Then
                comando6 = New OleDbCommand
                comando6.Connection = conn
                query = "DELETE FROM magazzino  WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
                aggiungi_parametro(comando6, "@fk_testata_documento", OleDb.OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(comando6, "@anno", OleDb.OleDbType.Integer, obj.anno)
                comando6.CommandText = query
                comando6.Transaction = transazione1
                comando6.ExecuteNonQuery()
                comando6.Dispose()
                comando6 = Nothing
            Else
                If obj.rimuoviriferimenti = True Then
                    comando7 = New OleDbCommand
                    comando7.Connection = conn
                    ' Example: the movements of document 15 in year anno get fk_testata_documento
                    ' 0, fktipodoc 0, ndoc '' and data null, and the invoiced and paid flags
                    ' become false. Afterwards every detached movement in that year shares
                    ' fk_testata_documento 0.
                    query = "UPDATE magazzino SET fk_testata_documento=0,fktipodoc=0,ndoc='',data=null,fatturato=false,pagato=false WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
                    aggiungi_parametro(comando7, "@fk_testata_documento", OleDb.OleDbType.Integer, obj.id_testata)
                    aggiungi_parametro(comando7, "@anno", OleDb.OleDbType.Integer, obj.anno)
                    comando7.CommandText = query
                    comando7.Transaction = transazione1
                    comando7.ExecuteNonQuery()
                    comando7.Dispose()
                    comando7 = Nothing
                Else
                    comando8 = New OleDbCommand
                    comando8.Connection = conn
                    ' ndoc, data and fktipodoc are left as they were, so the movement still shows
                    ' the number and date of the deleted document while no longer pointing to it.
                    query = "UPDATE magazzino SET fk_testata_documento=0,fatturato=false,pagato=false WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
                    aggiungi_parametro(comando8, "@fk_testata_documento", OleDb.OleDbType.Integer, obj.id_testata)
                    aggiungi_parametro(comando8, "@anno", OleDb.OleDbType.Integer, obj.anno)
                    comando8.CommandText = query
                    comando8.Transaction = transazione1
                    comando8.ExecuteNonQuery()
                    comando8.Dispose()
                    comando8 = Nothing
                End If

            End If

            'eliminazione scadenza pagamento
            comando3 = New OleDbCommand
            comando3.Connection = conn
            ' The payment schedule is keyed on fk_testata plus anno, like the document lines. Its
            ' rows go in the same transaction, so they return if a later step fails.
            query = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"
            aggiungi_parametro(comando3, "@fk_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando3, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando3.CommandText = query
            comando3.Transaction = transazione1
            comando3.ExecuteNonQuery()
            'eliminazione comunicazione iva
            comando4 = New OleDbCommand
            comando4.Connection = conn
            query = "DELETE FROM riepilogo_iva_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"
            aggiungi_parametro(comando4, "@fk_testata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando4, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando4.CommandText = query
            comando4.Transaction = transazione1
            comando4.ExecuteNonQuery()
            'eliminazione articoli mancanti
            comando5 = New OleDbCommand
            comando5.Connection = conn
            ' In this table the key column is fktestata, without an underscore, so its placeholder
            ' name differs from the two statements before it. Only the parameter order matters to
            ' OleDb.
            query = "DELETE FROM articoli_mancati  WHERE fktestata=@fktestata AND anno=@anno"
            aggiungi_parametro(comando5, "@fktestata", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando5, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando5.CommandText = query
            comando5.Transaction = transazione1
            comando5.ExecuteNonQuery()

            ' This single commit after all the statements is what makes the deletion
            ' all-or-nothing. Nothing above becomes permanent before it.
            transazione1.Commit()
            comando1.Dispose()
            comando1 = Nothing
            comando2.Dispose()
            comando2 = Nothing
            transazione1.Dispose()
            transazione1 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = True

        Catch ex As Exception
            ' Rollback restores the header, its lines, its references and any movements deleted or
            ' detached before the statement that failed.
            transazione1.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try
        Return mov
    End Function

    ''' <summary>
    ''' Deletes every warehouse movement of the document given by id_testata and anno, whatever the
    ''' value of blocca_eliminazione_magazzino, which only elimina_record reads. The header, its
    ''' lines and the other linked tables stay in place. Returns True after commit, or rolls back
    ''' and returns False on error.
    ''' </summary>
    Public Function rimuovi_movimenti_da_magazzino(ByVal obj As tabella_testata_documenti) As Boolean
        Dim mov As Boolean = False
        Dim conn As OleDbConnection
        Dim comando1 As OleDbCommand
        Dim transazione1 As OleDbTransaction = Nothing
        conn = New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transazione1 = conn.BeginTransaction
            comando1 = New OleDbCommand
            comando1.Connection = conn
            query = "DELETE FROM magazzino  WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
            aggiungi_parametro(comando1, "@fk_testata_documento", OleDb.OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(comando1, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando1.CommandText = query
            comando1.Transaction = transazione1
            comando1.ExecuteNonQuery()

            transazione1.Commit()
            comando1.Dispose()
            comando1 = Nothing
            transazione1.Dispose()
            transazione1 = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = True

        Catch ex As Exception
            transazione1.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            mov = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try
        Return mov
    End Function


End Class
