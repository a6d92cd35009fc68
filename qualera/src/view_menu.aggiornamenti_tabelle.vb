' Brings the database behind stringa_di_connesione up to the schema the rest of the form expects:
' it adds columns, changes one column's type and length, inserts two document types and creates
' tables, with one small step per private method of view_menu. Each schema step opens its own
' OleDbConnection, runs one or more ALTER TABLE statements written with Jet SQL type names, and
' closes the connection on both the success path and the catch path. A statement that throws, for
' instance because the column is already there, is absorbed, so a step can be repeated. The
' methods share only the connection string, and the order they run in is decided by the caller.
Imports ixtelio
Imports System.Data.OleDb
Imports System.Deployment.Application
Imports Microsoft.Win32
Imports Ionic.Zip

Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a connection, starts a transaction on it and closes the connection again without
    ''' running any command, so nothing is written to the schema or data.
    ''' </summary>
    Private Sub configura_database()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim trans As OleDbTransaction = conn.BeginTransaction
        conn.Close()
        conn = Nothing
    End Sub

    ''' <summary>
    ''' Adds the YESNO column solologo to azienda. Open runs before the Try, so a connection failure
    ''' is not caught here and reaches the caller; only failures of the ALTER itself are absorbed.
    ''' </summary>
    Private Sub aggiornamento_az_recupero1()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        ' Every ALTER step below repeats this shape: the command runs inside the Try, and both
        ' paths close and release the connection, so no connection stays open after a failed
        ' statement.
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN solologo YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds provd as a 50-character text column to azienda; the catch also covers a rerun in which
    ''' the column already exists.
    ''' </summary>
    Private Sub aggironamento_az_recupero2()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN provd VARCHAR(50)"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the YESNO flag dsctgc to azienda.
    ''' </summary>
    Private Sub aggironamento_az_recupero3()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN dsctgc YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds utilecedi to azienda as a DOUBLE, a floating-point number column.
    ''' </summary>
    Private Sub aggironamento_az_recupero4()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN utilecedi DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds miocod, a 50-character text column, to azienda.
    ''' </summary>
    Private Sub aggironamento_az_recupero5()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN miocod VARCHAR(50)"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs two statements on one connection. If the first throws, the catch skips the dscmr1
    ''' statement, so that column is left out on that run.
    ''' </summary>
    Private Sub aggironamento_az_recupero6()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            ' A single ALTER adds two columns separated by a comma, so an error on this statement
            ' also prevents the dscmr1 step that follows.
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN usacontsian YESNO,ncontsian VARCHAR(50)"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Runs only after the two-column statement above has succeeded, because any exception
            ' jumps straight to the catch.
            sql = "ALTER TABLE azienda ADD COLUMN dscmr1 VARCHAR(250)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds dscmr1 on its own, so the column appears even when the combined statement in
    ''' aggironamento_az_recupero6 failed before it got there; if the column already exists, the
    ''' ALTER throws and is absorbed.
    ''' </summary>
    Private Sub aggironamento_az_recupero7()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String
            Dim cmd As OleDbCommand

            sql = "ALTER TABLE azienda ADD COLUMN dscmr1 VARCHAR(250)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the YESNO column predr to registro_movimenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_registro_movimenti()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE registro_movimenti ADD COLUMN predr YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other steps, this one changes an existing column instead of adding one, and it
    ''' can be rerun because setting the same type again is not an addition.
    ''' </summary>
    Private Sub aggiornamento_tabella_righe_documenti()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            ' ALTER COLUMN redefines descrizione_iva as VARCHAR(250); existing values keep their
            ' text as long as they fit the new length.
            Dim sql As String = "ALTER TABLE righe_documenti ALTER COLUMN descrizione_iva VARCHAR(250)"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the free-text column annt to nomeclatore_sian.
    ''' </summary>
    Private Sub aggiornamento_tabella_nomeclatore()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            ' MEMO is the Jet long-text type, so annt has no 250-character limit like the VARCHAR
            ' columns.
            Dim sql As String = "ALTER TABLE nomeclatore_sian ADD COLUMN annt MEMO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds four columns to anagrafica in two statements on one connection. The second statement
    ''' adds three MEMO columns at once, and if it throws, none of its work is reported.
    ''' </summary>
    Private Sub aggiornamento_tabella_anagrafica()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE anagrafica ADD COLUMN dsdi VARCHAR(250)"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            esegui_comando_schema(cmd)
            cmd = Nothing

            ' Runs whether or not the dsdi statement above succeeded, since its failure is
            ' caught on its own.
            sql = "ALTER TABLE anagrafica ADD COLUMN email_acq MEMO,email_vend MEMO,indagg MEMO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds three YESNO flags to azienda in one statement; if that statement throws, the catch is
    ''' the only outcome and nothing later in the method runs.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN commerciante YESNO,confezionatore YESNO,frantoiano YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the YESNO column usapziv to tipi_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_tipo_documento()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE tipi_documenti ADD COLUMN usapziv YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds decimali to azienda as an INTEGER column.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_1()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN decimali INTEGER"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds usadi and pagato to testata_documenti on a shared connection. The pagato statement is
    ''' the one whose exception ends the method through the catch.
    ''' </summary>
    Private Sub aggiornamento_tabella_testata_documenti()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE testata_documenti ADD COLUMN usadi YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            esegui_comando_schema(cmd)
            cmd = Nothing

            ' Still attempted when adding usadi throws, because that statement is caught on its own.
            sql = "ALTER TABLE testata_documenti ADD COLUMN pagato YESNO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Inserts two fixed document types through manager_tabella_tipo_documenti, which works from
    ''' the connection string, so no connection is opened here. Any exception is swallowed, and one
    ''' raised by the first insert also skips the second.
    ''' </summary>
    Private Sub aggiungi_documento_autofattura()
        Try
            Dim docd As New tabella_tipo_documenti
            ' A single tabella_tipo_documenti object is filled and inserted, then every field is
            ' set again and the same object is inserted a second time.
            Dim mgr As New manager_tabella_tipo_documenti(stringa_di_connesione)
            With docd
                ' The fixed ids 12 and 13 are written explicitly, so running this step a second
                ' time tries to insert the same keys again; whatever inserimento_record then
                ' raises is swallowed.
                .id_tipodocumento = 12
                .descrizione_documento = "Autofattura"
                .numero_documento = 0
                .scarico = False
                .magazzino = False
                .carico = False
                .lettera = ""
                .file_report = "fattura"
                .clienti = True
            End With
            mgr.inserimento_record(docd)

            ' Each field is assigned again, not only the ones that change, so nothing from the
            ' Autofattura values carries over into the second record.
            With docd
                .id_tipodocumento = 13
                .descrizione_documento = "Ricevuta di pagamento"
                .numero_documento = 0
                .scarico = False
                .magazzino = False
                .carico = False
                .lettera = ""
                .file_report = "Ricevuta"
                .clienti = True
            End With
            ' The second insert happens only if the first returned without an exception.
            mgr.inserimento_record(docd)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds three YESNO flags to the magazzino table in one statement.
    ''' </summary>
    Private Sub aggiornamento_tabella_movimenti_magazzino()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN ivato YESNO,pagato YESNO,fatturato YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the YESNO column ppred to aspetto; causali, porto and trasporti receive the same column
    ''' through the next three methods.
    ''' </summary>
    Private Sub aggiornamento_tabella_aspetto()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE aspetto ADD COLUMN ppred YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds ppred to causali, using the same pattern as the aspetto step.
    ''' </summary>
    Private Sub aggiornamento_tabella_causale()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE causali ADD COLUMN ppred YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds ppred to porto.
    ''' </summary>
    Private Sub aggiornamento_tabella_porto()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE porto ADD COLUMN ppred YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds ppred to trasporti.
    ''' </summary>
    Private Sub aggiornamento_tabella_trasporto()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE trasporti ADD COLUMN ppred YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the YESNO flag prezzo_ivato to azienda.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda1()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN prezzo_ivato YESNO"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds pedane as a DOUBLE column to righe_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_righe_documenti1()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE righe_documenti ADD COLUMN pedane DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds tara as a DOUBLE column to imballi.
    ''' </summary>
    Private Sub aggiornamento_tabella_imballo()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE imballi ADD COLUMN tara DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds pesopedana as a DOUBLE column to azienda.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda2()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN pesopedana DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds pspedana as a DOUBLE column to testata_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_testata_documenti1()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim sql As String = "ALTER TABLE testata_documenti ADD COLUMN pspedana DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Creates the agenti table through its manager, then links anagrafica to it with new columns.
    ''' The connection opened here is used only for the ALTER.
    ''' </summary>
    Private Sub aggiornamento_tabella_agenti_integrazione_anagrafica()
        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            ' The manager receives the connection string rather than conn, and an exception from
            ' crea_tabella jumps to the catch, so in that case the anagrafica columns are not
            ' added.
            Dim mgr As New manager_tabella_agenti(stringa_di_connesione)
            mgr.crea_tabella()
            mgr = Nothing

            ' fkagente is an INTEGER column meant to hold an agent key, and it is added in the
            ' same statement as plafon; the statement defines no constraint, only the columns.
            Dim sql As String = "ALTER TABLE anagrafica ADD COLUMN fkagente INTEGER,plafon DOUBLE"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Creates three tables through their managers, in a fixed order, without opening a connection
    ''' here. Any exception is swallowed and stops the remaining creations.
    ''' </summary>
    Private Sub aggiornamento_tabella_frutti_pendenti()
        Try
            Dim managerd As New manager_tabella_testata_fondi(stringa_di_connesione)
            managerd.crea_tabella()
            managerd = Nothing

            ' Runs only if the testata_fondi creation above returned without throwing.
            Dim manager1 As New manager_tabella_righe_fondi(stringa_di_connesione)
            manager1.crea_tabella()
            manager1 = Nothing


            ' Last of the three creations, so it is reached only when both earlier crea_tabella
            ' calls succeeded.
            Dim manager As New manager_tabella_fondi(stringa_di_connesione)
            manager.crea_tabella()
            manager = Nothing
        Catch ex As Exception

        End Try
    End Sub
End Class
