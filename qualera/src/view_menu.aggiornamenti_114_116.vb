Imports System.Data.OleDb

Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the seventeen zero-rate codes N2.1–N2.2, N3.1–N3.6 and N6.1–N6.9 to aliquote_iva with
    ''' consecutive ids, moves the index row forward and records upgrade 114, all in one
    ''' transaction. Returns True only once the commit is reached. On any error inside the Try,
    ''' everything is rolled back, the message is shown and False is returned.
    ''' </summary>
    Private Function aggiornamento_114() As Boolean
        ' The function's own name is the result variable. It starts False, becomes True only after
        ' the commit and close succeed, and is what the final Return hands back, so every path
        ' through the Catch yields False.
        aggiornamento_114 = False

        ' Opening the connection and starting the transaction are outside the Try, so a failure
        ' there propagates to the caller instead of returning False.
        Dim oleDbCon2 As New OleDbConnection(stringa_di_connesione)
        ' The connection string comes from the class-level stringa_di_connesione. This one
        ' connection is shared by every command below and is closed on both the success and the
        ' failure path.
        oleDbCon2.Open()
        Dim sql2 As String
        Dim oleDbTran2 As OleDbTransaction
        ' From here on every command on oleDbCon2 must carry oleDbTran2. Nothing written inside it
        ' is made permanent until the Commit near the end of the Try.
        oleDbTran2 = oleDbCon2.BeginTransaction
        Try
            Dim ultimoid1 As OleDbCommand
            ' MAX is read once, inside the same transaction, and the seventeen inserts then count
            ' up from it without reading the table again. Gaps below the highest id are left as
            ' they are; the new block always starts above it.
            ultimoid1 = New OleDbCommand("SELECT MAX(id_iva) AS idiv FROM aliquote_iva", oleDbCon2)
            ' While a local transaction is pending on the connection, OleDb refuses to run a
            ' command that is not enlisted in it, so every command here gets the transaction set.
            ultimoid1.Transaction = oleDbTran2
            ' ExecuteScalar returns the first column of the first row. An aggregate without GROUP
            ' BY yields exactly one row, so the result is either a number or DBNull, never an
            ' empty result.
            Dim numero_ As Object = ultimoid1.ExecuteScalar
            ultimoid1 = Nothing

            ' Throughout the inserts nuovoiddif holds the id of the row about to be written, not
            ' the last id used. It is incremented before each insert after the first.
            Dim nuovoiddif As Integer
            ' On an empty table MAX returns DBNull, which IsNumeric rejects, so numbering starts
            ' at 1. Example: with a highest id of 40, N2.1 gets 41 and N6.9, the seventeenth row,
            ' gets 57.
            If IsNumeric(numero_) Then
                ' CInt runs only after IsNumeric has accepted the value, so it never receives
                ' DBNull.
                nuovoiddif = CInt(numero_)
                nuovoiddif = nuovoiddif + 1
            Else
                ' With an empty aliquote_iva, N2.1 gets id 1, N6.9 gets 17 and the index row is
                ' later set to 18.
                nuovoiddif = 1
            End If
            ultimoid1 = Nothing

            ' OleDb matches parameters to placeholders by position, not by name, so the parameters
            ' must be added in the same order as the column list.
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            ' A fresh command is built for every row so that each carries exactly its own seven
            ' parameters. Reusing one command without clearing its Parameters would stack a second
            ' set behind the first, and the positional placeholders would bind to the old values.
            Dim oleDbCom2 As New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            ' The id passed is the value computed from MAX, 41 in the running example where the
            ' previous highest id is 40.
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N2.1")
            ' Every code added here has rate 0; only the code and the description change from row
            ' to row.
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non soggette ad IVA ai sensi degli artt. da 7 a 7-septies del DPR 633/72")
            ' pred, reparto and dit get the same values in all seventeen rows: False, an empty
            ' string and False. The new codes therefore differ from one another only in id, code
            ' and description.
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            ' A failure here throws straight to the Catch. No later row is attempted, and the rows
            ' already inserted are undone by the rollback.
            oleDbCom2.ExecuteNonQuery()
            ' Setting the variable to Nothing only drops the reference; the next block assigns a
            ' new command to the same variable.
            oleDbCom2 = Nothing

            ' Each further row takes the next id, so the seventeen rows fill one unbroken block
            ' after the previous highest id.
            nuovoiddif = nuovoiddif + 1
            ' The SQL text is the same for every row; only the bound values change.
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' N2.2 takes the second id of the block, 42 when the previous highest id is 40.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N2.2")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non soggette - altri casi")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            ' Every block repeats the same pattern: bump the id, build a new command on the shared
            ' connection and transaction, bind the seven values, execute. To add a code, copy a
            ' whole block with its increment; the index update at the end then follows without
            ' further change.
            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' The N3 group starts here. With a previous highest id of 40, N3.1 gets 43 and the
            ' group runs to N3.6 at 48.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.1")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - esportazioni")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.2")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - cessioni intracomunitarie")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' N3.3 is the fifth row of the block, 45 in the running example.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.3")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - cessioni verso San Marino")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.4")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - operazioni assimilate alle cessioni all'esportazione")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' N3.5 gets 47 in the running example; one more increment brings N3.6 to 48.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.5")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - a seguito di dichiarazioni d'intento")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N3.6")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "non imponibili - altre operazioni che non concorrono alla formazione del plafond")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' The N6 group starts here. In the running example N6.1 gets 49, and the nine N6 codes
            ' take 49 to 57.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.1")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - cessione di rottami e altri materiali di recupero")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.2")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - cessione di oro e argento puro")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.3")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - subappalto nel settore edile")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' N6.4 is the twelfth row of the block, 52 in the running example.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.4")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - cessione di fabbricati")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.5")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - cessione di telefoni cellulari")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.6")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - cessione di prodotti elettronici")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.7")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - prestazioni comparto edile e settori connessi")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.8")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - operazioni settore energetico")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            nuovoiddif = nuovoiddif + 1
            sql2 = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            aggiungi_parametro(oleDbCom2, "@id_iva", OleDbType.Integer, nuovoiddif)
            ' N6.9 is the seventeenth and last row. After this insert nuovoiddif equals the
            ' previous highest id plus 17, which is 57 in the running example.
            aggiungi_parametro(oleDbCom2, "@codice_iva", OleDbType.VarChar, "N6.9")
            aggiungi_parametro(oleDbCom2, "@iva", OleDbType.Double, 0)
            aggiungi_parametro(oleDbCom2, "@descrizione_iva", OleDbType.VarChar, "inversione contabile - altri casi")
            aggiungi_parametro(oleDbCom2, "@pred", OleDbType.Boolean, False)
            aggiungi_parametro(oleDbCom2, "@reparto", OleDbType.VarChar, "")
            aggiungi_parametro(oleDbCom2, "@dit", OleDbType.Boolean, False)
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            ' After the last insert, nuovoiddif holds the last id used, so one more increment
            ' stores the first free id. Example: highest id 40 before, rows 41 to 57 inserted,
            ' index set to 58.
            nuovoiddif = nuovoiddif + 1
            ' The value is a locally computed Integer concatenated into the text. The idindice 2
            ' row is the one kept in step with the aliquote_iva ids.
            sql2 = "UPDATE indici SET numeroindice=" & nuovoiddif & " WHERE idindice=2"
            oleDbCom2 = New OleDbCommand
            oleDbCom2.Connection = oleDbCon2
            oleDbCom2.Transaction = oleDbTran2
            oleDbCom2.CommandText = sql2
            ' If no indici row has idindice 2, the UPDATE changes nothing and raises no error. The
            ' upgrade then still commits with the seventeen rows inserted.
            oleDbCom2.ExecuteNonQuery()
            oleDbCom2 = Nothing

            ' The marker is written in the same transaction as the rows, so the codes and the
            ' marker commit or roll back together. A failed marker insert also undoes all
            ' seventeen rows and the index update.
            sql2 = "INSERT INTO aggiornamenti (id,descrizione) VALUES(114,'AGG114')"
            ' The connection is passed in the constructor, but the transaction still has to be
            ' assigned on the next line, as for every other command in this method.
            Dim oleDbComagg As New OleDbCommand(sql2, oleDbCon2)
            oleDbComagg.Transaction = oleDbTran2
            oleDbComagg.ExecuteNonQuery()
            oleDbComagg = Nothing
            ' Commit makes the rows, the index change and marker 114 permanent at once. Every step
            ' before it can still be undone by the rollback in the Catch.
            oleDbTran2.Commit()

            oleDbTran2 = Nothing
            oleDbCon2.Close()
            oleDbCon2 = Nothing

            ' A caller that receives True can rely on marker 114 having been committed, because
            ' this assignment follows the Commit and the Close.
            aggiornamento_114 = True

        Catch ex As Exception
            ' Rolling back removes every row inserted so far and the index change, so no partial
            ' set of codes is left behind.
            oleDbTran2.Rollback()
            oleDbTran2 = Nothing
            ' The error text is shown before the connection is closed, and the function then falls
            ' through to return False. The exception is not rethrown, so the caller learns of the
            ' failure only from the result.
            MsgBox(ex.Message)
            ' Closing here releases the connection on the failure path, matching the close after
            ' Commit on the success path.
            oleDbCon2.Close()
            oleDbCon2 = Nothing
        End Try

        ' Reached from both branches: True after a commit, False after a rollback.
        Return aggiornamento_114
    End Function

    ''' <summary>
    ''' Adds the Boolean nascondi column to aliquote_iva and records upgrade 115 in one transaction.
    ''' This must run before upgrade 116, whose updates refer to nascondi.
    ''' </summary>
    Private Function aggiornamento_115() As Boolean
        ' The result follows the same pattern as upgrade 114: False unless the commit below is
        ' reached.
        aggiornamento_115 = False

        Dim oleDbCon2 As New OleDbConnection(stringa_di_connesione)
        ' As in upgrade 114, opening the connection and starting the transaction happen outside
        ' the Try. A failure there propagates to the caller instead of producing False.
        oleDbCon2.Open()
        Dim sql2 As String
        Dim oleDbTran2 As OleDbTransaction
        oleDbTran2 = oleDbCon2.BeginTransaction
        Try
            ' YESNO is the Access DDL name for a Boolean column.
            Dim cmd As New OleDbCommand("ALTER TABLE aliquote_iva ADD COLUMN nascondi YESNO", oleDbCon2)
            cmd.Transaction = oleDbTran2
            ' If aliquote_iva already has a nascondi column, Access rejects the ALTER. Control
            ' then goes to the Catch, marker 115 is not written and the function returns False.
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' The marker shares the transaction with the column change, so it is recorded only if
            ' the commit is reached.
            sql2 = "INSERT INTO aggiornamenti (id,descrizione) VALUES(115,'AGG115')"
            Dim oleDbComagg4 As New OleDbCommand(sql2, oleDbCon2)
            oleDbComagg4.Transaction = oleDbTran2
            oleDbComagg4.ExecuteNonQuery()
            oleDbComagg4 = Nothing
            ' Commit is the single point where the new column and marker 115 are both kept.
            oleDbTran2.Commit()

            oleDbTran2 = Nothing
            oleDbCon2.Close()
            oleDbCon2 = Nothing

            ' True is set only after the commit and the close, so it signals that marker 115 is
            ' stored.
            aggiornamento_115 = True

        Catch ex As Exception
            oleDbTran2.Rollback()
            oleDbTran2 = Nothing
            ' The failure reaches the caller only through this message and the False result; the
            ' exception itself is swallowed.
            MsgBox(ex.Message)
            oleDbCon2.Close()
            oleDbCon2 = Nothing
        End Try

        ' Returns True after a commit and False after a rollback, as in the other upgrades.
        Return aggiornamento_115
    End Function

    ''' <summary>
    ''' Hides the generic codes N2, N3 and N6, whose detailed variants upgrade 114 adds. It needs
    ''' the nascondi column from upgrade 115; without it the first UPDATE fails and everything here
    ''' is rolled back.
    ''' </summary>
    Private Function aggiornamento_116() As Boolean
        ' The result starts False and becomes True only once the commit and close below are
        ' reached.
        aggiornamento_116 = False

        Dim oleDbCon2 As New OleDbConnection(stringa_di_connesione)
        ' Opening and BeginTransaction sit outside the Try, so a failure in either propagates
        ' rather than returning False.
        oleDbCon2.Open()
        Dim sql2 As String
        Dim oleDbTran2 As OleDbTransaction
        oleDbTran2 = oleDbCon2.BeginTransaction
        Try
            ' The match is exact, so the detailed codes such as N2.1 are not hidden. A code that
            ' is absent simply updates no rows and raises no error.
            Dim c As New OleDbCommand("UPDATE aliquote_iva SET nascondi=true WHERE codice_iva='N2'", oleDbCon2)
            c.Transaction = oleDbTran2
            ' ExecuteNonQuery returns the number of changed rows, but the count is not checked.
            ' Zero matches is treated the same as a successful hide.
            c.ExecuteNonQuery()
            c = Nothing
            ' Each generic code gets its own command. The three updates touch disjoint rows, so
            ' their order among themselves does not change the outcome.
            Dim ca As New OleDbCommand("UPDATE aliquote_iva SET nascondi=true WHERE codice_iva='N3'", oleDbCon2)
            ca.Transaction = oleDbTran2
            ca.ExecuteNonQuery()
            ca = Nothing
            ' After this update N2, N3 and N6, where present, have nascondi set to true. The codes
            ' from N2.1 to N6.9 keep whatever nascondi already held.
            Dim caa As New OleDbCommand("UPDATE aliquote_iva SET nascondi=true WHERE codice_iva='N6'", oleDbCon2)
            caa.Transaction = oleDbTran2
            caa.ExecuteNonQuery()
            caa = Nothing

            ' The marker commits only together with the three updates, so a failure in any of them
            ' leaves upgrade 116 unrecorded.
            sql2 = "INSERT INTO aggiornamenti (id,descrizione) VALUES(116,'AGG116')"
            Dim oleDbComagg5 As New OleDbCommand(sql2, oleDbCon2)
            oleDbComagg5.Transaction = oleDbTran2
            oleDbComagg5.ExecuteNonQuery()
            oleDbComagg5 = Nothing
            ' Commit keeps the three updates and marker 116 together. Any earlier failure leaves
            ' both the data and the marker unchanged.
            oleDbTran2.Commit()

            oleDbTran2 = Nothing
            oleDbCon2.Close()
            oleDbCon2 = Nothing

            ' True is reached only after Commit and Close have both run without throwing.
            aggiornamento_116 = True

        Catch ex As Exception
            oleDbTran2.Rollback()
            oleDbTran2 = Nothing
            ' As in the other upgrades, the message is shown and the exception goes no further.
            ' The function then returns False.
            MsgBox(ex.Message)
            oleDbCon2.Close()
            oleDbCon2 = Nothing
        End Try

        ' Returns True after a commit and False after a rollback.
        Return aggiornamento_116
    End Function

End Class
