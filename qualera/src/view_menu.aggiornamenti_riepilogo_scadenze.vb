' Upgrades the schema of a database reached through OleDb, using Jet/Access-dialect SQL (MEMO and
' YESNO types), so that tables gain the columns and rows the rest of the program reads. Each
' Private Sub opens its own connection from stringa_di_connesione, runs its ALTER TABLE, CREATE
' TABLE or INSERT statements in order, then closes the connection; none returns a value or reports
' failure to the caller. Any exception inside a Try stops the method's remaining statements and is
' discarded after the connection is closed. Adding a column that already exists raises an error,
' so on a database where one change is already present, every later statement in the same method
' is skipped. No transaction is used, so statements that ran before a failure stay applied.
' Variants 1 to 13 of aggiornamento_tabella_riepilogo_scadenze each run one statement of the
' combined routine on a separate connection, so each outcome is independent of the others.
Imports System.Data.OleDb
Imports ixtelio
Imports licenza


Partial Public Class view_menu
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds colli1 to righe_documenti and converts descrizione_articolo to MEMO in righe_documenti
    ''' and in magazzino. The ADD COLUMN runs first, so once colli1 exists both MEMO conversions are
    ''' skipped on every later call.
    ''' </summary>
    Private Sub aggiornamento_tabella_righe_doc_dsarticolo()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        ' Open sits before the Try, so a connection that cannot be opened raises to the caller
        ' instead of being caught below.
        conn.Open()
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Try

            Dim sql As String = "ALTER TABLE righe_documenti ADD COLUMN colli1 DOUBLE"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()

            ' Changes the existing column's type in place rather than adding a column; it is
            ' reached only if the colli1 addition above did not throw.
            sql = "ALTER TABLE righe_documenti ALTER COLUMN descrizione_articolo MEMO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()


            ' A second command object on the same open connection; nothing here depends on it
            ' being distinct from cmd.
            Dim sql1 As String = "ALTER TABLE magazzino ALTER COLUMN descrizione_articolo MEMO"
            cmd1 = New OleDbCommand(sql1, conn)
            cmd1.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds pathsian to azienda and then, only if that statement succeeds, builds a
    ''' manager_tabella_invio_sian from the connection string and calls its crea_tabella.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_pthsian()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try

            Dim sql As String = "ALTER TABLE azienda ADD COLUMN pathsian VARCHAR(250)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing

            ' The manager receives the connection string rather than conn, which is already closed
            ' at this point. If pathsian already exists, the exception above skips this step
            ' entirely.
            Dim manager_sia As New manager_tabella_invio_sian(stringa_di_connesione)
            manager_sia.crea_tabella()

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Adds both ussian and passian to azienda in a single statement.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_suer_passian()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try


            Dim sql As String = "ALTER TABLE azienda ADD COLUMN ussian VARCHAR(50),passian VARCHAR(50)"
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
    ''' Runs two separate ADD COLUMN statements, formcod first and then decimali_qta. For example,
    ''' on a database that already has formcod, the first statement throws and decimali_qta is never
    ''' attempted.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_decimali_qta()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try


            Dim sql As String = "ALTER TABLE azienda ADD COLUMN formcod VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE azienda ADD COLUMN decimali_qta INTEGER"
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
    ''' Converts descrizione_annotazione to MEMO in annotazioni_documenti and then in
    ''' annotazioni_rigo. The second conversion runs only if the first does not throw.
    ''' </summary>
    Private Sub aggiornamento_tabella_annotazioni_rigo_doc()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Try

            Dim sql As String = "ALTER TABLE annotazioni_documenti ALTER COLUMN descrizione_annotazione MEMO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()

            Dim sql1 As String = "ALTER TABLE annotazioni_rigo ALTER COLUMN descrizione_annotazione MEMO"
            cmd1 = New OleDbCommand(sql1, conn)
            cmd1.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the INTEGER column fkfd to magazzino in a single statement, so the Catch only guards
    ''' this one change and the close.
    ''' </summary>
    Private Sub aggiornamento_tabella_movimenti_magazzino1()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN fkfd INTEGER"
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
    ''' Changes the declared size of azienda.sottointestazione in place instead of adding a new
    ''' column.
    ''' </summary>
    Private Sub aggiornamento_tabella_azeienda_modifica_sottoint()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ALTER COLUMN sottointestazione VARCHAR(250)"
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
    ''' Adds the INTEGER column copie to tipi_documenti, not to azienda.
    ''' </summary>
    Private Sub aggiornamento_tabella_azeienda_modifica_1()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE tipi_documenti ADD COLUMN copie INTEGER"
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
    ''' Adds cartaint to azienda as YESNO, the Jet boolean type.
    ''' </summary>
    Private Sub aggiornamento_tabella_azeienda_modifica_2()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN cartaint YESNO"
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
    ''' Adds the text column bndo to azienda.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_bndo()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN bndo VARCHAR(50)"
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
    ''' Adds rgfisc as text and nmfe as INTEGER to azienda in one statement.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_fe()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN rgfisc VARCHAR(50),nmfe INTEGER"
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
    ''' Adds the YESNO flag molite to magazzino.
    ''' </summary>
    Private Sub aggiornamento_tabella_movimenti_molitura()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN molite YESNO"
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
    ''' Runs three statements across magazzino, recipienti and anagrafica, in that order. If
    ''' magazzino already has idltrec, neither recipienti.idltrec1 nor anagrafica.cfe is attempted.
    ''' </summary>
    Private Sub aggiornamento_tabella_movimenti_anagrafica()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand

        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN idltrec VARCHAR(50),idltrecdest VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing


            ' Reached only after the magazzino statement succeeds; this statement in turn gates
            ' the anagrafica one.
            sql = "ALTER TABLE recipienti ADD COLUMN idltrec1 VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE anagrafica ADD COLUMN cfe VARCHAR(50)"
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
    ''' Adds five VARCHAR(50) columns to azienda in a single statement.
    ''' </summary>
    Private Sub aggiornamento_tabella_azienda_fat_elet()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN pivafe VARCHAR(50),pcffe VARCHAR(50),ppecfe VARCHAR(50),puserfe VARCHAR(50),ppassfe VARCHAR(50)"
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
    ''' Creates primanota, adds price and flag columns to articoli, then seeds listino_vendite with
    ''' nine rows. CREATE TABLE throws when primanota already exists, so the articoli columns and
    ''' the seed rows are reached only on a run where primanota is actually created.
    ''' </summary>
    Private Sub aggiornamento_tabella_articoli_listino()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            ' The statement declares no key or index, and idpn is a plain INTEGER column.
            Dim sql As String = "CREATE TABLE primanota (idpn INTEGER ,annopn INTEGER,fkbancapn INTEGER,datapn DATETIME,descrizionepn MEMO,dare DOUBLE,avere DOUBLE,fktestatadocpn INTEGER)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Adds nine DOUBLE columns, pz1 to pz9, and nine YESNO columns, iv1 to iv9, matching
            ' the count of listino rows inserted below.
            sql = "ALTER TABLE articoli ADD COLUMN pz1 DOUBLE,pz2 DOUBLE,pz3 DOUBLE,pz4 DOUBLE,pz5 DOUBLE,pz6 DOUBLE,pz7 DOUBLE,pz8 DOUBLE,pz9 DOUBLE,iv1 YESNO,iv2 YESNO,iv3 YESNO,iv4 YESNO,iv5 YESNO,iv6 YESNO,iv7 YESNO,iv8 YESNO,iv9 YESNO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Each insert uses a literal id_listino from 1 to 9, the description 'LISTINO n' and
            ' ricarico 0. Without a transaction, a failure partway through keeps the earlier rows:
            ' if insert 4 throws, rows 1 to 3 remain and rows 5 to 9 are never inserted.
            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (1,'LISTINO 1',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (2,'LISTINO 2',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (3,'LISTINO 3',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (4,'LISTINO 4',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (5,'LISTINO 5',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (6,'LISTINO 6',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (7,'LISTINO 7',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (8,'LISTINO 8',0)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (9,'LISTINO 9',0)"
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
    ''' The combined upgrade runs thirteen statements in order on one connection. Only the inner Try
    ''' around the YESNO codisc add lets execution continue past a failure. For example, on a
    ''' database that already has azienda.ntfsp, the first statement throws and none of the other
    ''' twelve run; the numbered variants below each run one of these statements on its own
    ''' connection.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN ntfsp VARCHAR(250)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Adds five magazzino columns in one statement, which is reached only if the ntfsp
            ' addition succeeded.
            sql = "ALTER TABLE magazzino ADD COLUMN pdne DOUBLE,collitot DOUBLE,fkivart INTEGER,poszn VARCHAR(50),targa VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE articoli ADD COLUMN nmcl VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE testata_documenti ADD COLUMN nzdst VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN acconto DOUBLE"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing


            ' From here on, cmd is not reset between statements; each New OleDbCommand simply
            ' replaces the previous reference.
            sql = "ALTER TABLE articoli ADD COLUMN dscmr VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()

            sql = "ALTER TABLE indirizzi_aggiuntivi ADD COLUMN predind YESNO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()

            ' Adds codisc as VARCHAR(50). A table can hold only one column named codisc, and the
            ' same name is added again as YESNO just below.
            sql = "ALTER TABLE anagrafica ADD COLUMN codisc VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()

            ' Reached only after the VARCHAR codisc add above has succeeded, so this add meets an
            ' existing codisc column. The inner Try absorbs that error and lets the remaining
            ' statements run.
            Try
                sql = "ALTER TABLE anagrafica ADD COLUMN codisc YESNO"
                cmd = New OleDbCommand(sql, conn)
                cmd.ExecuteNonQuery()
            Catch ex1 As Exception
            End Try

            ' From this point, a failure again goes to the outer Catch and skips every statement
            ' that follows.
            sql = "ALTER TABLE righe_documenti ADD COLUMN prezzo_ivato DOUBLE,barcode VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE testata_documenti ADD COLUMN posizione VARCHAR(50),trasbordo VARCHAR(250)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            sql = "ALTER TABLE magazzino ADD COLUMN fkimballo INTEGER,collic DOUBLE,collis DOUBLE"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' The last statement adds fkbanca, entrate, uscite and causalepag. It runs only if
            ' every earlier statement, apart from the guarded one, succeeded.
            sql = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN fkbanca INTEGER,entrate DOUBLE,uscite DOUBLE,causalepag MEMO"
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
    ''' Runs only the combined routine's first statement, azienda.ntfsp, on its own connection, so
    ''' its result does not depend on any other column.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze1()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE azienda ADD COLUMN ntfsp VARCHAR(250)"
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
    ''' Same five-column magazzino addition as the combined routine's second statement, run in
    ''' isolation.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze2()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN pdne DOUBLE,collitot DOUBLE,fkivart INTEGER,poszn VARCHAR(50),targa VARCHAR(50)"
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
    ''' Isolated form of the articoli.nmcl addition.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze3()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE articoli ADD COLUMN nmcl VARCHAR(50)"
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
    ''' Isolated form of the testata_documenti.nzdst addition.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze4()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE testata_documenti ADD COLUMN nzdst VARCHAR(50)"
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
    ''' Isolated form of the acconto addition to riepilogo_scadenza_pagamento_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze5()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN acconto DOUBLE"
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
    ''' Isolated form of the articoli.dscmr addition.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze6()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE articoli ADD COLUMN dscmr VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Isolated form of the YESNO predind addition to indirizzi_aggiuntivi.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze7()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE indirizzi_aggiuntivi ADD COLUMN predind YESNO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds codisc as VARCHAR(50), while variant 10 adds the same name as YESNO. Whichever of the
    ''' two runs first on a table without codisc fixes its type; the other then fails on the
    ''' duplicate name and its error is swallowed.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze8()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE anagrafica ADD COLUMN codisc VARCHAR(50)"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Isolated form of the prezzo_ivato and barcode addition to righe_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze9()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE righe_documenti ADD COLUMN prezzo_ivato DOUBLE,barcode VARCHAR(50)"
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
    ''' Adds codisc as YESNO, so the resulting column type depends on whether this variant or
    ''' variant 8 is called first.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze10()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE anagrafica ADD COLUMN codisc YESNO"
            cmd = New OleDbCommand(sql, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Isolated form of the posizione and trasbordo addition to testata_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze11()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE testata_documenti ADD COLUMN posizione VARCHAR(50),trasbordo VARCHAR(250)"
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
    ''' Isolated form of the fkimballo, collic and collis addition to magazzino.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze12()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE magazzino ADD COLUMN fkimballo INTEGER,collic DOUBLE,collis DOUBLE"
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
    ''' Isolated form of the four-column payment addition to riepilogo_scadenza_pagamento_documenti.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze13()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN fkbanca INTEGER,entrate DOUBLE,uscite DOUBLE,causalepag MEMO"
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
    ''' Adds the YESNO column contcolli to righe_documenti. Unlike variants 1 to 13, this statement
    ''' has no counterpart in the combined routine.
    ''' </summary>
    Private Sub aggiornamento_tabella_riepilogo_scadenze14()
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Dim cmd As OleDbCommand
        Try
            Dim sql As String = "ALTER TABLE righe_documenti ADD COLUMN contcolli YESNO"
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

End Class
