' Applies one-off upgrades to the OleDb database named by stringa_di_connesione and handles the
' menu form's closing. Each numbered step method runs its schema and data changes, then inserts
' its step id into the aggiornamenti table, which aggiornamento_11042019 creates with row 0. Each
' SQL helper opens its own connection, runs its statements in order inside one Try, and closes the
' connection on both paths, discarding any exception. A failing statement therefore skips only the
' rest of that helper, and the caller goes on with its next call.
Imports System.Data.OleDb
Imports ixtelio

Partial Public Class view_menu
    ''' <summary>
    ''' Adds three fixed nomenclature records through manager_tabella_nomeclatore_magazzino. The
    ''' first is a scarico with code SAL and id -1, followed by two carico records with codes CAL1
    ''' (-2) and CAL2 (-3). All three have opz_prod True, every other option False and an empty
    ''' codice_sian; only descrizione, codice, the carico/scarico pair and annotazioni differ.
    ''' </summary>
    Private Sub inserimento_lavorazione_mandorle()
        Dim manager_articoli As manager_tabella_nomeclatore_magazzino
        Dim articolo_record As tabella_nomeclatore_magazzino
        ' Any exception from the constructor or an insert is caught and dropped, so the inserts
        ' are not atomic. If the CAL1 insert fails, the SAL row already written stays and CAL2 is
        ' never attempted.
        Try
            manager_articoli = New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

            articolo_record = New tabella_nomeclatore_magazzino
            With articolo_record
                .id_nomeclatore = -1
                .descrizione = "Scarico articolo per avvio lavorazione"
                .carico = False
                .scarico = True
                .codice_sian = ""
                .sian_carico = False
                .sian_scarico = False
                .codice = "SAL"
                .genera_lotto_di_entrata = False
                .confezionamento = False
                .compila_documento = False
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = ""
            End With
            ' The same manager instance is used for all three inserts; the record variable is
            ' cleared and rebuilt before each one.
            manager_articoli.inserimento_record(articolo_record)
            articolo_record = Nothing


            ' Same settings as the SAL record with carico and scarico swapped and an annotation
            ' added.
            articolo_record = New tabella_nomeclatore_magazzino
            With articolo_record
                .id_nomeclatore = -2
                .descrizione = "Carico prodotto 1 da lavorazione "
                .carico = True
                .scarico = False
                .codice_sian = ""
                .sian_carico = False
                .sian_scarico = False
                .codice = "CAL1"
                .genera_lotto_di_entrata = False
                .confezionamento = False
                .compila_documento = False
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = "Carico nocciolo ottenuto dalla lavorazione"
            End With
            manager_articoli.inserimento_record(articolo_record)
            articolo_record = Nothing

            articolo_record = New tabella_nomeclatore_magazzino
            With articolo_record
                .id_nomeclatore = -3
                .descrizione = "Carico prodotto 2 da lavorazione "
                .carico = True
                .scarico = False
                .codice_sian = ""
                .sian_carico = False
                .sian_scarico = False
                .codice = "CAL2"
                .genera_lotto_di_entrata = False
                .confezionamento = False
                .compila_documento = False
                .opz_recipiente = False
                .opz_prod = True
                .opz_lotti = False
                .annotazioni = "Carico corteccia ottenuta dalla lavorazione"
            End With
            manager_articoli.inserimento_record(articolo_record)

            manager_articoli = Nothing
            articolo_record = Nothing

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decides whether the menu form may close. Closing is refused while frmdocumenti is open;
    ''' otherwise it needs the user's confirmation. On confirmation it reads the company record, may
    ''' remove the logo folder, and then calls decompatta and salva_parametri_xml in that order
    ''' before the form closes.
    ''' </summary>
    Private Sub view_menu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim nome_form As String
        Dim f_aperta As Boolean
        Dim choice As Integer
        Dim record_testata_azienda As tabella_azienda
        Dim manager_testata_azienda As manager_tabella_azienda


        'VERIFICO SE LA FINESTRA DEI DOCUMENTI E' GIA' APERTO
        nome_form = "frmdocumenti"
        f_aperta = VerificaFormAperto(nome_form)
        ' Setting e.Cancel keeps the menu open; the user has to close the documents window and try
        ' to exit again.
        If f_aperta = True Then
            'SE LA FINESTRA E' APERTA EMETTO UN MESSAGGIO
            MsgBox("Attenzione chiudere la finestra documenti", MsgBoxStyle.Exclamation, "DrateZo")
            e.Cancel = True
        Else
            ' MsgBox returns the clicked button, which is compared with vbNo; any other answer
            ' goes on to the exit steps.
            choice = MsgBox("Sei sicuro di voler uscire", MsgBoxStyle.YesNo, "DrateZo")
            ' Answering No keeps the form open.
            If choice = vbNo Then
                e.Cancel = True
            Else

                record_testata_azienda = New tabella_azienda
                manager_testata_azienda = New manager_tabella_azienda(stringa_di_connesione)

                ' Only id_azienda is set before dettagli_record. The returned record replaces the
                ' local one, so nome_immagine below comes from the row with id 1.
                record_testata_azienda.id_azienda = 1
                record_testata_azienda = manager_testata_azienda.dettagli_record(record_testata_azienda)
                ' VB's = treats Nothing and an empty string as equal, so an image name that is
                ' either Nothing or "" leads to the folder removal.
                If record_testata_azienda.nome_immagine = "" Then
                    If (IO.Directory.Exists("C:\dratezo_basedati\logo\")) Then
                        ' The True argument deletes the folder together with all its files and
                        ' subfolders. The Exists check avoids the exception Delete raises for a
                        ' missing folder.
                        IO.Directory.Delete("C:\dratezo_basedati\logo\", True)
                    End If

                End If
                record_testata_azienda = Nothing
                manager_testata_azienda = Nothing

                ' decompatta and salva_parametri_xml run only on a confirmed exit, after the logo
                ' cleanup.
                decompatta()

                salva_parametri_xml()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Changes the ftsdi and commento columns of riepilogo_scadenza_pagamento_documenti to MEMO,
    ''' using one ALTER each on a shared connection.
    ''' </summary>
    Private Sub aggiornamento_030419()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand
        Dim str2 As String
        Dim comando2 As OleDbCommand
        connessione = New OleDbConnection(stringa_di_connesione)
        ' Open sits outside the Try, so a connection failure is not caught here and reaches the
        ' caller. In primo_step_di_aggiotnameenti that failure lands in its Catch, which shows the
        ' message and skips recording step 1.
        connessione.Open()
        Try
            str = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ALTER COLUMN ftsdi MEMO"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing


            ' Runs only if the ftsdi change succeeded; an exception from the first ALTER jumps
            ' straight to the Catch.
            str2 = "ALTER TABLE riepilogo_scadenza_pagamento_documenti ALTER COLUMN commento MEMO"
            comando2 = New OleDbCommand(str2, connessione)
            comando2.ExecuteNonQuery()
            comando2 = Nothing


            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            ' The Catch closes the same connection the Try would have closed, so the connection is
            ' released whichever statement fails.
            connessione.Close()
            connessione = Nothing

        End Try
    End Sub
    ''' <summary>
    ''' Adds the YESNO columns attv, passv and vsbl to tipi_documenti with a single ALTER statement.
    ''' </summary>
    Private Sub aggiornamento_030419_1()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "ALTER TABLE tipi_documenti ADD COLUMN attv YESNO,passv YESNO,vsbl YESNO"
            comando = New OleDbCommand(str, connessione)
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
    ''' Adds a bic text column of up to 250 characters to the banca table.
    ''' </summary>
    Private Sub aggiornamento_080419()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "ALTER TABLE banca ADD COLUMN bic VARCHAR(250)"
            comando = New OleDbCommand(str, connessione)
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
    ''' Creates the aggiornamenti table that the step-recording helpers write to, and seeds it with
    ''' id 0 and descrizione AGG0.
    ''' </summary>
    Private Sub aggiornamento_11042019()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand
        Dim comando1 As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            ' id is the primary key, so each step id can be inserted only once. A second insert of
            ' the same id fails and is discarded by the inserting helper's Catch.
            str = "CREATE TABLE aggiornamenti (id INTEGER PRIMARY KEY, descrizione VARCHAR(250))"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing


            ' This insert shares the Try with the CREATE. When the table already exists, the
            ' CREATE fails and this seed row is not inserted again.
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(0,'AGG0')"
            comando1 = New OleDbCommand(str, connessione)
            comando1.ExecuteNonQuery()
            comando1 = Nothing

            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Inserts the row (1, 'AGG1'). It is the last call of primo_step_di_aggiotnameenti, so the row
    ''' is written only if nothing before it let an exception escape.
    ''' </summary>
    Private Sub INSERISCI_PRIMO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(1,'AGG1')"
            comando = New OleDbCommand(str, connessione)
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
    ''' Runs the first upgrade step as a fixed sequence of helper and manager calls, each on its own
    ''' connection, ending with the row for step 1. Helpers that catch their own errors let the
    ''' sequence continue. An exception that escapes any call skips everything after it, including
    ''' the step 1 row, and its message is shown in a box.
    ''' </summary>
    Private Sub primo_step_di_aggiotnameenti()
        Try
            ' The wait cursor is set back to the default on both the normal path and the Catch
            ' path.
            Me.Cursor = Cursors.WaitCursor
            aggiornamento_az_recupero1()
            aggironamento_az_recupero2()
            aggironamento_az_recupero3()
            aggironamento_az_recupero4()
            aggironamento_az_recupero5()
            aggironamento_az_recupero6()
            aggironamento_az_recupero7()
            aggiornamento_tabella_281118_1()
            aggiornamento_tabella_111218()
            aggiornamento_tabella_registro_movimenti()
            aggiornamento_tabella_righe_documenti()
            aggiornamento_tabella_nomeclatore()
            aggiornamento_tabella_anagrafica()
            aggiornamento_tabella_azienda()
            aggiornamento_tabella_tipo_documento()
            aggiornamento_tabella_azienda_1()
            aggiornamento_tabella_movimenti_magazzino()
            aggiornamento_tabella_testata_documenti()
            aggiornamento_tabella_causale()
            aggiornamento_tabella_aspetto()
            aggiornamento_tabella_porto()
            aggiornamento_tabella_trasporto()
            aggiornamento_tabella_azienda1()
            aggiornamento_tabella_righe_documenti1()
            aggiornamento_tabella_imballo()
            aggiornamento_tabella_azienda2()
            aggiornamento_tabella_testata_documenti1()
            aggiornamento_tabella_agenti_integrazione_anagrafica()
            aggiornamento_tabella_frutti_pendenti()
            aggiornamento_tabella_righe_doc_dsarticolo()
            aggiornamento_tabella_azienda_pthsian()
            aggiornamento_tabella_azienda_suer_passian()
            aggiornamento_tabella_annotazioni_rigo_doc()
            aggiornamento_tabella_azienda_decimali_qta()
            aggiornamento_tabella_movimenti_magazzino1()
            aggiornamento_tabella_azeienda_modifica_sottoint()
            aggiornamento_tabella_azeienda_modifica_1()
            aggiornamento_tabella_azeienda_modifica_2()
            aggiungi_documento_autofattura()
            aggiornamento_tabella_azienda_bndo()
            aggiornamento_tabella_azienda_fe()
            aggiornamento_tabella_movimenti_molitura()
            aggiornamento_tabella_movimenti_anagrafica()
            aggiornamento_tabella_azienda_fat_elet()
            aggiornamento_tabella_articoli_listino()
            aggiornamento_tabella_riepilogo_scadenze()
            aggiornamento_tabella_riepilogo_scadenze1()
            aggiornamento_tabella_riepilogo_scadenze2()
            aggiornamento_tabella_riepilogo_scadenze3()
            aggiornamento_tabella_riepilogo_scadenze4()
            aggiornamento_tabella_riepilogo_scadenze5()
            aggiornamento_tabella_riepilogo_scadenze6()
            aggiornamento_tabella_riepilogo_scadenze7()
            aggiornamento_tabella_riepilogo_scadenze8()
            aggiornamento_tabella_riepilogo_scadenze9()
            aggiornamento_tabella_riepilogo_scadenze10()
            aggiornamento_tabella_riepilogo_scadenze11()
            aggiornamento_tabella_riepilogo_scadenze12()
            aggiornamento_tabella_riepilogo_scadenze13()
            aggiornamento_tabella_riepilogo_scadenze14()
            aggiungi_documento_carico_scarico()
            aggiornamento_tabella_281118()
            aggiornamento_tabella_041218()
            aggiornamento_tabella_051218()
            aggiornamento_tabella_061218()
            aggiornamento_tabella_121218_1()
            aggiornamento_tabella_111218_1()
            aggiornameto_usacon_fatture()
            aggiornamento_tabella_131218_1()
            aggiornamento_030419()
            inserimento_causale_frantoio()
            inserimento_fondi_pendenti()
            aggiornamento_080419()
            aggiornamento_030419_1()

            ' Runs after aggiornamento_030419_1, which adds attv, passv and vsbl to
            ' tipi_documenti.
            Dim manager_tipi_documento As manager_tabella_tipo_documenti
            manager_tipi_documento = New manager_tabella_tipo_documenti(stringa_di_connesione)
            manager_tipi_documento.aggiorna_tipi_documenti_attive_e_passive()
            manager_tipi_documento = Nothing


            Dim manager_testata_documenti As manager_tabella_testata_documenti
            Dim manager_linea_lavorazione As manager_tabella_linea_lavorazione
            Dim manager_lavorazioni As manager_tabella_lavorazioni

            ' The lavorazioni table is created before linea_lavorazione, and both are created
            ' before inserimento_lavorazione_mandorle adds its nomenclature records.
            manager_lavorazioni = New manager_tabella_lavorazioni(stringa_di_connesione)
            manager_lavorazioni.crea_tabella()
            manager_lavorazioni = Nothing

            manager_testata_documenti = New manager_tabella_testata_documenti(stringa_di_connesione)
            manager_testata_documenti.aggiornamento_record_fatture_attive_passive()
            manager_testata_documenti = Nothing

            manager_linea_lavorazione = New manager_tabella_linea_lavorazione(stringa_di_connesione)
            manager_linea_lavorazione.crea_tabella()
            manager_linea_lavorazione = Nothing


            inserimento_lavorazione_mandorle()

            ' The riferimenti_ddt table is created after the nomenclature inserts and before
            ' aggironamento_100419.
            Dim manager_riferimenti_ddt As manager_tabella_riferimenti_ddt
            manager_riferimenti_ddt = New manager_tabella_riferimenti_ddt(stringa_di_connesione)
            manager_riferimenti_ddt.crea_tabella()
            manager_riferimenti_ddt = Nothing


            aggironamento_100419()

            ' Recording step 1 comes after every change above, including aggironamento_100419.
            INSERISCI_PRIMO_STEP_AGGIORNAMENTI()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Adds the DOUBLE columns pedanedate, pedanerese and plafonpedane to anagrafica, and fktrasp,
    ''' dstrasp and totalepedane to testata_documenti.
    ''' </summary>
    Private Sub aggiornamento_02()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "ALTER TABLE anagrafica ADD COLUMN pedanedate DOUBLE,pedanerese DOUBLE,plafonpedane DOUBLE"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            ' Reached only if the anagrafica ALTER succeeded. If those columns already exist, this
            ' call does not add the testata_documenti columns.
            str = "ALTER TABLE testata_documenti ADD COLUMN fktrasp INTEGER,dstrasp VARCHAR(250),totalepedane DOUBLE"
            comando = New OleDbCommand(str, connessione)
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
    ''' Second step: sets the wait cursor, applies aggiornamento_02 and records id 2. It has no Try
    ''' of its own, so an exception from opening a connection goes to its caller.
    ''' </summary>
    Private Sub secondo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        aggiornamento_02()
        INSERISCI_SECONDO_STEP_AGGIORNAMENTI()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Inserts (2, 'AGG2'); a duplicate id fails on the primary key and is discarded.
    ''' </summary>
    Private Sub INSERISCI_SECONDO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(2,'AGG2')"
            comando = New OleDbCommand(str, connessione)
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
    ''' Third step. The two fondi managers and the indici manager run before aggiornamento_03, which
    ''' drops testata_fondi and righe_fondi, so their calls still find those tables present. The
    ''' step ends by recording id 3, with no Try or cursor change.
    ''' </summary>
    Private Sub terzo_step_di_aggiornamenti()
        Dim manager_tabella_testata_fondi As manager_tabella_testata_fondi
        Dim manager_tabella_righe_fondi As manager_tabella_righe_fondi
        Dim manager_tabella_indici As manager_tabella_indici

        ' For each fondi table, crea_tabella_copia is called before crea_copia_tabella.
        manager_tabella_testata_fondi = New manager_tabella_testata_fondi(stringa_di_connesione)
        manager_tabella_testata_fondi.crea_tabella_copia()
        manager_tabella_testata_fondi.crea_copia_tabella()
        manager_tabella_testata_fondi = Nothing


        manager_tabella_righe_fondi = New manager_tabella_righe_fondi(stringa_di_connesione)
        manager_tabella_righe_fondi.crea_tabella_copia()
        manager_tabella_righe_fondi.crea_copia_tabella()
        manager_tabella_testata_fondi = Nothing

        manager_tabella_indici = New manager_tabella_indici(stringa_di_connesione)
        manager_tabella_indici.crea_tabella()
        manager_tabella_indici.configura_tabella()
        ' The year passed to the counter setup comes from My.Settings.anno_esercizio_incorso, not
        ' from the database, so it is the setting on the machine running the step.
        manager_tabella_indici.configura_contatori_per_aggiornmento_terzo_step_anno(My.Settings.anno_esercizio_incorso)
        manager_tabella_indici = Nothing

        aggiornamento_03()
        INSERISCI_TERZO_STEP_AGGIORNAMENTI()
    End Sub
    ''' <summary>
    ''' Adds fkrgfdpend to magazzino, then drops testata_fondi and righe_fondi.
    ''' </summary>
    Private Sub aggiornamento_03()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            ' The column on magazzino is added first, so a failure dropping either table does not
            ' prevent it.
            str = "ALTER TABLE magazzino ADD COLUMN fkrgfdpend INTEGER"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            ' The two DROPs run in order. If testata_fondi cannot be dropped, righe_fondi is left
            ' in place as well.
            str = "DROP TABLE testata_fondi"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            str = "DROP TABLE righe_fondi"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing

            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
    Private Sub INSERISCI_TERZO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(3,'AGG3')"
            comando = New OleDbCommand(str, connessione)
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
    ''' Adds pedanedate1 and pedanerese1 as DOUBLE columns to testata_documenti in one statement.
    ''' </summary>
    Private Sub aggiornamento_04()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "ALTER TABLE testata_documenti ADD COLUMN pedanedate1 DOUBLE,pedanerese1 DOUBLE"
            comando = New OleDbCommand(str, connessione)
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
    ''' Inserts (4, 'AGG4'); quarto_step_di_aggiornamenti calls it after aggiornamento_04.
    ''' </summary>
    Private Sub INSERISCI_QUARTO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(4,'AGG4')"
            comando = New OleDbCommand(str, connessione)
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
    ''' Fourth step: the column change, then the id 4 row, with no cursor change or Try. The row is
    ''' written even if aggiornamento_04 failed, because that helper catches its own errors.
    ''' </summary>
    Private Sub quarto_step_di_aggiornamenti()
        aggiornamento_04()
        INSERISCI_QUARTO_STEP_AGGIORNAMENTI()
    End Sub
    ''' <summary>
    ''' Inserts (5, 'AGG5') in the same way as the other step-recording helpers.
    ''' </summary>
    Private Sub INSERISCI_QUINTO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(5,'AGG5')"
            comando = New OleDbCommand(str, connessione)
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
    ''' Fifth step: aggiornamento_05, then the id 5 row. The row is inserted even when
    ''' aggiornamento_05 stopped partway, since that helper catches its own errors.
    ''' </summary>
    Private Sub quinto_step_di_aggiornamenti()
        aggiornamento_05()
        INSERISCI_QUINTO_STEP_AGGIORNAMENTI()
    End Sub
    ''' <summary>
    ''' Changes righe_documenti.annota to YESNO and adds aggpzqta (YESNO) and ndoc1 (INTEGER) to
    ''' tipi_documenti.
    ''' </summary>
    Private Sub aggiornamento_05()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            ' Changes the type of annota to YESNO. A failure here is caught on its own, so the two
            ' tipi_documenti columns are still added.
            Try
                str = "ALTER TABLE righe_documenti ALTER COLUMN annota YESNO"
                comando = New OleDbCommand(str, connessione)
                comando.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Cleared after the inner Try whether or not the ALTER succeeded.
            comando = Nothing

            str = "ALTER TABLE tipi_documenti ADD COLUMN aggpzqta YESNO"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing


            ' This is a separate statement from aggpzqta but runs in the same outer Try. If the
            ' aggpzqta ALTER fails, ndoc1 is not added.
            str = "ALTER TABLE tipi_documenti ADD COLUMN ndoc1 INTEGER"
            comando = New OleDbCommand(str, connessione)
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
    ''' Inserts (6, 'AGG6') in the same way as the other step-recording helpers; a repeated call
    ''' fails on the primary key and is discarded.
    ''' </summary>
    Private Sub INSERISCI_SETSO_STEP_AGGIORNAMENTI()
        Dim connessione As OleDbConnection
        Dim str As String
        Dim comando As OleDbCommand

        connessione = New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            str = "INSERT INTO aggiornamenti (id,descrizione) VALUES(6,'AGG6')"
            comando = New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing


            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub
End Class
