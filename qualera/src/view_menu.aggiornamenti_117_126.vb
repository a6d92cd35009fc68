Imports System.Data.OleDb
Imports System.IO
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies upgrade step 117 and records it in aggiornamenti in one transaction. It returns True
    ''' only when the commit succeeded.
    ''' </summary>
    Private Function aggiornamento_117() As Boolean
        ' The result starts as False, so every exit through the Catch before the commit returns False. It becomes
        ' True only after the commit.
        aggiornamento_117 = False
        ' The connection is local to this call and is not shared with the other steps. Each step
        ' opens, uses and closes its own connection, so each step commits on its own.
        Dim cn As New OleDbConnection(stringa_di_connesione)
        ' Opening the connection and starting the transaction happen before the Try. A failure
        ' here reaches the caller as an exception, not as a message box and a False result.
        cn.Open()
        ' Every command of this step is attached to tr, so the UPDATE and the marker row in
        ' aggiornamenti are committed or rolled back together. The marker therefore exists only
        ' when the change it records was applied.
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Dim comm1, comm2 As OleDb.OleDbCommand
        Dim stringa As String
        Try
            '1)aggiornamento strutture tabelle
            comm1 = New OleDbCommand("UPDATE tipi_documenti SET tpdcfe='TD24' WHERE id_tipodoc=3", cn)
            ' Every command needs tr set. While a local transaction is pending on cn, ADO.NET
            ' refuses to run a command on that connection without it and throws
            ' InvalidOperationException, which the Catch turns into a rollback.
            comm1.Transaction = tr
            ' Only the row with id_tipodoc 3 is changed. If no such row exists, ExecuteNonQuery
            ' returns 0 without raising an error, so the step still commits and records 117.
            comm1.ExecuteNonQuery()
            ' Setting the command to Nothing only drops the reference. The same pattern follows
            ' every command in these steps.
            comm1 = Nothing

            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(117,'AGG117')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            ' If this insert fails for any reason, the Catch rolls back the UPDATE above along
            ' with it. The step then returns False and can be run again.
            comm2.ExecuteNonQuery()
            comm2 = Nothing

            '---
            tr.Commit()
            ' tr is cleared right after the commit because the Catch tests it. A later failure
            ' then skips Rollback on a transaction that is already committed.
            tr = Nothing
            ' The connection is closed and cleared before the file work. If a delete later throws,
            ' the Catch finds cn set to Nothing and skips the second Close.
            cn.Close()
            cn = Nothing
            aggiornamento_117 = True
            'rimozione file xsl dalla cartella cosi ogni utente può usare il file come vuole
            Dim esiste As Boolean = File.Exists("C:\dratezo_basedati\Schema_del_file_xml_FatturaPA_versione_1.2.xsl")
            If esiste = True Then
                File.Delete("C:\dratezo_basedati\Schema_del_file_xml_FatturaPA_versione_1.2.xsl")
            End If
            ' The second file is checked only when the first check and delete finished without an
            ' exception. A failure on the first file leaves the second one in place.
            esiste = File.Exists("C:\dratezo_basedati\Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl")
            If esiste = True Then
                File.Delete("C:\dratezo_basedati\Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl")
            End If
            '---
        Catch ex As Exception
            ' The error text is shown before the connection is closed, and the function then
            ' returns False unless the commit already succeeded.
            If tr IsNot Nothing Then tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            If cn IsNot Nothing Then cn.Close()
            cn = Nothing
        End Try
        ' This returns whatever was last assigned to the function name: the False from the first
        ' line, or the True set after the commit.
        Return aggiornamento_117
    End Function
    ''' <summary>
    ''' Adds indirizzofd, capfd, cittafd and provfd to fondi and records step 118. It uses the same
    ''' transaction, result and error handling as step 117, but has no file work.
    ''' </summary>
    Private Function aggiornamento_118() As Boolean
        aggiornamento_118 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            comm1 = New OleDbCommand("ALTER TABLE fondi ADD COLUMN indirizzofd VARCHAR(250),capfd VARCHAR(50),cittafd VARCHAR(250),provfd VARCHAR(50)", cn)
            comm1.Transaction = tr
            ' The four columns are added in one statement. If one of the names already exists in
            ' fondi, all four are rejected, the step rolls back and 118 is not recorded.
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(118,'AGG118')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing

            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_118 = True
        Catch ex As Exception
            ' Unlike step 117, this Catch uses tr and cn without checking for Nothing. Both are
            ' cleared only after the commit, so a failing command reaches this point with both
            ' still assigned.
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_118
    End Function
    ''' <summary>
    ''' Creates fondiarticoli, adds its counter row to indici and records step 119, all on one
    ''' transaction.
    ''' </summary>
    Private Function aggiornamento_119() As Boolean
        aggiornamento_119 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2, comm3 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "CREATE TABLE fondiarticoli (idfondo_art INTEGER ,fkfondosog INTEGER,fkfondo_art INTEGER,plafon_art DOUBLE)"
            ' fondiarticoli is created with no key or unique constraint, so nothing in this
            ' statement stops repeated idfondo_art values.
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            '---inserimento indice per il plafond
            stringa = "INSERT INTO indici (idindice,tabellaindice,numeroindice,annoindice,contperanno) VALUES (@idindice,@tabellaindice,@numeroindice,@annoindice,@contperanno)"
            ' The counter row is inserted on the same transaction as the CREATE TABLE. A failure
            ' in either one, or in the marker insert, rolls back all three.
            comm3 = New OleDbCommand(stringa, cn)
            ' OLE DB binds parameters by position, not by name, so these five calls must stay in
            ' the same order as the placeholders in the VALUES list. Reordering them writes the
            ' values into the wrong columns.
            aggiungi_parametro(comm3, "@idindice", OleDbType.Integer, 67)
            ' The text passed here is the same name as the table created just above.
            aggiungi_parametro(comm3, "@tabellaindice", OleDbType.VarChar, "fondiarticoli")
            aggiungi_parametro(comm3, "@numeroindice", OleDbType.Integer, 1)
            ' The counter row is tied to the fiscal year held in the settings at the moment this
            ' step runs, and it starts from number 1.
            aggiungi_parametro(comm3, "@annoindice", OleDbType.Integer, My.Settings.anno_esercizio_incorso)
            aggiungi_parametro(comm3, "@contperanno", OleDbType.Boolean, False)
            ' This assigns the same text the constructor already received, so the statement that
            ' runs is unchanged.
            comm3.CommandText = stringa
            comm3.Transaction = tr
            ' If this insert into indici fails, the exception rolls back the new table too. Step
            ' 119 then returns False and can be retried from the start.
            comm3.ExecuteNonQuery()
            comm3 = Nothing
            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(119,'AGG119')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing

            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_119 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_119
    End Function

    ''' <summary>
    ''' Adds plafonscarico to fondiarticoli. That table exists only once step 119 has committed, so
    ''' this step must run after it. If it runs earlier, the ALTER fails, the step rolls back and it
    ''' returns False.
    ''' </summary>
    Private Function aggiornamento_120() As Boolean
        aggiornamento_120 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE fondiarticoli ADD COLUMN plafonscarico DOUBLE"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' Rows already in fondiarticoli hold Null in the new column, because nothing in this
            ' step fills it.
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(120,'AGG120')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing

            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_120 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_120
    End Function

    ''' <summary>
    ''' Puts a unique constraint on codbarre in taglie_colori and records step 121.
    ''' </summary>
    Private Function aggiornamento_121() As Boolean
        aggiornamento_121 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE taglie_colori ADD UNIQUE (codbarre)"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' The constraint is checked against rows already in the table. If two rows share a
            ' codbarre value, the ALTER fails, the transaction rolls back and 121 is not recorded.
            ' The step keeps returning False while such rows remain.
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(121,'AGG121')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing

            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_121 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_121
    End Function

    ''' <summary>
    ''' Adds the integer column fkumimb to imballi and records step 122. Steps 123 and 124 follow
    ''' the same shape for recipienti and lotti.
    ''' </summary>
    Private Function aggiornamento_122() As Boolean
        aggiornamento_122 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE imballi ADD COLUMN fkumimb INTEGER"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' Rows already in imballi hold Null in fkumimb after this, so code that reads the
            ' column has to allow for Null on old rows.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(122,'AGG122')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_122 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_122
    End Function

    ''' <summary>
    ''' Adds the integer column fkums to recipienti and records step 123 on the same transaction.
    ''' </summary>
    Private Function aggiornamento_123() As Boolean
        aggiornamento_123 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE recipienti ADD COLUMN fkums INTEGER"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' As in step 122, existing recipienti rows hold Null in fkums after this ALTER.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(123,'AGG123')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_123 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_123
    End Function

    ''' <summary>
    ''' Adds the integer column fkumsl to lotti and records step 124.
    ''' </summary>
    Private Function aggiornamento_124() As Boolean
        aggiornamento_124 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE lotti ADD COLUMN fkumsl INTEGER"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' If lotti already has a column named fkumsl, the ALTER fails. The step then rolls
            ' back and returns False without recording 124.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(124,'AGG124')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_124 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_124
    End Function

    ''' <summary>
    ''' Adds a disabilita column to six tables, a testata_documenti column to lotti and two DOUBLE
    ''' columns to righe_opportunita. It then records step 125.
    ''' </summary>
    Private Function aggiornamento_125() As Boolean
        aggiornamento_125 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE lotti ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' comm1 is reused for each ALTER below. Each new OleDbCommand replaces it, so each one
            ' must be given tr again before it runs.
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            ' Every ALTER in this step runs on tr. If one column already exists, the step fails at
            ' that point, the rollback covers everything run on tr here, and AGG125 is not
            ' recorded.
            stringa = "ALTER TABLE anagrafica ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            stringa = "ALTER TABLE articoli ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            ' This column on lotti shares its name with the testata_documenti table that step 126
            ' alters. Here it is only a YESNO field of lotti, with no constraint declared.
            stringa = "ALTER TABLE lotti ADD COLUMN testata_documenti YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            stringa = "ALTER TABLE testata_fondi1 ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            stringa = "ALTER TABLE testata_opportunita ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            stringa = "ALTER TABLE magazzino ADD COLUMN disabilita YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            ' Both columns are added in a single statement, so they are added together or not at
            ' all.
            stringa = "ALTER TABLE righe_opportunita ADD COLUMN utileeuro DOUBLE,utileperc DOUBLE"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(125,'AGG125')"
            comm2 = New OleDbCommand(stringa, cn)
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            ' The result becomes True only after the commit of all eight ALTER statements and the
            ' marker insert.
            aggiornamento_125 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        Return aggiornamento_125
    End Function

    ''' <summary>
    ''' Adds columns to testata_documenti and righe_documenti and a disattiva flag to nine other
    ''' tables. It then creates fatturapassive and impostazionricerca, seeds one row and records
    ''' step 126.
    ''' </summary>
    Private Function aggiornamento_126() As Boolean
        aggiornamento_126 = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.Open()
        Dim tr As OleDbTransaction = cn.BeginTransaction
        Try
            Dim stringa As String
            Dim comm1, comm2 As OleDb.OleDbCommand
            '1)aggiornamento strutture tabelle
            stringa = "ALTER TABLE testata_documenti ADD COLUMN fktrasp2 INTEGER,arrotonda DOUBLE,fkdest INTEGER,fkdest1 INTEGER,totivacassa DOUBLE,idsdifp VARCHAR(250),pathfp VARCHAR(250),xmlfp VARCHAR(250),imponibilecassacalcolo DOUBLE,davisionare YESNO,disattivatst YESNO,fktestatarifdoc INTEGER, annorifdoc INTEGER"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' Thirteen columns are added to testata_documenti in one statement. If any one of them
            ' is already present, the whole ALTER fails and the step rolls back.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE righe_documenti ADD COLUMN prezzoivato DOUBLE, prezzoscon DOUBLE,differenza DOUBLE,mag YESNO,speseac YESNO,ritenuta YESNO,disattivarg YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' Seven columns are added to righe_documenti in one statement, with the same
            ' all-or-nothing result as the ALTER above.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            'disattiva tabelle
            stringa = "ALTER TABLE anagrafica ADD COLUMN disattivaanag YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' Each flag has a name of its own per table. For example, disattivaanag sits on
            ' anagrafica next to the disabilita column that step 125 added, so the two steps do
            ' not collide on a column name.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE articoli ADD COLUMN disattivaart YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN disattivapag YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE lotti ADD COLUMN disattivalt YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE magazzino ADD COLUMN disattivamg YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE recipienti ADD COLUMN disattivarc YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE tipi_documenti ADD COLUMN disattivatd YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE nomeclatore_sian ADD COLUMN disattivans YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "ALTER TABLE agenti ADD COLUMN disattivaag YESNO"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            'fatture passive
            stringa = "CREATE TABLE fatturapassive (id VARCHAR(250) UNIQUE,idsdi VARCHAR(250),datacreazione DATE,data DATE,numero VARCHAR(250),denominazione VARCHAR(250),xmlname VARCHAR(250),pathXml VARCHAR(250),stato VARCHAR(250),contabilizza YESNO,anno INTEGER,visualizzate YESNO)"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' The id column of fatturapassive is declared UNIQUE, so the database rejects a second
            ' row with an id already present.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            stringa = "CREATE TABLE impostazionricerca (id INTEGER,dal VARCHAR(50),al VARCHAR(50),path VARCHAR(250))"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' impostazionricerca is created with no key, so nothing here prevents further rows
            ' with id 1 from being inserted later.
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            ' This creates the single settings row with id 1. dal, al and path stay Null after
            ' this insert.
            stringa = "INSERT INTO impostazionricerca (id) VALUES (1)"
            comm1 = New OleDbCommand(stringa, cn)
            comm1.Transaction = tr
            ' This insert needs the table created just above on the same transaction, so it must
            ' stay after the CREATE TABLE.
            comm1.ExecuteNonQuery()
            comm1 = Nothing

            '2 )inserimento record aggiornamento andato a buon fine
            stringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(126,'AGG126')"
            comm2 = New OleDbCommand(stringa, cn)
            ' The marker row is the last command before the commit, so it is written only when
            ' every statement above has succeeded.
            comm2.Transaction = tr
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            '---
            tr.Commit()
            tr = Nothing
            cn.Close()
            cn = Nothing
            aggiornamento_126 = True
        Catch ex As Exception
            tr.Rollback()
            tr = Nothing
            MsgBox(ex.Message)
            cn.Close()
            cn = Nothing
        End Try
        ' The caller gets True only when every statement of step 126 committed. Otherwise it gets
        ' False after the error message has been shown.
        Return aggiornamento_126
    End Function

End Class
