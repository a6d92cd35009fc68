''' <summary>
''' Stores and reads the lines of an opportunity in the righe_opportunita table of an OleDb
''' database, with each line keyed by the pair idrg and annorg. New line numbers come from
''' contatore_record, which advances the counter row with idindice 61 that crea_tabella registers
''' when it builds the table. A caller therefore asks for a number first and passes it in idrigo to
''' an insert method. Every method opens its own connection from the constructor's string and wraps
''' writes in a transaction. On failure a method shows a message box and returns False, Nothing or
''' -1.
''' </summary>
Public Class manager_tabella_righe_opportunita

    ''' <summary>
    ''' Shared SQL text buffer: every method assigns it before building its command, so it only ever
    ''' holds the statement of the method that ran last.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used by every method to open a fresh connection, so no
    ''' connection is kept open between calls.
    ''' </summary>
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Creates the table and then registers its counter in indici, returning True only when both
    ''' steps complete without an exception.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim return_value = False
        Dim objconnessione As OleDb.OleDbConnection = Nothing
        Try

            ' The table has no key constraint, so uniqueness of idrg within annorg depends on
            ' callers taking numbers from contatore_record.
            query = "CREATE TABLE righe_opportunita (idrg INTEGER,annorg INTEGER,fktestatarg INTEGER,fkartrg INTEGER,prezzorg DOUBLE,barcoderg VARCHAR(50),tagliarg VARCHAR(50),colorerg VARCHAR(50),ivtrg YESNO)"
            Dim objcmd As OleDb.OleDbCommand
            objconnessione = New OleDb.OleDbConnection
            objconnessione.ConnectionString = stringa_di_connesione
            objconnessione.Open()
            objcmd = New OleDb.OleDbCommand(query, objconnessione)
            objcmd.ExecuteNonQuery()
            objcmd = Nothing

            'indici
            Dim indice As New tabella_indici
            ' Counter row read and advanced by contatore_record through the same id 61, starting
            ' from 0 so the first number handed out is 1.
            With indice
                .id = 61
                .tabella = "righe_opportunita"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = True
            End With

            ' Runs only if CREATE TABLE succeeded, because an exception above jumps straight to
            ' the Catch, so a failed creation never leaves a counter row behind.
            Dim objmanager As New manager_tabella_indici(stringa_di_connesione)
            objmanager.inserimento_record(indice)

            indice = Nothing
            objmanager = Nothing

            objconnessione.Close()
            objconnessione = Nothing
            return_value = True

        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown, so callers learn of a failure
            ' only through the False result.
            MsgBox(ex.Message)
            return_value = False
            If objconnessione IsNot Nothing Then
                objconnessione.Close()
                objconnessione = Nothing
            End If
        End Try
        Return return_value
    End Function


    ''' <summary>
    ''' Inserts one line in its own transaction and returns True once it has committed.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_righe_opportunita) As Boolean
        Dim return_value As Boolean = False

        ' -1 is the value contatore_record returns on failure, so a line whose number could not be
        ' obtained is refused before any connection is opened.
        If obj.idrigo = -1 Then
            MsgBox("Errore contatore", vbCritical, "DrateZo")
            return_value = False
        Else

            Dim objtrans As OleDb.OleDbTransaction = Nothing
            Dim objConnessione As New OleDb.OleDbConnection()
            Try

                Dim objcmd As OleDb.OleDbCommand
                objConnessione.ConnectionString = stringa_di_connesione
                objConnessione.Open()
                objtrans = objConnessione.BeginTransaction


                objcmd = New OleDb.OleDbCommand
                objcmd.Connection = objConnessione

                query = "INSERT INTO righe_opportunita (idrg,annorg,fktestatarg,fkartrg,prezzorg,barcoderg,tagliarg,colorerg,ivtrg,pzacqrg) VALUES (@idrg,@annorg,@fktestatarg,@fkartrg,@prezzorg,@barcoderg,@tagliarg,@colorerg,@ivtrg,@pzacqrg)"
                ' OleDb binds parameters by position, not by name, so these calls follow the same
                ' order as the placeholders in the VALUES list.
                aggiungi_parametro(objcmd, "@idrg", OleDb.OleDbType.Integer, obj.idrigo)
                aggiungi_parametro(objcmd, "@annorg", OleDb.OleDbType.Integer, obj.annorg)
                aggiungi_parametro(objcmd, "@fktestatarg", OleDb.OleDbType.Integer, obj.fktestata_opportunita)
                aggiungi_parametro(objcmd, "@fkartrg", OleDb.OleDbType.Integer, obj.fkarticolo)
                aggiungi_parametro(objcmd, "@prezzorg", OleDb.OleDbType.Double, obj.prezzo)
                ' Concatenating with an empty string turns a Nothing text field into "", so the
                ' column receives an empty string rather than a null reference.
                aggiungi_parametro(objcmd, "@barcoderg", OleDb.OleDbType.VarChar, obj.barcode & "")
                aggiungi_parametro(objcmd, "@tagliarg", OleDb.OleDbType.VarChar, obj.taglia & "")
                aggiungi_parametro(objcmd, "@colorerg", OleDb.OleDbType.VarChar, obj.colore & "")
                aggiungi_parametro(objcmd, "@ivtrg", OleDb.OleDbType.Boolean, obj.ivato)
                aggiungi_parametro(objcmd, "@pzacqrg", OleDb.OleDbType.Double, obj.prezzo_acquisto)

                objcmd.CommandText = query
                objcmd.Transaction = objtrans
                objcmd.ExecuteNonQuery()

                ' Commit happens before cleanup, so an error while disposing objects would still
                ' roll back nothing already committed and land in the Catch with the row saved.
                objtrans.Commit()

                objcmd.Dispose()
                objcmd = Nothing
                objtrans.Dispose()
                objtrans = Nothing
                objConnessione.Close()
                objConnessione.Dispose()
                objConnessione = Nothing

                return_value = True

                ' Called only on the success path, after the connection is closed, so it never
                ' runs when the insert failed.
                conferma_inserimento()

            Catch ex As Exception
                ' Undoes the insert if it had started. The connection is then closed here because
                ' the success path's cleanup was skipped.
                If objtrans IsNot Nothing Then objtrans.Rollback()
                If objConnessione IsNot Nothing Then
                    objConnessione.Close()
                    objConnessione.Dispose()
                End If
                return_value = False
                MsgBox(ex.Message, vbCritical, "DrateZo")
            End Try

        End If

        Return return_value
    End Function

    ''' <summary>
    ''' Writes one header into testata_opportunita and all its lines inside a single transaction, so
    ''' either the header and every line are stored or nothing is.
    ''' </summary>
    Public Function inserimento_record_cedi(obj As List(Of tabella_righe_opportunita), objtest As tabella_testata_opportunita) As Boolean
        Dim return_value As Boolean = False


        Dim objtrans As OleDb.OleDbTransaction = Nothing
        Dim objconnessione As New OleDb.OleDbConnection()
        Try

            objconnessione.ConnectionString = stringa_di_connesione
            objconnessione.Open()
            objtrans = objconnessione.BeginTransaction
            'TESTATA
            Dim objcmd As New OleDb.OleDbCommand
            objcmd.Connection = objconnessione

            query = "INSERT INTO testata_opportunita (idtest_op,anno_op,dal_op,al_op,den_op) VALUES (@idtest_op,@anno_op,@dal_op,@al_op,@den_op)"
            ' Same positional rule as the other inserts: these follow the order of the header
            ' placeholders.
            aggiungi_parametro(objcmd, "@idtest_op", OleDb.OleDbType.Integer, objtest.id)
            aggiungi_parametro(objcmd, "@anno_op", OleDb.OleDbType.Integer, objtest.anno)
            aggiungi_parametro(objcmd, "@dal_op", OleDb.OleDbType.Date, objtest.dal)
            aggiungi_parametro(objcmd, "@al_op", OleDb.OleDbType.Date, objtest.al)
            aggiungi_parametro(objcmd, "@den_op", OleDb.OleDbType.VarChar, objtest.denominazione & "")
            objcmd.CommandText = query
            objcmd.Transaction = objtrans
            objcmd.ExecuteNonQuery()

            objcmd = Nothing

            'RIGHE
            For n = 0 To obj.Count - 1
                ' A fresh command per line keeps each line's parameters separate; reusing one
                ' command would keep adding parameters to the same collection.
                Dim objcmd2 As New OleDb.OleDbCommand
                objcmd2.Connection = objconnessione

                query = "INSERT INTO righe_opportunita (idrg,annorg,fktestatarg,fkartrg,prezzorg,barcoderg,tagliarg,colorerg,ivtrg,pzacqrg) VALUES (@idrg,@annorg,@fktestatarg,@fkartrg,@prezzorg,@barcoderg,@tagliarg,@colorerg,@ivtrg,@pzacqrg)"
                aggiungi_parametro(objcmd2, "@idrg", OleDb.OleDbType.Integer, obj(n).idrigo)
                aggiungi_parametro(objcmd2, "@annorg", OleDb.OleDbType.Integer, obj(n).annorg)
                ' Each line keeps its own fktestata_opportunita, and objtest.id is not copied into
                ' it, so the caller must set it to match the header. An empty list stores the
                ' header alone.
                aggiungi_parametro(objcmd2, "@fktestatarg", OleDb.OleDbType.Integer, obj(n).fktestata_opportunita)
                aggiungi_parametro(objcmd2, "@fkartrg", OleDb.OleDbType.Integer, obj(n).fkarticolo)
                aggiungi_parametro(objcmd2, "@prezzorg", OleDb.OleDbType.Double, obj(n).prezzo)
                aggiungi_parametro(objcmd2, "@barcoderg", OleDb.OleDbType.VarChar, obj(n).barcode & "")
                aggiungi_parametro(objcmd2, "@tagliarg", OleDb.OleDbType.VarChar, obj(n).taglia & "")
                aggiungi_parametro(objcmd2, "@colorerg", OleDb.OleDbType.VarChar, obj(n).colore & "")
                aggiungi_parametro(objcmd2, "@ivtrg", OleDb.OleDbType.Boolean, obj(n).ivato)
                aggiungi_parametro(objcmd2, "@pzacqrg", OleDb.OleDbType.Double, obj(n).prezzo_acquisto)
                objcmd2.CommandText = query
                objcmd2.Transaction = objtrans
                objcmd2.ExecuteNonQuery()

                objcmd2.Dispose()
                objcmd2 = Nothing
            Next

            ' Reached only after the header and every line have been executed, so a failure on,
            ' say, the third of five lines rolls back the header and the first two.
            objtrans.Commit()

            objtrans.Dispose()
            objtrans = Nothing
            objconnessione.Close()
            objconnessione.Dispose()
            objconnessione = Nothing

            return_value = True


        Catch ex As Exception
            ' Rollback discards the header together with any lines already written in this call.
            If objtrans IsNot Nothing Then objtrans.Rollback()
            If objconnessione IsNot Nothing Then
                objconnessione.Close()
                objconnessione.Dispose()
            End If
            return_value = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try

        Return return_value
    End Function


    ''' <summary>
    ''' Rewrites the editable fields of one line found by idrg and annorg, leaving the key and the
    ''' header link fktestatarg unchanged.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_righe_opportunita) As Boolean
        Dim return_value As Boolean = False
        Dim objtrans As OleDb.OleDbTransaction = Nothing
        Try

            Dim objcmd As OleDb.OleDbCommand
            Dim objConnessione As New OleDb.OleDbConnection()
            objConnessione.ConnectionString = stringa_di_connesione
            objConnessione.Open()
            objtrans = objConnessione.BeginTransaction

            objcmd = New OleDb.OleDbCommand
            objcmd.Connection = objConnessione

            ' If no row matches the key, ExecuteNonQuery affects nothing, yet the method still
            ' commits and returns True.
            query = "UPDATE righe_opportunita SET fkartrg=@fkartrg,prezzorg=@prezzorg,barcoderg=@barcoderg,tagliarg=@tagliarg,colorerg=@colorerg,ivtrg=@ivtrg,pzacqrg=@pzacqrg WHERE idrg=@idrg AND annorg=@annorg"
            aggiungi_parametro(objcmd, "@fkartrg", OleDb.OleDbType.Integer, obj.fkarticolo)
            aggiungi_parametro(objcmd, "@prezzorg", OleDb.OleDbType.Double, obj.prezzo)
            aggiungi_parametro(objcmd, "@barcoderg", OleDb.OleDbType.VarChar, obj.barcode & "")
            aggiungi_parametro(objcmd, "@tagliarg", OleDb.OleDbType.VarChar, obj.taglia & "")
            aggiungi_parametro(objcmd, "@colorerg", OleDb.OleDbType.VarChar, obj.colore & "")
            aggiungi_parametro(objcmd, "@ivtrg", OleDb.OleDbType.Boolean, obj.ivato)
            aggiungi_parametro(objcmd, "@pzacqrg", OleDb.OleDbType.Double, obj.prezzo_acquisto)
            ' The key parameters are added last because their placeholders come last, in the WHERE
            ' clause.
            aggiungi_parametro(objcmd, "@idrg", OleDb.OleDbType.Integer, obj.idrigo)
            aggiungi_parametro(objcmd, "@annorg", OleDb.OleDbType.Integer, obj.annorg)
            objcmd.CommandText = query
            objcmd.Transaction = objtrans
            objcmd.ExecuteNonQuery()

            objtrans.Commit()

            objcmd.Dispose()
            objcmd = Nothing
            objtrans.Dispose()
            objtrans = Nothing
            objConnessione.Close()
            objConnessione.Dispose()
            objConnessione = Nothing

            return_value = True

            ' Runs only after a successful commit, never when the update raised an exception.
            conferma_aggiornamento()

        Catch ex As Exception
            ' The connection is declared inside the Try, so this handler can only roll back the
            ' transaction and has no reference to close.
            If objtrans IsNot Nothing Then objtrans.Rollback()
            return_value = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
        Return return_value
    End Function

    ''' <summary>
    ''' Deletes one line by its key after asking the user to confirm, returning False when the user
    ''' declines or the delete fails.
    ''' </summary>
    Public Function elimina_record(obj As tabella_righe_opportunita) As Boolean
        Dim return_value As Boolean = False

        ' Answering No returns False before any connection is opened. Any other answer goes on to
        ' the delete.
        Dim risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            return_value = False
            Return return_value
        End If

        Dim objtrans As OleDb.OleDbTransaction = Nothing
        Try

            Dim objcmd As OleDb.OleDbCommand
            Dim objConnessione As New OleDb.OleDbConnection()
            objConnessione.ConnectionString = stringa_di_connesione
            objConnessione.Open()
            objtrans = objConnessione.BeginTransaction


            objcmd = New OleDb.OleDbCommand
            objcmd.Connection = objConnessione

            ' Both idrg and annorg are needed because the same idrg may exist in different years.
            query = "DELETE FROM righe_opportunita WHERE idrg=@idrg AND annorg=@annorg"
            aggiungi_parametro(objcmd, "@idrg", OleDb.OleDbType.Integer, obj.idrigo)
            aggiungi_parametro(objcmd, "@annorg", OleDb.OleDbType.Integer, obj.annorg)
            objcmd.CommandText = query
            objcmd.Transaction = objtrans
            objcmd.ExecuteNonQuery()

            objtrans.Commit()

            objcmd.Dispose()
            objcmd = Nothing
            objtrans.Dispose()
            objtrans = Nothing
            objConnessione.Close()
            objConnessione.Dispose()
            objConnessione = Nothing

            return_value = True

        Catch ex As Exception
            If objtrans IsNot Nothing Then objtrans.Rollback()
            return_value = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
        Return return_value
    End Function
    ''' <summary>
    ''' Lists the lines of one header and year, optionally narrowed to one article. Returns Nothing
    ''' both when no row matches and when an error occurs, never an empty list.
    ''' </summary>
    Public Function elenco_record(obj As tabella_righe_opportunita) As List(Of tabella_righe_opportunita)
        Dim return_value As List(Of tabella_righe_opportunita) = Nothing
        Dim objconnessione As New OleDb.OleDbConnection

        objconnessione.ConnectionString = stringa_di_connesione
        ' Opening happens before the Try, so a failure to connect reaches the caller as an
        ' exception instead of a message box.
        objconnessione.Open()
        Try
            Dim objcmd As New OleDb.OleDbCommand
            objcmd.Connection = objconnessione

            ' The filter values are integers inserted as text. LEFT JOINs keep lines whose article
            ' or cultivar is missing, with those columns coming back as DBNull.
            query = "SELECT idrg,annorg,fktestatarg,fkartrg,prezzorg,articoli.descrizione AS dsart,barcoderg,tagliarg,colorerg,cultivar.descrizione_cultivar AS dscult,articoli.codice AS cdart,ivtrg,pzacqrg FROM (righe_opportunita  LEFT JOIN articoli ON articoli.id_prodotto=righe_opportunita.fkartrg) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar WHERE fktestatarg=" & obj.fktestata_opportunita & " AND annorg=" & obj.annorg
            ' An fkarticolo of 0 or less means no article filter. For example, 12 adds AND
            ' fkartrg=12.
            If obj.fkarticolo > 0 Then
                query &= " AND fkartrg=" & obj.fkarticolo
            End If
            objcmd.CommandText = query
            Dim objdrd As OleDb.OleDbDataReader
            objdrd = objcmd.ExecuteReader()
            ' With no rows, return_value stays Nothing and the reader is still closed below.
            If objdrd.HasRows = True Then

                Dim elenco As New List(Of tabella_righe_opportunita)

                Do While objdrd.Read() = True

                    Dim obj_riga As New tabella_righe_opportunita
                    With obj_riga

                        .idrigo = objdrd("idrg")
                        .annorg = objdrd("annorg")
                        .fktestata_opportunita = objdrd("fktestatarg")
                        .fkarticolo = objdrd("fkartrg")
                        ' Builds a display text from code, description, cultivar, and colour and
                        ' size. For example, code A1, description Rosa, no cultivar, colour Rosso
                        ' and size M give "A1-Rosa", a line break, then "Rosso-M". A missing
                        ' article yields just "-".
                        .descrizione_articolo = objdrd("cdart").ToString & "-" & objdrd("dsart").ToString
                        .codice_articolo = objdrd("cdart").ToString
                        If objdrd("dscult").ToString <> "" Then
                            .descrizione_articolo &= vbCrLf & objdrd("dscult").ToString
                        End If
                        If objdrd("colorerg").ToString <> "" Then
                            .descrizione_articolo &= vbCrLf & objdrd("colorerg").ToString & "-" & objdrd("tagliarg").ToString
                        End If
                        .prezzo = objdrd("prezzorg")
                        .barcode = objdrd("barcoderg").ToString
                        .taglia = objdrd("tagliarg").ToString
                        .colore = objdrd("colorerg").ToString
                        .ivato = objdrd("ivtrg")
                        ' A null purchase price is not numeric, so it becomes 0 instead of failing
                        ' the assignment.
                        If IsNumeric(objdrd("pzacqrg")) Then
                            .prezzo_acquisto = objdrd("pzacqrg")
                        Else
                            .prezzo_acquisto = 0
                        End If


                    End With
                    elenco.Add(obj_riga)
                Loop
                return_value = elenco

            End If

            objdrd.Close()
            objdrd = Nothing
            objcmd.Dispose()
            objcmd = Nothing
            objconnessione.Close()
            objconnessione.Dispose()
            objconnessione = Nothing

        Catch ex As Exception
            ' Returning Nothing here makes a failure look the same as an empty result to the
            ' caller.
            MsgBox(ex.Message, vbCritical, "DrateZo")
            return_value = Nothing
            objconnessione.Close()
            objconnessione.Dispose()
            objconnessione = Nothing

        End Try
        Return return_value
    End Function
    ''' <summary>
    ''' Reads one line by idrg and annorg, returning Nothing when no row matches or on error.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_righe_opportunita) As tabella_righe_opportunita
        Dim return_value As tabella_righe_opportunita = Nothing
        Dim objconnessione As New OleDb.OleDbConnection
        Try
            ' Unlike elenco_record, there is no cultivar join and descrizione_articolo receives
            ' only the article description, without code, colour or size.
            query = "SELECT idrg,annorg,fktestatarg,fkartrg,prezzorg,articoli.descrizione AS dsart,barcoderg,tagliarg,colorerg,ivtrg,pzacqrg FROM righe_opportunita  LEFT JOIN articoli ON articoli.id_prodotto=righe_opportunita.fkartrg WHERE idrg=@idrg AND annorg=@annorg"
            objconnessione.ConnectionString = stringa_di_connesione
            objconnessione.Open()
            Dim objcmd As New OleDb.OleDbCommand
            aggiungi_parametro(objcmd, "@idrg", OleDb.OleDbType.Integer, obj.idrigo)
            aggiungi_parametro(objcmd, "@annorg", OleDb.OleDbType.Integer, obj.annorg)
            objcmd.Connection = objconnessione
            objcmd.CommandText = query

            Dim objdrd As OleDb.OleDbDataReader
            objdrd = objcmd.ExecuteReader()
            If objdrd.HasRows = True Then
                ' Only the first matching row is read. Any further rows with the same key are
                ' ignored.
                objdrd.Read()
                Dim obj_riga As New tabella_righe_opportunita
                With obj_riga

                    .idrigo = objdrd("idrg")
                    .annorg = objdrd("annorg")
                    .fktestata_opportunita = objdrd("fktestatarg")
                    .fkarticolo = objdrd("fkartrg")
                    .prezzo = objdrd("prezzorg")
                    .descrizione_articolo = objdrd("dsart").ToString
                    .barcode = objdrd("barcoderg").ToString
                    .taglia = objdrd("tagliarg").ToString
                    .colore = objdrd("colorerg").ToString
                    .ivato = objdrd("ivtrg")
                    If IsNumeric(objdrd("pzacqrg")) Then
                        .prezzo_acquisto = objdrd("pzacqrg")
                    Else
                        .prezzo_acquisto = 0
                    End If

                End With
                return_value = obj_riga
            End If
            objdrd.Close()
            objdrd = Nothing
            objcmd.Dispose()
            objcmd = Nothing
            objconnessione.Close()
            objconnessione.Dispose()
            objconnessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            return_value = Nothing
            If objconnessione IsNot Nothing Then
                objconnessione.Close()
                objconnessione.Dispose()
            End If
        End Try
        Return return_value
    End Function


    ''' <summary>
    ''' Advances the counter row 61 in indici and returns the new value, or -1 on any failure.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim returnvalue As Integer
        Dim objtrans As OleDb.OleDbTransaction = Nothing
        Dim objconnessione As New OleDb.OleDbConnection()
        Try

            returnvalue = -1
            objconnessione.ConnectionString = stringa_di_connesione
            objconnessione.Open()
            ' The read and the write run in one transaction, so the increment is committed or
            ' discarded as a whole.
            objtrans = objconnessione.BeginTransaction

            Dim objcmd As New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=61"
            objcmd.Connection = objconnessione
            objcmd.CommandText = query
            objcmd.Transaction = objtrans
            Dim objdrd As OleDb.OleDbDataReader
            objdrd = objcmd.ExecuteReader
            Dim contatore As Integer = 0
            ' Assumes the row exists; if it does not, reading a field throws and the method
            ' returns -1. With numeroindice 41, contatore becomes 42.
            objdrd.Read()
            contatore = objdrd("numeroindice")
            contatore = contatore + 1
            objdrd.Close()
            objdrd = Nothing

            Dim objcmd2 As New OleDb.OleDbCommand
            ' Writes the incremented value back, so the number just returned is also the stored
            ' value that the next call will start from.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=61"
            objcmd2.Connection = objconnessione
            objcmd2.CommandText = query
            objcmd2.Transaction = objtrans
            objcmd2.ExecuteNonQuery()

            objcmd.Dispose()
            objcmd = Nothing
            objcmd2.Dispose()
            objcmd2 = Nothing

            ' The new value is returned only after this commit succeeds. Any earlier exception
            ' leaves returnvalue at -1.
            objtrans.Commit()
            objtrans.Dispose()
            objtrans = Nothing

            objconnessione.Dispose()
            objconnessione.Close()
            objconnessione = Nothing

            returnvalue = contatore

        Catch ex As Exception
            ' Rolling back leaves numeroindice unchanged, so a failed call does not use up a
            ' number.
            If objtrans IsNot Nothing Then
                objtrans.Rollback()
                objtrans.Dispose()
                objtrans = Nothing
            End If
            If objconnessione IsNot Nothing Then
                objconnessione.Close()
                objconnessione.Dispose()
                objconnessione = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "DrateZo")
            returnvalue = -1
        End Try
        Return returnvalue
    End Function

End Class
