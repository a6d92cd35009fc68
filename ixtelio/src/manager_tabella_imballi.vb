' Reads and writes the imballi table through OleDb, using the connection string passed to the
' constructor. Each public method opens and closes its own connection, and the writes run inside a
' transaction that is rolled back if anything throws. Failures are shown to the user with MsgBox
' and reported to the caller as False, Nothing or -1, not as exceptions. contatore_record returns
' the next value from row 21 of indici, or -1 on failure, and inserimento_record refuses -1 as an
' id. The shared query field is rebuilt by every method before it runs a command.
Imports System.Data.OleDb
Public Class manager_tabella_imballi
    ''' <summary>
    ''' Holds the SQL for the current command only; each method overwrites it, so no value carries
    ''' over from one call to the next.
    ''' </summary>
    Dim query As String

    Private stringa_di_connesione As String

    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates the imballi table with six columns and returns True only if the CREATE TABLE ran
    ''' without error. Any failure, such as the table already existing, closes the connection and
    ''' returns False without showing a message.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim result As Boolean = False
        Dim cn As OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand


            query = "CREATE TABLE imballi (id_imballo INTEGER PRIMARY KEY,descrizione_imballo VARCHAR(50),peso_netto DOUBLE,peso_lordo DOUBLE,tara DOUBLE,dscat MEMO)"


            cn = New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            cmd = New OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            result = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Close()
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The result is inverted: True means a required field is missing and a warning has been shown,
    ''' and False means the record may be saved. Only the first missing field is reported. An id of
    ''' 0 counts as missing, and so does an empty descrizione_imballo.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_imballi) As Boolean
        Dim rc As Boolean = False
        If obj.id_imballo = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            rc = True
            Return rc
        End If
        If obj.descrizione_imballo = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            rc = True
            Return rc
        End If
        Return rc
    End Function

    ''' <summary>
    ''' Inserts one packaging record after three checks. The required fields must be set, the id
    ''' must not be -1 (the failure value of contatore_record), and verifica_id must accept the id.
    ''' Returns True and shows the confirmation message only after the commit.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_imballi) As Boolean
        Dim result As Boolean = False
        If campi_obbligatori(obj) Then
            result = False
            Return result
        End If
        If obj.id_imballo = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            result = False
            Return result
        End If
        Dim TRS As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' The duplicate-id check and the INSERT share this transaction, so the check sees the
            ' same connection state as the write.
            TRS = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "INSERT INTO imballi (id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,dscat,fk_ivaimb,um_imb,scorta_imb,fkforn,cdlt1,bliv) VALUES (@id_imballo,@descrizione_imballo,@peso_netto,@peso_lordo,@tara,@dscat,@fk_ivaimb,@um_imb,@scorta_imb,@fkforn,@cdlt1,@bliv)"
            ' A False result from verifica_id is treated as the id already existing. The
            ' connection is closed and the method returns False without inserting anything.
            If verifica_id("imballi", "id_imballo", "", obj.id_imballo, 0, cn, TRS) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                TRS = Nothing
                cn.Close()
                cn = Nothing
                result = False
                Return result
            End If
            ' OleDb binds parameters by position, not by name, so they are added in the same order
            ' as the placeholders in the VALUES list. Concatenating with "" turns a Nothing string
            ' into an empty string before it is bound.
            aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, obj.id_imballo)
            aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, obj.descrizione_imballo & "")
            aggiungi_parametro(cmd, "@peso_netto", OleDbType.Double, obj.peso_netto)
            aggiungi_parametro(cmd, "@peso_lordo", OleDbType.Double, obj.peso_lordo)
            aggiungi_parametro(cmd, "@tara", OleDbType.Double, obj.tara)
            aggiungi_parametro(cmd, "@dscat", OleDbType.LongVarChar, obj.descrizione_sotto_imballo & "")
            aggiungi_parametro(cmd, "@fk_ivaimb", OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@um_imb", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@scorta_imb", OleDbType.Double, obj.scorta_minima)
            aggiungi_parametro(cmd, "@fkforn", OleDbType.Integer, obj.fk_fornitore)
            aggiungi_parametro(cmd, "@cdlt1", OleDbType.VarChar, obj.codice_lotto & "")
            aggiungi_parametro(cmd, "@bliv", OleDbType.Boolean, obj.blocca_aliquota)
            cmd.CommandText = query
            cmd.Transaction = TRS
            cmd.ExecuteNonQuery()
            TRS.Commit()
            cmd.Dispose()
            cmd = Nothing
            TRS.Dispose()
            TRS = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            result = True
            messaggi.conferma_inserimento()
        Catch ex As Exception
            ' Rollback runs only if the transaction was started. If cn.Open fails, TRS is still
            ' Nothing and only the connection is closed.
            If TRS IsNot Nothing Then TRS.Rollback()
            If cn IsNot Nothing Then cn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Updates every column except the key for the row whose id_imballo matches obj. It applies the
    ''' same required-field check as the insert and shows the update confirmation after the commit.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_imballi) As Boolean
        Dim result As Boolean = False
        If campi_obbligatori(obj) Then
            result = False
            Return result
        End If
        Dim TRS As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            TRS = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn

            query = "UPDATE imballi SET descrizione_imballo=@descrizione_imballo,peso_netto=@peso_netto,peso_lordo=@peso_lordo,tara=@tara,dscat=@dscat,fk_ivaimb=@fk_ivaimb,um_imb=@um_imb,scorta_imb=@scorta_imb,fkforn=@fkforn,cdlt1=@cdlt1,bliv=@bliv WHERE id_imballo=@id_imballo"


            aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, obj.descrizione_imballo & "")
            aggiungi_parametro(cmd, "@peso_netto", OleDbType.Double, obj.peso_netto)
            aggiungi_parametro(cmd, "@peso_lordo", OleDbType.Double, obj.peso_lordo)
            aggiungi_parametro(cmd, "@tara", OleDbType.Double, obj.tara)
            aggiungi_parametro(cmd, "@dscat", OleDbType.LongVarChar, obj.descrizione_sotto_imballo & "")
            aggiungi_parametro(cmd, "@fk_ivaimb", OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@um_imb", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@scorta_imb", OleDbType.Double, obj.scorta_minima)
            aggiungi_parametro(cmd, "@fkforn", OleDbType.Integer, obj.fk_fornitore)
            aggiungi_parametro(cmd, "@cdlt1", OleDbType.VarChar, obj.codice_lotto & "")
            aggiungi_parametro(cmd, "@bliv", OleDbType.Boolean, obj.blocca_aliquota)
            ' The id is added last because @id_imballo comes last in the statement, in the WHERE
            ' clause. With positional binding, moving this line would shift every value into the
            ' wrong column.
            aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, obj.id_imballo)
            cmd.CommandText = query
            cmd.Transaction = TRS
            cmd.ExecuteNonQuery()
            TRS.Commit()
            cmd.Dispose()
            cmd = Nothing
            TRS.Dispose()
            TRS = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            result = True
            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            If TRS IsNot Nothing Then TRS.Rollback()
            If cn IsNot Nothing Then cn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes the imballi row and all sottoimballo rows whose
    ''' fk_idimballo equals its id. Any answer other than No goes ahead. Both deletes share one
    ''' transaction, so either both are committed or both are rolled back.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_imballi) As Boolean
        Dim result As Boolean = False
        Dim sicurezza As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If sicurezza = MsgBoxResult.No Then
            result = False
            Return result
        End If
        Dim TRS As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            TRS = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "DELETE FROM imballi  WHERE id_imballo=@id_imballo"


            aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, obj.id_imballo)
            cmd.CommandText = query
            cmd.Transaction = TRS
            cmd.ExecuteNonQuery()
            Dim cmd1 As New OleDbCommand
            cmd1.Connection = cn
            query = "DELETE FROM sottoimballo  WHERE fk_idimballo=@fk_idimballo"


            aggiungi_parametro(cmd1, "@fk_idimballo", OleDbType.Integer, obj.id_imballo)
            cmd1.CommandText = query
            cmd1.Transaction = TRS
            cmd1.ExecuteNonQuery()
            TRS.Commit()
            cmd1.Dispose()
            cmd1 = Nothing
            cmd.Dispose()
            cmd = Nothing
            TRS.Dispose()
            TRS = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            result = True
        Catch ex As Exception
            If TRS IsNot Nothing Then TRS.Rollback()
            If cn IsNot Nothing Then cn.Close()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the list of packaging records with stock totals, optionally filtered by description
    ''' and by stock below the minimum. The result is Nothing, not an empty list, when the query
    ''' returns no rows or fails.
    ''' </summary>
    Function elenco_record(ByVal obj As tabella_imballi) As List(Of tabella_imballi)
        Dim result As List(Of tabella_imballi) = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            ' The LEFT JOIN with magazzino keeps packaging that has no movements. For such rows
            ' the SUM expressions yield Null, which the reads below turn into 0. GIAC is loaded
            ' minus unloaded collic/collis, and GIAC1 does the same with caricoimb/scaricoimb.
            query = "SELECT id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,scorta_imb,SUM(collic)-SUM(collis) AS GIAC,SUM(caricoimb)-SUM(scaricoimb) AS GIAC1,um_imb,anagrafica.denominazione AS dnanag FROM (imballi  LEFT JOIN magazzino ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN anagrafica ON anagrafica.id_anagrafica=imballi.fkforn"
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = cn


            ' The WHERE clause must be appended before the GROUP BY text. The search text is
            ' wrapped in wildcards, so "box" becomes "%box%" and matches any description that
            ' contains it.
            If obj.descrizione_imballo <> "" Then
                query &= " WHERE descrizione_imballo LIKE @descrizione_imballo"
                aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, "%" & obj.descrizione_imballo & "%")
            End If
            query &= " GROUP BY id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,scorta_imb,um_imb,anagrafica.denominazione"


            cmd.CommandText = query
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                result = New List(Of tabella_imballi)
                While dr.Read
                    Dim rc As New tabella_imballi
                    With rc
                        .id_imballo = dr.Item("id_imballo")
                        .descrizione_imballo = dr.Item("descrizione_imballo").ToString
                        .peso_netto = dr.Item("peso_netto")
                        .peso_lordo = dr.Item("peso_lordo")
                        ' IsNumeric rejects the DBNull returned for empty columns, so those fields
                        ' fall back to 0 instead of throwing on conversion.
                        If IsNumeric(dr.Item("tara")) Then .tara = dr.Item("tara") Else .tara = 0
                        If IsNumeric(dr.Item("scorta_imb")) Then .scorta_minima = dr.Item("scorta_imb") Else .scorta_minima = 0
                        If IsNumeric(dr.Item("GIAC")) Then .giacenza = dr.Item("GIAC") Else .giacenza = 0
                        If IsNumeric(dr.Item("GIAC1")) Then .giacenza_1 = dr.Item("GIAC1") Else .giacenza_1 = 0
                        .um = dr.Item("um_imb").ToString
                        .descrizione_fornitore = dr.Item("dnanag").ToString
                    End With
                    ' With abilita_sottoscorta set, only rows whose stock is below the minimum are
                    ' kept. For example, giacenza 3 against scorta_minima 5 is added, while 5
                    ' against 5 is skipped.
                    If obj.abilita_sottoscorta = False Then
                        result.Add(rc)
                    Else
                        If rc.giacenza < rc.scorta_minima Then
                            result.Add(rc)
                        End If
                    End If

                End While
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Loads the full record for obj.id_imballo, including the VAT code and description and the
    ''' supplier name from the joined tables. Returns Nothing when no row has that id or when the
    ''' query fails.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_imballi) As tabella_imballi
        Dim result As tabella_imballi = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try

            query = "SELECT id_imballo,descrizione_imballo,peso_netto,peso_lordo,tara,dscat,fk_ivaimb,um_imb,scorta_imb,aliquote_iva.codice_iva AS cdiva,aliquote_iva.descrizione_iva AS dsiva,fkforn,anagrafica.denominazione AS dnanag,cdlt1,bliv FROM (imballi  LEFT JOIN aliquote_iva ON aliquote_iva.id_iva=imballi.fk_ivaimb) LEFT JOIN anagrafica ON anagrafica.id_anagrafica=imballi.fkforn WHERE id_imballo=@id_imballo"
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@id_imballo", OleDbType.Integer, obj.id_imballo)
            cmd.Connection = cn
            cmd.CommandText = query
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                Dim rc As New tabella_imballi
                With rc
                    .id_imballo = dr.Item("id_imballo")
                    .descrizione_imballo = dr.Item("descrizione_imballo").ToString
                    ' Numeric columns that may be Null fall back to 0, while text columns go
                    ' through ToString, which gives an empty string for DBNull.
                    If IsNumeric(dr.Item("peso_netto")) Then .peso_netto = dr.Item("peso_netto") Else .peso_netto = 0
                    If IsNumeric(dr.Item("peso_lordo")) Then .peso_lordo = dr.Item("peso_lordo") Else .peso_lordo = 0
                    If IsNumeric(dr.Item("tara")) Then .tara = dr.Item("tara") Else .tara = 0
                    .descrizione_sotto_imballo = dr.Item("dscat").ToString
                    If IsNumeric(dr.Item("fk_ivaimb")) Then .fk_iva = dr.Item("fk_ivaimb") Else .fk_iva = 0
                    If IsNumeric(dr.Item("scorta_imb")) Then .scorta_minima = dr.Item("scorta_imb") Else .scorta_minima = 0
                    .um = dr.Item("um_imb").ToString
                    .descrizione_iva = dr.Item("dsiva").ToString
                    .codice_iva = dr.Item("cdiva").ToString
                    If IsNumeric(dr.Item("fkforn")) Then .fk_fornitore = dr.Item("fkforn") Else .fk_fornitore = 0
                    .descrizione_fornitore = dr.Item("dnanag").ToString
                    .codice_lotto = dr.Item("cdlt1").ToString
                    .blocca_aliquota = dr.Item("bliv")
                End With
                result = rc
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads numeroindice from row 21 of indici, adds one, writes the new value back and returns
    ''' it. The read and the write share one transaction, so a failure between them leaves the
    ''' stored value unchanged. For example, a stored 41 becomes 42 and 42 is returned. Any
    ''' exception rolls back and returns -1.
    ''' </summary>
    Function contatore_record() As Integer
        Dim contatore As Integer = 0
        Dim trs As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            ' Starts at -1 so that the value already means failure before the first database call.
            contatore = -1
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trs = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=21"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = trs
            dr = cmd.ExecuteReader
            contatore = 0
            dr.Read()
            contatore = dr.Item("numeroindice")
            contatore = contatore + 1
            dr.Close()
            dr = Nothing
            Dim cmd1 As New OleDbCommand
            ' The incremented value is written into the UPDATE text directly as a number, inside
            ' the same transaction as the read.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=21"
            cmd1.Connection = cn
            cmd1.CommandText = query
            cmd1.Transaction = trs
            cmd1.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd1.Dispose()
            cmd1 = Nothing
            trs.Commit()
            trs.Dispose()
            trs = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            Return contatore
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If trs IsNot Nothing Then
                trs.Rollback()
                trs.Dispose()
                trs = Nothing
            End If
            If cn IsNot Nothing Then cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return -1
        End Try
        Return contatore
    End Function

    ''' <summary>
    ''' Sets objrc.giacenza to loaded minus unloaded colli from magazzino, using an already open
    ''' connection supplied by the caller. When the packaging has no movements, the value is left
    ''' unchanged. When the query throws, a message is shown and the value is set to 0.
    ''' </summary>
    Private Sub giacenza(ByRef objrc As tabella_imballi, ByVal c As OleDbConnection)
        Try
            query = "SELECT fkimballo,SUM(collic)-SUM(collis) AS GIAC FROM magazzino WHERE fkimballo=" & objrc.id_imballo
            query &= " GROUP BY fkimballo"
            Dim cmd As New OleDbCommand
            cmd.Connection = c
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                With objrc
                    .giacenza = dr.Item("GIAC")
                End With
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            objrc.giacenza = 0
        End Try
    End Sub
End Class
