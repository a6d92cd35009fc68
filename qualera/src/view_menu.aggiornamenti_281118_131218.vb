' Updates an Access database to the schema and starting rows that the rest of the program expects,
' and handles a few events of the main menu form. Each aggiornamento method opens its own OleDb
' connection from stringa_di_connesione, runs a fixed list of ALTER TABLE, CREATE TABLE or UPDATE
' statements, and closes the connection. The dated methods stop at their first failing statement,
' while aggiornamento_tabella_131218_1 sends every statement through esegui_comando_schema, so
' each failure is skipped on its own. The aggiungi_ and inserimento_ methods insert fixed document
' types and warehouse causal rows through manager classes and discard any error. None of these
' schema or seeding methods calls another, so the order in which they run is set by whoever calls
' them; the form events keep a single anagrafica window, start notifications and save a rich text
' box on close.
Imports System.IO
Imports ixtelio
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds line-level columns to righe_documenti and payment-step columns to tipi_pagamenti. Both
    ''' ALTERs share one Try, so if the first one raises, for example because dtdoc1 already exists,
    ''' the Catch closes the connection and the tipi_pagamenti columns are never attempted. A second
    ''' run therefore stops at the first statement and changes nothing more.
    ''' </summary>
    Private Sub aggiornamento_tabella_281118()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        ' Open is called before the Try, so an error while opening is not caught here and reaches
        ' the caller. Every stop-on-error method in this class uses this same layout.
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand

            ' Eight columns in one statement. If any of them already exists, the whole statement
            ' raises and the method ends here.
            query = "ALTER TABLE righe_documenti ADD COLUMN dtdoc1 DATE,fktipodoc1 INTEGER,ndoc1 INTEGER,lett1 VARCHAR(50),fkanag1 INTEGER,pos1 VARCHAR(50),targa1 VARCHAR(50),fkmag1 INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            ' Setting the reference to Nothing does not dispose the command. Only the connection
            ' is closed explicitly, further down.
            comando = Nothing

            ' Six numbered groups, each an INTEGER g, a DOUBLE r and a YESNO f column, for 18
            ' columns in all.
            query = "ALTER TABLE tipi_pagamenti ADD COLUMN g1 INTEGER,r1 DOUBLE,f1 YESNO,g2 INTEGER,r2 DOUBLE,f2 YESNO,g3 INTEGER,r3 DOUBLE,f3 YESNO,g4 INTEGER,r4 DOUBLE,f4 YESNO,g5 INTEGER,r5 DOUBLE,f5 YESNO,g6 INTEGER,r6 DOUBLE,f6 YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            ' Closing here and again in the Catch means the connection is closed whichever way the
            ' statements end.
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            ' Any statement error arrives here and is discarded after the close. The caller cannot
            ' tell whether the schema change happened.
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Two independent single-column additions. As above, if the
    ''' riepilogo_scadenza_pagamento_documenti ALTER fails, tipi_documenti does not get pag1.
    ''' </summary>
    Private Sub aggiornamento_tabella_281118_1()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand

            query = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN dtinc DATE"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "ALTER TABLE tipi_documenti ADD COLUMN pag1 YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Four separate ALTERs, three on testata_fondi and one on righe_fondi. If fkcul already exists
    ''' but the others do not, a rerun raises on fkcul and never reaches fkmag1, contatore or l1, so
    ''' a database left half-updated stays that way.
    ''' </summary>
    Private Sub aggiornamento_tabella_041218()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand

            query = "ALTER TABLE testata_fondi ADD COLUMN fkcul INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "ALTER TABLE testata_fondi ADD COLUMN fkmag1 INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "ALTER TABLE testata_fondi ADD COLUMN contatore VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "ALTER TABLE righe_fondi ADD COLUMN l1 VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Single-statement updates like this one and the next can be repeated without harm. On a
    ''' second run the ALTER raises, the Catch closes the connection, and the database is unchanged.
    ''' </summary>
    Private Sub aggiornamento_tabella_051218()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE anagrafica ADD COLUMN completa YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    Private Sub aggiornamento_tabella_061218()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            ' MEMO is the Access long-text type, so ltdoc is not held to the 50 or 250 character
            ' limits used for the VARCHAR columns.
            query = "ALTER TABLE azienda ADD COLUMN ltdoc MEMO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Adds tpdcfe and then fills it for the types with ids 2, 3, 4, 5, 8, 9 and 12. The UPDATEs
    ''' run only after the ALTER succeeds in the same call. When tpdcfe already exists, the ALTER
    ''' raises first and none of these values is written again.
    ''' </summary>
    Private Sub aggiornamento_tabella_111218()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE tipi_documenti ADD COLUMN tpdcfe VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            ' Ids 2, 3 and 4 all receive the same code. An id not present in the table makes its
            ' UPDATE affect zero rows without error, and the sequence goes on.
            query = "UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=2"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=3"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=4"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD02' WHERE id_tipodoc=5"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD04' WHERE id_tipodoc=8"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD05' WHERE id_tipodoc=9"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            query = "UPDATE tipi_documenti SET tpdcfe='TD20' WHERE id_tipodoc=12"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Five azienda columns in one statement. Since it is the only statement, a failure simply
    ''' leaves the method with nothing more to run.
    ''' </summary>
    Private Sub aggiornamento_tabella_111218_1()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE azienda ADD COLUMN dnfe VARCHAR(250),indfe VARCHAR(250),capfe VARCHAR(50),citfe VARCHAR(250),provfe VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' The azienda ALTER comes first. If tprt or cspgrt already exists, the exception skips the
    ''' testata_documenti columns scimp, ritena, ritacc and ritpag entirely.
    ''' </summary>
    Private Sub aggiornamento_tabella_121218_1()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE azienda ADD COLUMN tprt VARCHAR(50),cspgrt VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            query = "ALTER TABLE testata_documenti ADD COLUMN scimp YESNO,ritena DOUBLE,ritacc DOUBLE,ritpag YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Each statement runs on its own. An error in one, such as a column that already exists, is
    ''' ignored, and the later columns and updates in this method are still applied. The
    ''' connection is opened outside
    ''' Try, so a failure to open is not caught here and reaches the caller.
    ''' </summary>
    Private Sub aggiornamento_tabella_131218_1()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        ' Statement errors never reach this Try, because esegui_comando_schema absorbs them. The
        ' outer Catch below only sees failures from building a command or from Close.
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE lotti ADD COLUMN fkfondipend INTEGER "
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing
            query = "ALTER TABLE magazzino ADD COLUMN fkfondipendenti INTEGER "
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing
            ' Adds two columns at once. A failure here does not stop the statements that follow in
            ' this method.
            query = "ALTER TABLE righe_fondi ADD COLUMN fklottoe INTEGER ,dslottoe VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN contattitel VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN fktestatafd INTEGER,annofd INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing
            query = "ALTER TABLE righe_documenti ADD COLUMN rigoddt INTEGER,testataddt INTEGER,annoddt INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Twelve columns grouped in one statement. An error on any one of them is swallowed as
            ' a single failure, with no way to tell which column caused it.
            query = "ALTER TABLE testata_documenti ADD COLUMN tiporitenuta VARCHAR(50),percsuimp DOUBLE,percaliqtrit DOUBLE,codcauspag MEMO,tipocassa VARCHAR(250),fkivacassa INTEGER,rifammcassa VARCHAR(250),perciva_1 DOUBLE,codiva_1 VARCHAR(50),perccassa DOUBLE,percenasarco DOUBLE,totaleenasarco DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing
            query = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN ftsdi VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN stampaddt YESNO,ntcmr VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE magazzino ADD COLUMN qtaolio DOUBLE,qtasansa DOUBLE,qtaacqua DOUBLE,fklinea INTEGER"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE magazzino ADD COLUMN qtamol DOUBLE,qtadamol DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN annotazionicontratto VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Adds two flag columns in one statement. A failure does not stop the later columns
            ' and updates below.
            query = "ALTER TABLE testata_documenti ADD COLUMN attive YESNO, passive YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE magazzino ADD COLUMN orariocarico VARCHAR(50),orarioraccolta VARCHAR(50),bilancia VARCHAR(50),contatorebilancia INTEGER,autofattura1 YESNO,fattura1 YESNO,dataraccolta DATETIME"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE fondi ADD COLUMN plafonacqua DOUBLE,plafondop DOUBLE,plafonbio DOUBLE,totplafonacqua DOUBLE,totplafonbio DOUBLE,totplafondop DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE anagrafica ADD COLUMN codice2 VARCHAR(50),esportato YESNO,codprov VARCHAR(50),codcom VARCHAR(50),autoft YESNO,ft YESNO,committente YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE recipienti ADD COLUMN blocco YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN inviatasdi YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE tipi_pagamenti ADD COLUMN dsfe1 VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Sets an existing flag on type 12 rather than adding a column. Because it sits
            ' mid-sequence, it still runs when an earlier ADD fails.
            query = "UPDATE tipi_documenti SET carico=true WHERE id_tipodoc=12"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN utile_cedi DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE anagrafica ADD COLUMN idpaese VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN utilelist DOUBLE,utileperclist DOUBLE,totacqlist DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE articoli ADD COLUMN ordini YESNO,peso DOUBLE,gczcash DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN psntcas DOUBLE,pslrdcas DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE imballi ADD COLUMN dscat MEMO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN nomefe VARCHAR(250),statofe MEMO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Creates a new table instead of a column. A second run fails because the table
            ' already exists, and the statements after this one still run.
            query = "CREATE TABLE articoli_mancati (fktestata INTEGER ,anno integer,codice VARCHAR(50),descrizione MEMO)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN tipofatt1 VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN tipofatt VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN totaqc_1 DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN impnettoacq DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN utileperc DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN utileperc_rigo DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN totsc_1 DOUBLE,totra_1 DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN riford VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Type 1 gets its code here rather than in aggiornamento_tabella_111218. It is applied
            ' even if an earlier statement in this method failed.
            query = "UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=1"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Changes the type of an existing column instead of adding one. If the provider
            ' rejects the change, the error is swallowed and abbuono keeps its previous type.
            query = "ALTER TABLE testata_documenti ALTER COLUMN abbuono VARCHAR(50)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN pzord DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN noteddt MEMO"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' aggiornamento_tabella_131218_1111 adds this same column. Whichever of the two runs
            ' second gets an error, which is absorbed here by esegui_comando_schema or there by
            ' its Catch.
            query = "ALTER TABLE azienda ADD COLUMN pathordini VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN utile_rigo DOUBLE,note_rigo VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE testata_documenti ADD COLUMN utile DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            query = "ALTER TABLE righe_documenti ADD COLUMN pzacq DOUBLE"
            comando = New OleDb.OleDbCommand(query, connessione)
            esegui_comando_schema(comando)
            comando = Nothing

            ' Reached whenever no command could not be built, since per-statement errors never
            ' leave the Try.
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Runs one command and discards any exception, so the caller moves on to its next statement.
    ''' Nothing is logged or returned. A column that was added, one that already existed and one
    ''' that failed for another reason all look the same to the caller, so check the table itself
    ''' after a run.
    ''' </summary>
    Private Sub esegui_comando_schema(ByVal comando As OleDb.OleDbCommand)
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds only azienda.pathordini, with the stop-on-error layout. If the column exists, the ALTER
    ''' raises and the method just closes the connection.
    ''' </summary>
    Private Sub aggiornamento_tabella_131218_1111()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE azienda ADD COLUMN pathordini VARCHAR(250)"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Adds the usacontfat flag to tipi_documenti. A repeat run fails on the ALTER, and the Catch
    ''' absorbs the error.
    ''' </summary>
    Private Sub aggiornameto_usacon_fatture()
        Dim connessione As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim query As String
            Dim comando As OleDb.OleDbCommand
            query = "ALTER TABLE tipi_documenti ADD COLUMN usacontfat YESNO"
            comando = New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Seeds four document types with fixed ids 14 to 17 through manager_tabella_tipo_documenti.
    ''' One record object is refilled before each insert, so every field must be reassigned in each
    ''' With block. A field left out would carry the previous type's value into the next insert. If
    ''' any insert throws, the later types are skipped and the error is discarded, so how far a
    ''' rerun gets depends on how inserimento_record reacts to ids already present.
    ''' </summary>
    Private Sub aggiungi_documento_carico_scarico()

        Try
            Dim record As New tabella_tipo_documenti

            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)

            ' Types 14 and 15 are mirror images on carico, scarico and clienti, and both keep
            ' magazzino True with the fattura report. Types 16 and 17 set all three movement flags
            ' False and share the prev_ord report, differing only in clienti.
            With record
                .id_tipodocumento = 14
                .descrizione_documento = "Carico"
                .numero_documento = 0
                .scarico = False
                .magazzino = True
                .carico = True
                .lettera = ""
                .file_report = "fattura"
                .clienti = False
            End With

            manager.inserimento_record(record)

            With record
                .id_tipodocumento = 15
                .descrizione_documento = "Scarico"
                .numero_documento = 0
                .scarico = True
                .magazzino = True
                .carico = False
                .lettera = ""
                .file_report = "fattura"
                .clienti = True
            End With

            manager.inserimento_record(record)

            With record
                .id_tipodocumento = 16
                .descrizione_documento = "Preventivo"
                .numero_documento = 0
                .scarico = False
                .magazzino = False
                .carico = False
                .lettera = ""
                .file_report = "prev_ord"
                .clienti = True
            End With

            manager.inserimento_record(record)

            With record
                .id_tipodocumento = 17
                .descrizione_documento = "Ordine"
                .numero_documento = 0
                .scarico = False
                .magazzino = False
                .carico = False
                .lettera = ""
                .file_report = "prev_ord"
                .clienti = False
            End With

            manager.inserimento_record(record)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Inserts one warehouse nomenclature row with id -7 and code CFP. Its flags match the A1 row
    ''' in inserimento_causale_frantoio except that genera_lotto_di_entrata is False and codice_sian
    ''' is empty. Any exception from the insert is discarded, so a rerun is silent whether or not
    ''' the row was added.
    ''' </summary>
    Private Sub inserimento_fondi_pendenti()

        Try
            Dim manager As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            Dim record As tabella_nomeclatore_magazzino
            record = New tabella_nomeclatore_magazzino
            With record
                .id_nomeclatore = -7
                .descrizione = "Carico da fondi pendenti"
                .carico = True
                .scarico = False
                .codice_sian = ""
                .sian_carico = False
                .sian_scarico = False
                .codice = "CFP"
                .genera_lotto_di_entrata = False
                .confezionamento = False
                .compila_documento = True
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = ""
            End With
            manager.inserimento_record(record)
            record = Nothing

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Inserts three rows with ids -4, -5 and -6, each with codice and codice_sian set to A1, A2
    ''' and A3. Apart from id, description and codes, they differ only in compila_documento, which
    ''' is True for A1 alone. Each row gets a fresh record object. An exception stops the sequence:
    ''' if A1 throws, A2 and A3 are skipped, and if A2 throws, A3 is skipped.
    ''' </summary>
    Private Sub inserimento_causale_frantoio()

        Try
            Dim manager As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            Dim record As tabella_nomeclatore_magazzino

            record = New tabella_nomeclatore_magazzino
            With record
                .id_nomeclatore = -4
                .descrizione = "A1-Carico olive da ditta Italiana"
                .carico = True
                .scarico = False
                .codice_sian = "A1"
                .sian_carico = False
                .sian_scarico = False
                .codice = "A1"
                .genera_lotto_di_entrata = True
                .confezionamento = False
                .compila_documento = True
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = ""
            End With
            manager.inserimento_record(record)
            record = Nothing

            record = New tabella_nomeclatore_magazzino
            With record
                .id_nomeclatore = -5
                .descrizione = "A2-Carico olive da ditta Comunitaria"
                .carico = True
                .scarico = False
                .codice_sian = "A2"
                .sian_carico = False
                .sian_scarico = False
                .codice = "A2"
                .genera_lotto_di_entrata = True
                .confezionamento = False
                .compila_documento = False
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = ""
            End With
            manager.inserimento_record(record)
            record = Nothing

            record = New tabella_nomeclatore_magazzino
            With record
                .id_nomeclatore = -6
                .descrizione = "A3-Carico olive da ditta Extra Comunitaria"
                .carico = True
                .scarico = False
                .codice_sian = "A3"
                .sian_carico = False
                .sian_scarico = False
                .codice = "A3"
                .genera_lotto_di_entrata = True
                .confezionamento = False
                .compila_documento = False
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = ""
            End With
            manager.inserimento_record(record)
            manager = Nothing
            record = Nothing

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Through this button at most one view_anagrafica is open. An existing window is set to
    ''' Normal, which also restores it from minimized or maximized, and brought to the front. A new
    ''' one is created and shown only when the loop finds none.
    ''' </summary>
    Private Sub btnanagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnanagrafica.Click

        For Each frm As Form In My.Application.OpenForms

            If TypeOf frm Is view_anagrafica Then
                frm.WindowState = FormWindowState.Normal
                frm.BringToFront()
                Exit Sub
            End If
        Next

        Dim subwindows As New view_anagrafica
        subwindows.Show()

    End Sub
    ''' <summary>
    ''' Activated fires every time the menu becomes the active window, so avvio_notifiche runs
    ''' repeatedly rather than once at startup.
    ''' </summary>
    Private Sub view_menu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        avvio_notifiche()
    End Sub
    ''' <summary>
    ''' Runs after the menu has closed. decompatta and salva_parametri_xml run first and outside the
    ''' Try, so an exception from either one skips the text saving below and the final End.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call decompatta()
        Call salva_parametri_xml()

        ' Everything in this Try is best-effort, and any failure is dropped by the empty Catch.
        ' The End after it stops the whole process at once, so other open forms do not get their
        ' closing events.
        Try
            'Blocco cancellazione per riaprire componente
            If RichTextBox1.Text <> "" Then
                Dim fileReader As String
                Dim fileStringa As String = "C:\dratezo_basedati\MyDoc.txt"

                ' The stored string is the box's RTF, a pipe character, and then the same RTF
                ' again.
                fileReader = RichTextBox1.Rtf + "|" + RichTextBox1.Rtf
                ' A missing folder or a write error is caught by the empty Catch, and the text is
                ' then simply not saved.
                Dim monitorfile As New System.IO.StreamWriter(fileStringa, False)
                monitorfile.Write(fileReader)
                monitorfile.Close()

            Else

                If System.IO.File.Exists("C:\dratezo_basedati\MyDoc.txt") = True Then
                    System.IO.File.Delete("C:\dratezo_basedati\MyDoc.txt")
                End If

            End If
        Catch ex As Exception

        End Try

        End

    End Sub

End Class
