Imports System.IO
Imports System.Data.OleDb
Imports System.Media


Partial Public Class view_menu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole start-up sequence of the menu in a fixed order: it applies any database
    ''' updates not yet recorded, checks the licence, loads company 1 and the default fiscal year,
    ''' copies the report templates, reads the company type, and finally calls leggi_rcf. A licence
    ''' failure disposes the menu and opens the activation window instead.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' The wait cursor and the disabled form keep the user from clicking the menu while the
        ' updates below change the database. Several later paths re-enable the form.
        Cursor = Cursors.WaitCursor


        Enabled = False

        ' Timer3_Tick rebuilds this same title on every tick, so the two lines must stay in step.
        Text = " Utente: " & info_account.user & " - Database: " & My.Settings.path_db

        ' Only the size comes from the settings. The current font family is kept.
        Font = New System.Drawing.Font(Font.FontFamily, My.Settings.dimensione_font)


        Dim conn As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        ' Open sits outside the Try, so a failure to open leaves Load before the Finally and
        ' before any update step runs.
        conn.Open()


        Dim cmd As OleDbCommand
        Dim sql As String

        Dim dr As OleDbDataReader = Nothing
        Try
        ' Each row of aggiornamenti marks one update as applied by its id. For example, a row with
        ' id 7 sets AGG7, so step 7 is skipped below.
        sql = "SELECT * FROM aggiornamenti"
        cmd = New OleDbCommand(sql, conn)
        dr = cmd.ExecuteReader
        ' With an empty table no flag is set here, so every step below whose flag is still False
        ' runs.
        If dr.HasRows Then
            While dr.Read
                ' Each row is tested against every listed id, and at most one matches. An id
                ' outside the listed set, such as 54 or 55, sets no flag.
                If dr("id") = 1 Then AGG1 = True
                If dr("id") = 2 Then AGG2 = True
                If dr("id") = 3 Then AGG3 = True
                If dr("id") = 4 Then AGG4 = True
                If dr("id") = 5 Then AGG5 = True
                If dr("id") = 6 Then AGG6 = True
                If dr("id") = 7 Then AGG7 = True
                If dr("id") = 8 Then AGG8 = True
                If dr("id") = 9 Then AGG9 = True
                If dr("id") = 10 Then AGG10 = True
                If dr("id") = 11 Then AGG11 = True
                If dr("id") = 12 Then AGG12 = True
                If dr("id") = 13 Then AGG13 = True
                If dr("id") = 14 Then AGG14 = True
                If dr("id") = 15 Then AGG15 = True
                If dr("id") = 16 Then AGG16 = True
                If dr("id") = 17 Then AGG17 = True
                If dr("id") = 18 Then AGG18 = True
                If dr("id") = 19 Then AGG19 = True
                If dr("id") = 20 Then AGG20 = True
                If dr("id") = 21 Then AGG21 = True
                If dr("id") = 22 Then AGG22 = True
                If dr("id") = 23 Then AGG23 = True
                If dr("id") = 24 Then AGG24 = True
                If dr("id") = 25 Then AGG25 = True
                If dr("id") = 26 Then AGG26 = True
                If dr("id") = 27 Then AGG27 = True
                If dr("id") = 28 Then AGG28 = True
                If dr("id") = 29 Then AGG29 = True
                If dr("id") = 30 Then AGG30 = True
                If dr("id") = 31 Then AGG31 = True
                If dr("id") = 32 Then AGG32 = True
                If dr("id") = 33 Then AGG33 = True
                If dr("id") = 34 Then AGG34 = True
                If dr("id") = 35 Then AGG35 = True
                If dr("id") = 36 Then AGG36 = True
                If dr("id") = 37 Then AGG37 = True
                If dr("id") = 38 Then AGG38 = True
                If dr("id") = 39 Then AGG39 = True
                If dr("id") = 40 Then AGG40 = True
                If dr("id") = 41 Then AGG41 = True
                If dr("id") = 42 Then AGG42 = True
                If dr("id") = 43 Then AGG43 = True
                If dr("id") = 44 Then AGG44 = True
                If dr("id") = 45 Then AGG45 = True
                If dr("id") = 46 Then AGG46 = True
                If dr("id") = 47 Then AGG47 = True
                If dr("id") = 48 Then AGG48 = True
                If dr("id") = 49 Then AGG49 = True
                If dr("id") = 50 Then AGG50 = True
                If dr("id") = 51 Then AGG51 = True
                If dr("id") = 52 Then AGG52 = True
                If dr("id") = 53 Then AGG53 = True
                If dr("id") = 56 Then AGG56 = True
                If dr("id") = 57 Then AGG57 = True
                If dr("id") = 58 Then AGG58 = True
                If dr("id") = 59 Then AGG59 = True
                If dr("id") = 60 Then AGG60 = True
                If dr("id") = 61 Then AGG61 = True
                If dr("id") = 62 Then AGG62 = True
                If dr("id") = 63 Then AGG63 = True
                If dr("id") = 64 Then AGG64 = True
                If dr("id") = 65 Then AGG65 = True
                If dr("id") = 66 Then AGG66 = True
                If dr("id") = 67 Then AGG67 = True
                If dr("id") = 68 Then AGG68 = True
                If dr("id") = 69 Then AGG69 = True
                If dr("id") = 70 Then AGG70 = True
                If dr("id") = 71 Then AGG71 = True
                If dr("id") = 72 Then AGG72 = True
                If dr("id") = 73 Then AGG73 = True
                If dr("id") = 74 Then AGG74 = True
                If dr("id") = 75 Then AGG75 = True
                If dr("id") = 76 Then AGG76 = True
                If dr("id") = 77 Then AGG77 = True
                If dr("id") = 78 Then AGG78 = True
                If dr("id") = 79 Then AGG79 = True
                If dr("id") = 80 Then AGG80 = True
                If dr("id") = 81 Then AGG81 = True
                If dr("id") = 82 Then AGG82 = True
                If dr("id") = 83 Then AGG83 = True
                If dr("id") = 84 Then AGG84 = True
                If dr("id") = 85 Then AGG85 = True
                If dr("id") = 86 Then AGG86 = True
                If dr("id") = 87 Then AGG87 = True
                If dr("id") = 88 Then AGG88 = True
                If dr("id") = 89 Then AGG89 = True
                If dr("id") = 90 Then AGG90 = True
                If dr("id") = 91 Then AGG91 = True
                If dr("id") = 92 Then AGG92 = True
                If dr("id") = 93 Then AGG93 = True
                If dr("id") = 94 Then AGG94 = True
                If dr("id") = 95 Then AGG95 = True
                If dr("id") = 96 Then AGG96 = True
                If dr("id") = 97 Then AGG97 = True
                If dr("id") = 98 Then AGG98 = True
                If dr("id") = 99 Then AGG99 = True
                If dr("id") = 100 Then AGG100 = True
                If dr("id") = 101 Then AGG101 = True
                If dr("id") = 102 Then AGG102 = True
                If dr("id") = 103 Then AGG103 = True
                If dr("id") = 104 Then AGG104 = True
                If dr("id") = 105 Then AGG105 = True
                If dr("id") = 106 Then AGG106 = True
                If dr("id") = 107 Then AGG107 = True
                If dr("id") = 108 Then AGG108 = True
                If dr("id") = 109 Then AGG109 = True
                If dr("id") = 110 Then AGG110 = True
                If dr("id") = 111 Then AGG111 = True
                If dr("id") = 112 Then AGG112 = True
                If dr("id") = 113 Then AGG113 = True
                If dr("id") = 114 Then AGG114 = True
                If dr("id") = 115 Then AGG115 = True
                If dr("id") = 116 Then AGG116 = True
                If dr("id") = 117 Then AGG117 = True
                If dr("id") = 118 Then AGG118 = True
                If dr("id") = 119 Then AGG119 = True
                If dr("id") = 120 Then AGG120 = True
                If dr("id") = 121 Then AGG121 = True
                If dr("id") = 122 Then AGG122 = True
                If dr("id") = 123 Then AGG123 = True
                If dr("id") = 124 Then AGG124 = True
            End While
        End If


        Finally
        ' The Finally closes the reader before its connection. It runs even when the query throws,
        ' and the exception then leaves Load without any update step running.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        cmd = Nothing
        conn.Close()
        conn = Nothing
        End Try


        ' The steps run strictly in ascending order after the connection above is closed. Each one
        ' runs only while its flag is False, so a later step always comes after the earlier steps
        ' of the same load. A new step needs a flag, a test in the reader loop and a call here, in
        ' that order.
        If AGG1 = False Then primo_step_di_aggiotnameenti()
        If AGG2 = False Then secondo_step_di_aggiornamenti()
        If AGG3 = False Then terzo_step_di_aggiornamenti()
        If AGG4 = False Then quarto_step_di_aggiornamenti()
        If AGG5 = False Then quinto_step_di_aggiornamenti()
        If AGG6 = False Then sesto_step_di_aggiornamenti()
        If AGG7 = False Then settimo_step_di_aggiornamenti()
        If AGG8 = False Then ottavo_step_di_aggiornamenti()
        If AGG9 = False Then nono_step_di_aggiornamenti()
        If AGG10 = False Then decimo_step_di_aggiornamenti()
        If AGG11 = False Then undicesimo_step_di_aggiornamenti()
        If AGG12 = False Then dodicecimo_step_di_aggiornamenti()
        If AGG13 = False Then tredicesimo_step_di_aggiornamenti()
        If AGG14 = False Then quartodicesimo_step_di_aggiornamenti()
        If AGG15 = False Then quindicesimo_step_di_aggiornamenti()
        If AGG16 = False Then sedicesimo_step_di_aggiornamenti()
        If AGG17 = False Then diciasettesimo_step_di_aggiornamenti()
        If AGG18 = False Then diciottesimo_step_di_aggiornamenti()
        If AGG19 = False Then diciannovesimo_step_di_aggiornamenti()
        If AGG20 = False Then ventesimo_step_di_aggiornamenti()
        If AGG21 = False Then ventunesimo_step_di_aggiornamenti()
        If AGG22 = False Then ventiduesimo_step_di_aggiornamenti()
        If AGG23 = False Then ventitresimo_step_di_aggiornamenti()
        If AGG24 = False Then ventiquattresimo_step_di_aggiornamenti()
        If AGG25 = False Then venticinquesimo_step_di_aggiornamenti()
        If AGG26 = False Then ventiseisimo_step_di_aggiornamenti()
        If AGG27 = False Then ventisettesimo_step_di_aggiornamenti()
        If AGG28 = False Then ventottesimo_step_di_aggiornamenti()
        If AGG29 = False Then ventinovesimo_step_di_aggiornamenti()
        If AGG30 = False Then trentesimo_step_di_aggiornamenti()
        If AGG31 = False Then trentunesimo_step_di_aggiornamenti()
        If AGG32 = False Then trentduesimo_step_di_aggiornamenti()
        If AGG33 = False Then trentatreesimo_step_di_aggiornamenti()
        If AGG34 = False Then aggiorana_data_carico_con_orario()
        If AGG35 = False Then aggiorana_data_operazione_con_orario()
        If AGG36 = False Then trentasesimo_step_di_aggiornamenti()
        If AGG37 = False Then trentasettesimo_step_di_aggiornamenti()
        If AGG38 = False Then trentottesimo_step_di_aggiornamenti()
        If AGG39 = False Then aggiorana_data_raccolta_con_orario()
        If AGG40 = False Then quarantesimo_step_di_aggiornamenti()
        If AGG41 = False Then aggiorana_data_op1()
        If AGG42 = False Then quarantaduesimo_step_di_aggiornamenti()
        If AGG43 = False Then quarantatresimo_step_di_aggiornamenti()
        If AGG44 = False Then quarantaquattresimo_step_di_aggiornamenti()
        If AGG45 = False Then quarantacinquesimo_step_di_aggiornamenti()
        If AGG46 = False Then quarantaseiesimo_step_di_aggiornamenti()
        If AGG47 = False Then quarantasettesimo_step_di_aggiornamenti()
        If AGG48 = False Then quarantottesimo_step_di_aggiornamenti()
        If AGG49 = False Then quarantanovesimo_step_di_aggiornamenti()
        If AGG50 = False Then aggiorana_cinquanta()
        If AGG51 = False Then cinquantunesimo_step_di_aggiornamenti()
        If AGG52 = False Then cinquantaduesimo_step_di_aggiornamenti()
        If AGG53 = False Then cinquantatreesimo_step_di_aggiornamenti()
        If AGG56 = False Then cinquantaseisimostep_di_aggiornamenti()
        If AGG57 = False Then cinquantasettesimo_step_di_aggiornamenti()
        If AGG58 = False Then cinquantottesimo_step_di_aggiornamenti()
        If AGG59 = False Then cinquantanovesimo_step_di_aggiornamenti()
        If AGG60 = False Then sessantesimo_step_di_aggiornamenti()
        If AGG61 = False Then sessantunesimo_step_di_aggiornamenti()
        If AGG62 = False Then sessantaduesimo_step_di_aggiornamenti()
        If AGG63 = False Then sessanttreismo_step_di_aggiornamenti()
        If AGG64 = False Then sessanttaquattreismo_step_di_aggiornamenti()
        If AGG65 = False Then sessanttacinquesimo_step_di_aggiornamenti()
        If AGG66 = False Then sessanttaseiesimo_step_di_aggiornamenti()
        If AGG67 = False Then sessanttasettesimo_step_di_aggiornamenti()
        If AGG68 = False Then sessanttatottesim_step_di_aggiornamenti()
        If AGG69 = False Then sessanttanovesimo_step_di_aggiornamenti()
        If AGG70 = False Then settantesimo_step_di_aggiornamenti()
        If AGG71 = False Then settantunesimo_step_di_aggiornamenti()
        If AGG72 = False Then settantaduesimo_step_di_aggiornamenti()
        If AGG73 = False Then settantresimo_step_di_aggiornamenti()
        If AGG74 = False Then settanquattresimo_step_di_aggiornamenti()
        If AGG75 = False Then settancinquesimo_step_di_aggiornamenti()
        If AGG76 = False Then settantaseiesimo_step_di_aggiornamenti()
        If AGG77 = False Then settantasettesimo_step_di_aggiornamenti()
        If AGG78 = False Then settantatottesimo_step_di_aggiornamenti()
        If AGG79 = False Then settantanovesimo_step_di_aggiornamenti()
        If AGG80 = False Then ottantesimo_step_di_aggiornamenti()
        If AGG81 = False Then ottantunesimo_step_di_aggiornamenti()
        If AGG82 = False Then ottantaduesimo_step_di_aggiornamenti()
        If AGG83 = False Then ottantresimo_step_di_aggiornamenti()
        If AGG84 = False Then ottantaquattresimo_step_di_aggiornamenti()
        If AGG85 = False Then ottantacinquesimo_step_di_aggiornamenti()
        If AGG86 = False Then aggiornamento_86()
        If AGG87 = False Then aggiornamento_87()
        If AGG88 = False Then aggiornamento_88()
        If AGG89 = False Then aggiornamento_89()
        If AGG90 = False Then aggiornamento_90()
        If AGG91 = False Then aggiornamento_91()
        If AGG92 = False Then aggiornamento_92()
        If AGG93 = False Then aggiornamento_93()
        If AGG94 = False Then aggiornamento_94()
        If AGG95 = False Then aggiornamento_95()
        If AGG96 = False Then aggiornamento_96()
        If AGG97 = False Then aggiornamento_97()
        If AGG98 = False Then aggiornamento_98()
        If AGG99 = False Then aggiornamento_99()
        If AGG100 = False Then aggiornamento_100()
        If AGG101 = False Then aggiornamento_101()
        If AGG102 = False Then aggiornamento_102()
        If AGG103 = False Then aggiornamento_103()
        If AGG104 = False Then aggiornamento_104()
        If AGG105 = False Then aggiornamento_105()
        If AGG106 = False Then aggiornamento_106()
        If AGG107 = False Then aggiornamento_107()
        If AGG108 = False Then aggiornamento_108()
        If AGG109 = False Then aggiornamento_109()
        If AGG110 = False Then aggiornamento_110()
        If AGG111 = False Then aggiornamento_111()
        If AGG112 = False Then aggiornamento_112()
        If AGG113 = False Then aggiornamento_113()
        If AGG114 = False Then aggiornamento_114()
        If AGG115 = False Then aggiornamento_115()
        If AGG116 = False Then aggiornamento_116()
        If AGG117 = False Then aggiornamento_117()
        If AGG118 = False Then aggiornamento_118()
        If AGG119 = False Then aggiornamento_119()
        If AGG120 = False Then aggiornamento_120()
        If AGG121 = False Then aggiornamento_121()
        If AGG122 = False Then aggiornamento_122()
        If AGG123 = False Then aggiornamento_123()
        If AGG124 = False Then aggiornamento_124()


        ' The form is enabled again before the licence check, so the message boxes below appear
        ' over a usable menu.
        Enabled = True
        Cursor = Cursors.Default

        ' An empty demo_licenza takes the full-licence path. Any other value skips every licence
        ' check and only marks the status label as demo mode.
        If demo_licenza = "" Then

            Try


                ' Only id_azienda is set here, and dettagli_codattv takes no argument from this
                ' object. Its result is the stored activation code.
                Dim info_aziende As New ixtelio.tabella_azienda

                info_aziende.id_azienda = 1

                Dim manager_info_aziende As New ixtelio.manager_tabella_azienda(stringa_di_connesione)

                info_aziende.codice_attivazione = manager_info_aziende.dettagli_codattv()

                manager_info_aziende = Nothing

                ' With no stored code, the menu is disposed and the activation window opened.
                ' Return then skips the company, fiscal-year, template and company-type setup
                ' below.
                If info_aziende.codice_attivazione = "" Then

                    Dispose()
                    Dim finestra_codice_attivazione As New codice_attivazione
                    finestra_codice_attivazione.Show()
                    Return

                Else

                    Dim licenza As String = info_aziende.codice_attivazione
                    ' The decoded text is split on hyphens into fields read by position: partita
                    ' IVA, subscription, expiry, then the warehouse, payments, pending fruit,
                    ' packaging, Intrastat and employee flags. Fewer than nine parts makes an
                    ' index raise, which the Catch below reports as an invalid licence.
                    licenza = EncryptDecrypt(info_aziende.codice_attivazione, "YOUR_LICENSE_KEY", False)
                    Dim codice() As String = Split(licenza, "-")
                    piva_licenza = codice(0)
                    abbonamento_licenza = codice(1)
                    scadenza_licenza = codice(2)
                    magazzino_licenza = codice(3)
                    pagamenti_licenza = codice(4)
                    fondipendenti_licenza = codice(5)
                    imballi_licenza = codice(6)
                    intrastat_licenza = codice(7)
                    dipendenti_licenza = codice(8)


                    ' Only the exact text "NO" hides a feature button. Any other value, including
                    ' lower-case "no", leaves it visible.
                    If magazzino_licenza = "NO" Then btnmagazzino.Visible = False
                    If pagamenti_licenza = "NO" Then btnpagamenti.Visible = False
                    If fondipendenti_licenza = "NO" Then btnfruttipendenti.Visible = False
                    If imballi_licenza = "NO" Then tlimb.Visible = False
                    If intrastat_licenza = "NO" Then tlsintrastat.Visible = False
                    If dipendenti_licenza = "NO" Then ToolStripSplitButton1.Visible = False
                    ' The expiry text is converted with the current culture. A text that cannot be
                    ' converted throws and ends in the Catch below.
                    Dim scadenza_licenza_in_formato_data As DateTime = CType(scadenza_licenza, DateTime)


                    ' The expiry is shown only for subscription licences, appended to whatever
                    ' lblnotpag already holds.
                    If abbonamento_licenza = "SI" Then lblnotpag.Text = lblnotpag.Text & " - Scadenza licenza: " & scadenza_licenza_in_formato_data.ToString("dd/MM/yyy")
                    If piva_licenza <> codice(0) Then

                        MsgBox("Attenzione licenza non valida", MsgBoxStyle.Critical, "DrateZo")
                        Dispose()
                        Dim finestra_codice_attivazione As New codice_attivazione
                        finestra_codice_attivazione.Show()

                    End If

                    Dim giorni_di_tolleranza As Integer


                    ' DateDiff counts days from the expiry to today. An expiry two days ago gives
                    ' 2, today gives 0, and a future expiry gives a negative number. So only a
                    ' positive count, meaning the expiry has passed, triggers the renewal message.
                    giorni_di_tolleranza = DateDiff(DateInterval.Day, scadenza_licenza_in_formato_data, Date.Today)
                    ' Only subscription licences expire. For any other value, the date is parsed
                    ' but never compared.
                    If abbonamento_licenza = "SI" Then
                        If giorni_di_tolleranza > 0 Then


                            MsgBox("Attenzione rinnovare licenza", MsgBoxStyle.Critical, "DrateZo")
                            Dispose()
                            Dim finestra_codice_attivazione As New codice_attivazione
                            finestra_codice_attivazione.Show()

                        End If
                    End If
                End If
                ' Re-enabling here covers every path that reaches the end of the Try without
                ' throwing.
                Enabled = True
                Cursor = Cursors.Default

                info_aziende = Nothing


            Catch ex As Exception
                MsgBox("Attenzione licenza non valida", MsgBoxStyle.Critical, "DrateZo")
                Enabled = True
                Cursor = Cursors.Default
                Dispose()
                Dim finestra_codice_attivazione As New codice_attivazione
                finestra_codice_attivazione.Show()
            End Try

        Else
            ' Demo mode keeps every feature button visible, because the NO checks above run only
            ' with a real licence.
            lblnotpag.Text = lblnotpag.Text & " - Modalità dimostrativa"
        End If
        ' idaziendagenerale is not declared in this method. It is filled with the full record of
        ' company 1 on both the licence and the demo path, after the licence checks.
        idaziendagenerale.id_azienda = 1
        Dim manager_idaziendagenerale As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        idaziendagenerale = manager_idaziendagenerale.dettagli_record(idaziendagenerale)
        manager_idaziendagenerale = Nothing


        Dim record_anno_di_esercizio As New ixtelio.tabella_anno_esercizio

        Dim manager_record_anno_di_esercizio As New ixtelio.manager_tabella_anno_esercizio(stringa_di_connesione)

        ' record_predefinito replaces the empty instance created above, and gives Nothing when no
        ' fiscal year is marked as default.
        record_anno_di_esercizio = manager_record_anno_di_esercizio.record_predefinito

        manager_record_anno_di_esercizio = Nothing

        ' Without a default fiscal year, both the tool strip and the menu strip stay disabled for
        ' this session. The stored year setting and the year box are then left unchanged.
        If IsNothing(record_anno_di_esercizio) Then

            ToolStrip1.Enabled = False
            MenuStrip1.Enabled = False
            MsgBox("Specificare prima l'anno di esercizio", MsgBoxStyle.Exclamation, "DrateZo")

        Else

            ' A mismatch means the default year differs from the one this machine last loaded. The
            ' counters are then reset for the new year, once per change: the setting is updated
            ' below, so the next load with the same default year skips this block.
            If record_anno_di_esercizio.anno_esercizio <> My.Settings.anno_esercizio_incorso Then


                Cursor = Cursors.WaitCursor
                Enabled = False

                Dim manager_indici As New ixtelio.manager_tabella_indici(stringa_di_connesione)
                ' The form is disabled with the wait cursor while the counters are reconfigured,
                ' and enabled again right after.
                manager_indici.configura_contatori_per_nuovo_anno(record_anno_di_esercizio.anno_esercizio)
                manager_indici = Nothing
                Enabled = True
                Cursor = Cursors.Default


            End If


            txtanno.Text = record_anno_di_esercizio.anno_esercizio


            ' Storing the year here is what stops the counter reset from repeating on later loads
            ' with the same default year.
            My.Settings.anno_esercizio_incorso = record_anno_di_esercizio.anno_esercizio


        End If


        Try

            ' A template is copied only when its target is missing, so a copy already in the data
            ' folder is never overwritten. The first failure, such as a missing target folder or
            ' source file, jumps to the Catch and skips the remaining copies.
            If Not File.Exists("C:\dratezo_basedati\Analitica.xlsx") Then
                FileCopy(Application.StartupPath & "\report\Analitica.xlsx", "C:\dratezo_basedati\Analitica.xlsx")

            End If

            If Not File.Exists("C:\dratezo_basedati\Lotti.xlsx") Then
                FileCopy(Application.StartupPath & "\report\Lotti.xlsx", "C:\dratezo_basedati\Lotti.xlsx")

            End If

            If Not File.Exists("C:\dratezo_basedati\recipienti.xlsx") Then
                FileCopy(Application.StartupPath & "\report\recipienti.xlsx", "C:\dratezo_basedati\recipienti.xlsx")

            End If

            ' The sound file goes into the suoni subfolder. If that folder does not exist, the
            ' copy throws and only the error message is shown.
            If Not File.Exists("C:\dratezo_basedati\suoni\categorie.wav") Then
                FileCopy(Application.StartupPath & "\suoni\categorie.wav", "C:\dratezo_basedati\suoni\categorie.wav")

            End If

        Catch ex As Exception
            ' A copy failure only shows its message. Start-up then goes on to the company type and
            ' leggi_rcf.
            Enabled = True
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try


        Try
            Dim ds_azienda As New DataSet

            ' azienda.xml is read into a DataSet. Its aziende table lists each company database by
            ' its percorso, together with a tipo.
            ds_azienda.ReadXml("C:\dratezo_basedati\azienda.xml")


            Dim tipo_azienda As String
            tipo_azienda = "Azienda Default"
            ' Every row is compared with the current database path. If several rows match, the
            ' last one wins, and with no match the default text stays.
            For i As Integer = 0 To ds_azienda.Tables("aziende").Rows.Count - 1

                ' The comparison is exact text equality with My.Settings.path_db, so a path
                ' written differently in the XML, for example with another letter case, does not
                ' match.
                If ds_azienda.Tables("aziende").Rows(i)("percorso") = My.Settings.path_db Then
                    tipo_azienda = ds_azienda.Tables("aziende").Rows(i)("tipo")
                End If

            Next i

            Label3.Text = tipo_azienda


        Catch ex As Exception
            ' A missing file, a missing aziende table or a missing column all end here and show
            ' the default type.
            Label3.Text = "Azienda Default"

        End Try


        ' leggi_rcf runs after the fiscal year and the company record above have been loaded.
        leggi_rcf()

        ' The final re-enable also covers the path where no default fiscal year exists, and the
        ' path where a template copy failed.
        Enabled = True
        Cursor = Cursors.Default

    End Sub

End Class
