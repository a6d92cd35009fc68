' Partial form class that drives the main menu: it loads rich text from a fixed file into
' RichTextBox1, fills notification labels with counts from the table managers, and opens the other
' forms from buttons and menu items. It also holds one-off database upgrades. Each upgrade reads
' the magazzino rows, rewrites a date column in place, and then inserts its marker row (34, 35,
' 39, 41 or 50) into aggiornamenti. Further upgrades add columns to linea_lavorazione or insert
' document types 18, 19 and 20. Timer1 checks licence expiry on every tick, and several handlers
' reuse an open form instead of creating a second one.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System.Data.OleDb
Imports ixtelio

Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure here is swallowed by the empty Catch, so a missing or malformed file leaves
    ''' RichTextBox1 as it was.
    ''' </summary>
    Private Sub leggi_rcf()
        Try

            If File.Exists("C:\dratezo_basedati\MyDoc.txt") Then
                Dim percorso_file = "C:\dratezo_basedati\MyDoc.txt"
                Dim objReader As New StreamReader(percorso_file)
                Dim testo As String = objReader.ReadToEnd
                objReader.Close()
                ' The file holds pipe-separated segments; each segment is expected to be a
                ' complete RTF document.
                Dim x = testo.Split("|")


                ' The second assignment replaces the first, so the box ends up showing the segment
                ' after the first '|'. If there is no '|', ElementAt(1) throws and the box keeps
                ' the first segment. Text that is not valid RTF makes the Rtf setter throw, and
                ' the Catch absorbs it.
                RichTextBox1.Rtf = x.ElementAt(0).Trim
                RichTextBox1.Rtf = x.ElementAt(1).Trim


                objReader = Nothing

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills six labels with counts from three managers that all use stringa_di_connesione. Each
    ''' count is joined to its label caption with &amp;, which turns the number into text. There is
    ''' no Try, so any manager failure reaches the caller, and labels set before the failure keep
    ''' their new text.
    ''' </summary>
    Private Sub avvio_notifiche()

        Dim mae As New manager_tabella_anagrafica(stringa_di_connesione)

        lblnuovisoggettisian.Text = "Esportare Sian: " & mae.conta_soggetti_da_inviare_sian
        lblsogdacompl.Text = "Da completare: " & mae.conta_soggetti_da_completare
        lblsogsenzapicf.Text = "P.Iva e Cod.Fisc. mancanti: " & mae.conta_soggetti_senza_partita_iva_codice_fiscale
        mae = Nothing

        Dim mme As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

        lblopzsiandainviare.Text = "Da inviare Sian: " & mme.conta_operazioni_da_esportare_sian()

        mme = Nothing
        Dim mdo As New manager_tabella_testata_documenti(stringa_di_connesione)

        lbldainsdi.Text = "Da inviare Sdi: " & mdo.conta_documenti_da_inviare_sdi
        lblautofa.Text = "Autofatture Sdi: " & mdo.conta_documenti_autofattura_da_inviare_sdi
        mdo = Nothing

    End Sub

    ''' <summary>
    ''' Writes marker row 50 into aggiornamenti. Open runs before the Try, so a connection failure
    ''' reaches the caller. A failing INSERT is swallowed after the connection is closed.
    ''' </summary>
    Private Sub aggiorana_cinquanta()

        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim sqlstringa As String
        Try

            sqlstringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(50,'AGG50')"
            Dim cmd_carica As New OleDbCommand(sqlstringa, conn)
            cmd_carica.ExecuteNonQuery()
            cmd_carica = Nothing
            conn.Close()
            conn = Nothing
            'fine

        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Merges the hour and minute of orariocarico into data_operazione for every magazzino row with
    ''' id_magazzino &gt; 0. A second command runs on the same connection while the reader is still
    ''' open. Each UPDATE is keyed on both id_magazzino and anno.
    ''' </summary>
    Private Sub aggiorana_data_operazione_con_orario()

        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim rd_carica As OleDbDataReader = Nothing
        Try
        Dim sqlstringa As String = "SELECT id_magazzino,anno,data_operazione,orariocarico FROM magazzino WHERE id_magazzino >0"
        Dim cmd_carica As New OleDbCommand
        cmd_carica.CommandText = sqlstringa
        cmd_carica.Connection = conn
        rd_carica = cmd_carica.ExecuteReader
        cmd_carica = Nothing

        Dim data_operazione As Object = Nothing
        Dim orariocarico As Object = Nothing


        While rd_carica.Read

            Dim id_movimento As Integer = rd_carica.Item("id_magazzino")
            Dim anno As Integer = rd_carica.Item("anno")

            ' IsDate is False for DBNull, so rows with an empty column are skipped.
            If IsDate(rd_carica.Item("data_operazione")) = True Then
                data_operazione = rd_carica.Item("data_operazione")
            Else
                ' Resetting to Nothing on each row keeps a date from the previous row from being
                ' reused.
                data_operazione = Nothing
            End If

            If IsDate(rd_carica.Item("orariocarico")) = True Then
                orariocarico = rd_carica.Item("orariocarico")
            Else
                orariocarico = Nothing
            End If

            If IsDate(data_operazione) = True And IsDate(orariocarico) = True Then
                Dim dd As Date = data_operazione
                Dim ww As Date = orariocarico
                ' The Date is turned into text and the time is appended, then the result is
                ' converted back using the current culture. Example: dd = 05/03/2019 (midnight)
                ' and ww = 14:37 give "05/03/2019 14:37", which becomes 5 March 2019 14:37.
                Dim ad As Date = dd & " " & ww.ToString("HH:mm")

                Dim cmd_aggiorna As New OleDbCommand
                cmd_aggiorna.Connection = conn
                sqlstringa = "UPDATE magazzino SET data_operazione=@data_operazione" & " WHERE id_magazzino=" & id_movimento & " AND anno=" & anno

                cmd_aggiorna.CommandText = sqlstringa
                ' The new value goes in as a typed parameter, while id and anno are Integer values
                ' concatenated into the SQL text.
                aggiungi_parametro(cmd_aggiorna, "@data_operazione", OleDbType.Date, ad)
                cmd_aggiorna.ExecuteNonQuery()
                cmd_aggiorna = Nothing
            End If

        End While
        rd_carica.Close()
        rd_carica = Nothing
        ' The marker row for upgrade 35 is written only after every row has been rewritten. A
        ' failure mid-loop leaves the marker unwritten and propagates to the caller; the Finally
        ' closes the reader and the connection.
        sqlstringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(35,'AGG35')"
        Dim cmd_carica_agg_35 As New OleDbCommand(sqlstringa, conn)
        cmd_carica_agg_35.ExecuteNonQuery()
        cmd_carica_agg_35 = Nothing
        conn.Close()
        conn = Nothing
        Finally
            If rd_carica IsNot Nothing Then rd_carica.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try
        'fine

    End Sub

    ''' <summary>
    ''' Builds the same date-plus-time value as upgrade 35 from data_operazione and orariocarico,
    ''' but writes it into orariocarico instead. The marker row is 34.
    ''' </summary>
    Private Sub aggiorana_data_carico_con_orario()

        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim rd_carica As OleDbDataReader = Nothing
        Try
        Dim sqlstringa As String = "SELECT id_magazzino,anno,data_operazione,orariocarico FROM magazzino WHERE id_magazzino >0"
        Dim cmd_carica As New OleDbCommand
        cmd_carica.CommandText = sqlstringa
        cmd_carica.Connection = conn
        rd_carica = cmd_carica.ExecuteReader
        cmd_carica = Nothing

        Dim data_operazione As Object = Nothing
        Dim orariocarico As Object = Nothing

        While rd_carica.Read

            Dim id_movimento As Integer = rd_carica.Item("id_magazzino")
            Dim anno As Integer = rd_carica.Item("anno")

            If IsDate(rd_carica.Item("data_operazione")) = True Then
                data_operazione = rd_carica.Item("data_operazione")
            Else
                data_operazione = Nothing
            End If

            If IsDate(rd_carica.Item("orariocarico")) = True Then
                orariocarico = rd_carica.Item("orariocarico")
            Else
                orariocarico = Nothing
            End If

            If IsDate(data_operazione) = True And IsDate(orariocarico) = True Then
                Dim dd As Date = data_operazione
                Dim ww As Date = orariocarico
                ' The same string round trip as in upgrade 35. Example: dd = 05/03/2019 and ww =
                ' 09:10 give 5 March 2019 09:10, which is stored in orariocarico.
                Dim ad As Date = dd & " " & ww.ToString("HH:mm")

                Dim cmd_aggiorna As New OleDbCommand
                cmd_aggiorna.Connection = conn
                sqlstringa = "UPDATE magazzino SET orariocarico=@orariocarico" & " WHERE id_magazzino=" & id_movimento & " AND anno=" & anno

                cmd_aggiorna.CommandText = sqlstringa

                aggiungi_parametro(cmd_aggiorna, "@orariocarico", OleDbType.Date, ad)
                cmd_aggiorna.ExecuteNonQuery()
                cmd_aggiorna = Nothing
            End If

        End While
        rd_carica.Close()
        rd_carica = Nothing
        ' As with upgrade 35, the marker is inserted only after the loop finishes, so an exception
        ' during the loop leaves marker 34 unwritten.
        sqlstringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(34,'AGG34')"
        Dim cmd_carica_agg_34 As New OleDbCommand(sqlstringa, conn)
        cmd_carica_agg_34.ExecuteNonQuery()
        cmd_carica_agg_34 = Nothing
        conn.Close()
        conn = Nothing
        Finally
            If rd_carica IsNot Nothing Then rd_carica.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try
        'fine

    End Sub

    ''' <summary>
    ''' Applies the same merge to dataraccolta and orarioraccolta and records marker 39. The loop
    ''' variables keep the names used for data_operazione and orariocarico.
    ''' </summary>
    Private Sub aggiorana_data_raccolta_con_orario()

        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim rd_carica As OleDbDataReader = Nothing
        Try
        Dim sqlstringa As String = "SELECT id_magazzino,anno,dataraccolta,orarioraccolta FROM magazzino WHERE id_magazzino >0"
        Dim cmd_carica As New OleDbCommand
        cmd_carica.CommandText = sqlstringa
        cmd_carica.Connection = conn
        rd_carica = cmd_carica.ExecuteReader
        cmd_carica = Nothing

        Dim data_operazione As Object = Nothing
        Dim orariocarico As Object = Nothing

        While rd_carica.Read

            Dim id_movimento As Integer = rd_carica.Item("id_magazzino")
            Dim anno As Integer = rd_carica.Item("anno")

            If IsDate(rd_carica.Item("dataraccolta")) = True Then
                data_operazione = rd_carica.Item("dataraccolta")
            Else
                data_operazione = Nothing
            End If

            If IsDate(rd_carica.Item("orarioraccolta")) = True Then
                orariocarico = rd_carica.Item("orarioraccolta")
            Else
                orariocarico = Nothing
            End If

            If IsDate(data_operazione) = True And IsDate(orariocarico) = True Then
                Dim dd As Date = data_operazione
                Dim ww As Date = orariocarico
                ' The date of dataraccolta is kept with only the hours and minutes of
                ' orarioraccolta.
                Dim ad As Date = New Date(dd.Year, dd.Month, dd.Day, ww.Hour, ww.Minute, 0)

                Dim cmd_aggiorna As New OleDbCommand
                cmd_aggiorna.Connection = conn
                sqlstringa = "UPDATE magazzino SET dataraccolta=@dataraccolta" & " WHERE id_magazzino=" & id_movimento & " AND anno=" & anno

                cmd_aggiorna.CommandText = sqlstringa
                aggiungi_parametro(cmd_aggiorna, "@dataraccolta", OleDbType.Date, ad)
                cmd_aggiorna.ExecuteNonQuery()
                cmd_aggiorna = Nothing
            End If

        End While
        rd_carica.Close()
        rd_carica = Nothing
        ' Marker 39 is inserted only after every row has been visited.
        sqlstringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(39,'AGG39')"
        Dim cmd_carica_agg_39 As New OleDbCommand(sqlstringa, conn)
        cmd_carica_agg_39.ExecuteNonQuery()
        cmd_carica_agg_39 = Nothing
        conn.Close()
        conn = Nothing
        Finally
            If rd_carica IsNot Nothing Then rd_carica.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try
        'fine

    End Sub

    ''' <summary>
    ''' Copies the date part of data_operazione into dataop1 for every magazzino row that has a
    ''' valid date, then records marker 41.
    ''' </summary>
    Private Sub aggiorana_data_op1()

        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim rd_carica As OleDbDataReader = Nothing
        Try
        Dim sqlstringa As String = "SELECT id_magazzino,anno,data_operazione FROM magazzino WHERE id_magazzino >0"
        Dim cmd_carica As New OleDbCommand
        cmd_carica.CommandText = sqlstringa
        cmd_carica.Connection = conn
        rd_carica = cmd_carica.ExecuteReader
        cmd_carica = Nothing

        ' Assigning Nothing to a Date gives Date.MinValue. That value is never written, because
        ' the update below runs only when the column holds a date.
        Dim data_operazione As Date = Nothing

        While rd_carica.Read

            Dim id_movimento As Integer = rd_carica.Item("id_magazzino")
            Dim anno As Integer = rd_carica.Item("anno")

            If IsDate(rd_carica.Item("data_operazione")) = True Then
                data_operazione = rd_carica.Item("data_operazione")
            Else
                data_operazione = Nothing
            End If

            ' The test reads the column again rather than the variable, with the same result as
            ' the IsDate check above.
            If IsDate(rd_carica.Item("data_operazione")) = True Then

                Dim cmd_aggiorna As New OleDbCommand
                cmd_aggiorna.Connection = conn
                sqlstringa = "UPDATE magazzino SET dataop1=@dataop1" & " WHERE id_magazzino=" & id_movimento & " AND anno=" & anno

                cmd_aggiorna.CommandText = sqlstringa
                ' .Date drops the time. Example: 05/03/2019 14:37 is stored as 05/03/2019 00:00.
                aggiungi_parametro(cmd_aggiorna, "@dataop1", OleDbType.Date, data_operazione.Date)
                cmd_aggiorna.ExecuteNonQuery()
                cmd_aggiorna = Nothing
            End If

        End While
        rd_carica.Close()
        rd_carica = Nothing
        sqlstringa = "INSERT INTO aggiornamenti (id,descrizione) VALUES(41,'AGG41')"
        Dim cmd_carica_agg_41 As New OleDbCommand(sqlstringa, conn)
        cmd_carica_agg_41.ExecuteNonQuery()
        cmd_carica_agg_41 = Nothing
        conn.Close()
        conn = Nothing
        Finally
            If rd_carica IsNot Nothing Then rd_carica.Close()
            If conn IsNot Nothing Then conn.Close()
        End Try
        'fine

    End Sub

    ''' <summary>
    ''' Adds the integer columns fksansa and fkacqua to linea_lavorazione in a single ALTER TABLE.
    ''' Any error from the statement is swallowed after the connection is closed. A failure to open
    ''' the connection reaches the caller.
    ''' </summary>
    Private Sub aggironamento_100419()

        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()

        Try
            Dim sqlstringa As String = "ALTER TABLE linea_lavorazione ADD COLUMN fksansa INTEGER,fkacqua INTEGER"
            Dim cmd_insert As New OleDbCommand(sqlstringa, conn)
            cmd_insert.ExecuteNonQuery()
            cmd_insert = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Inserts document type 18, a professional fee note. Its electronic-invoice type is TD06, the
    ''' code the Italian e-invoicing format uses for a parcella. Any error from the insert is
    ''' swallowed.
    ''' </summary>
    Private Sub inserisci_fattura_proffesionisti()

        Try
            Dim tipo_doc_prof As New tabella_tipo_documenti
            With tipo_doc_prof
                .id_tipodocumento = 18
                .descrizione_documento = "Parcella"
                .numero_documento = 0
                .scarico = Nothing
                .magazzino = Nothing
                .carico = Nothing
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = Nothing
                .file_report = "fattura"
                .negativo = False
                .clienti = True
                .fornitori = False
                .pagamenti = True
                .tipo_doc_fattura_elettronica = "TD06"
            End With
            Dim mtd As New manager_tabella_tipo_documenti(stringa_di_connesione)
            mtd.inserimento_record(tipo_doc_prof)
            tipo_doc_prof = Nothing
            mtd = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inserts document types 19 (deferred purchase invoice) and 20 (purchase delivery note)
    ''' through one manager. If the first insert throws, the second is skipped and the error is
    ''' swallowed.
    ''' </summary>
    Private Sub inserisci_fattura_acquisto_diferrita_e_ddt()

        Try
            Dim tdpcd As New tabella_tipo_documenti
            With tdpcd
                .id_tipodocumento = 19
                .descrizione_documento = "Fattura differita di acquisto"
                .numero_documento = 0
                .scarico = False
                .magazzino = False
                .carico = True
                .lettera = ""
                .annotazione_documento = ""
                .disattiva_numerazione = True
                .file_report = "fattura"
                .negativo = False
                .clienti = False
                .fornitori = True
                .pagamenti = True
                .tipo_doc_fattura_elettronica = ""
            End With
            Dim mtd As New manager_tabella_tipo_documenti(stringa_di_connesione)
            mtd.inserimento_record(tdpcd)

            Dim ddt_acq As New tabella_tipo_documenti
            With ddt_acq
                .id_tipodocumento = 20
                .descrizione_documento = "Ddt di acquisto"
                .numero_documento = 0
                .scarico = False
                .magazzino = True
                .carico = True
                .lettera = ""
                .annotazione_documento = ""
                ' Both types set disattiva_numerazione to True, and only type 20 has magazzino set
                ' to True.
                .disattiva_numerazione = True
                .file_report = "ddt"
                .negativo = False
                .clienti = False
                .fornitori = True
                .pagamenti = False
                .tipo_doc_fattura_elettronica = ""
            End With
            mtd.inserimento_record(ddt_acq)
            ddt_acq = Nothing
            tdpcd = Nothing
            mtd = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Single-instance opening: an open view_prodotti is restored from minimised and brought
    ''' forward. A new one is created only when none is open.
    ''' </summary>
    Private Sub btnprodotti_Click(sender As Object, e As EventArgs) Handles btnprodotti.Click
        For Each form_aperta As Form In My.Application.OpenForms
            If TypeOf form_aperta Is view_prodotti Then
                form_aperta.WindowState = FormWindowState.Normal
                form_aperta.BringToFront()
                Exit Sub
            End If
        Next
        Dim moduloprodotto As New view_prodotti
        moduloprodotto.Show()

    End Sub

    ''' <summary>
    ''' The documents form opens only when a default warehouse exists. The tabella_magazzini created
    ''' here is replaced by the result of record_predefinito.
    ''' </summary>
    Private Sub btndocumenti_Click(sender As Object, e As EventArgs) Handles btndocumenti.Click
        Dim rec As New tabella_magazzini
        Dim mtm As New manager_tabella_magazzini(stringa_di_connesione)
        rec = mtm.record_predefinito
        If IsNothing(rec) = False Then
            For Each form_aperta As Form In My.Application.OpenForms
                If TypeOf form_aperta Is view_testata_documento Then
                    form_aperta.WindowState = FormWindowState.Normal
                    form_aperta.BringToFront()
                    Exit Sub
                End If
            Next
            Dim docplus As New view_testata_documento()
            docplus.Show()
        Else
            MsgBox("Specificare prima un magazzino predefinito", MsgBoxStyle.Exclamation, "Errore")
        End If

    End Sub

    ''' <summary>
    ''' Counts payment schedule rows whose due date is before today and that are not settled.
    ''' Example: an unsettled row due yesterday is counted, but one due today is not. lblnotpag is
    ''' shown only when the count is above zero.
    ''' </summary>
    Private Sub pagamenti_da_saldare()

        Try
            Dim conta_da_saldare As Integer
            Dim lrw As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
            Dim rw As New tabella_riepilogo_scadenza_pagamenti_documenti
            Dim mrw As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            ' A Nothing result leaves the count at zero, which hides the label.
            lrw = mrw.elenco_record(Nothing, Nothing, rw, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.voce_4, False)
            If IsNothing(lrw) = False Then
                For i = 0 To lrw.Count - 1
                    If lrw.Item(i).scadenza < Date.Today And lrw.Item(i).saldata = False Then
                        conta_da_saldare += 1
                    End If
                Next
            End If
            If conta_da_saldare > 0 Then
                lblnotpag.Visible = True
                lblnotpag.Text = "        Attenzione sono scaduti pagamenti n. " & conta_da_saldare
            Else
                lblnotpag.Visible = False
            End If
        Catch ex As Exception
            ' Any error stops Timer1, so ticks driven by that timer stop after a failure here.
            Timer1.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Runs the licence check only when demo_licenza is empty and abbonamento_licenza is "SI".
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Try


            If demo_licenza = "" Then
                Dim scadenza_c As Date = scadenza_licenza
                ' DateDiff counts days from the expiry date to today, so a positive value means
                ' the licence has expired. Example: expiry on the 10th and today the 12th give 2.
                Dim giorni_diff As Integer = CInt(DateDiff(DateInterval.Day, scadenza_c, Date.Today))

                If abbonamento_licenza = "SI" Then
                    If giorni_diff > 0 Then
                        ' The timer is stopped before the modal message so further ticks cannot
                        ' show it again. This form is then disposed and the activation form opens
                        ' in its place.
                        Timer1.Enabled = False
                        MsgBox("Attenzione rinnovare licenza", MsgBoxStyle.Critical, "DrateZo")
                        Dispose()
                        Dim cod_att As New codice_attivazione
                        cod_att.Show()
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any error also stops the timer and disposes this form, without opening the
            ' activation form.
            Timer1.Enabled = False
            Dispose()
        End Try
    End Sub

    Private Sub ListinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListinoToolStripMenuItem.Click

        ' Only users flagged as administrator in info_account can open the sales price list.
        If info_account.amministratore = True Then
            Dim ls As New view_lista_listino_vendite
            ls.Show()
        Else
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione", MsgBoxStyle.Exclamation, "DrateZo")
        End If

    End Sub

    Private Sub LottiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LottiToolStripMenuItem.Click

        For Each form_aperta As Form In My.Application.OpenForms
            If TypeOf form_aperta Is view_lotti Then
                form_aperta.WindowState = FormWindowState.Normal
                form_aperta.BringToFront()
                Exit Sub
            End If
        Next


        ' The lots form opens with btngeneralotto hidden and Button2 shown. An open instance is
        ' reused in the same way as the products form.
        Dim lotti As New view_lotti(0, 0, 0)
        lotti.btngeneralotto.Visible = False
        lotti.Button2.Visible = True
        lotti.Show()

    End Sub

    ''' <summary>
    ''' This handler and the ones below that show a form create a new instance on every click, so
    ''' repeated clicks open several copies. The handlers for products, documents, payments,
    ''' containers and lots reuse an open copy instead.
    ''' </summary>
    Private Sub NsBancheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NsBancheToolStripMenuItem.Click
        Dim bk As New view_nostrebanche
        bk.Show()
    End Sub

    Private Sub CodiciIvaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodiciIvaToolStripMenuItem.Click
        Dim iv As New view_aliquote_iva
        iv.Show()
    End Sub

    Private Sub TipiDiPagamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipiDiPagamentiToolStripMenuItem.Click
        Dim pay As New view_tipi_pagamenti
        pay.Show()
    End Sub

    Private Sub btnpagamenti_Click(sender As Object, e As EventArgs) Handles btnpagamenti.Click
        ' Reuses an open payment schedule form instead of opening a second one.
        For Each form_aperta As Form In My.Application.OpenForms
            If TypeOf form_aperta Is view_dettagli_scadenziario_pagamenti Then
                form_aperta.WindowState = FormWindowState.Normal
                form_aperta.BringToFront()
                Exit Sub
            End If
        Next
        Dim scl As New view_dettagli_scadenziario_pagamenti
        scl.Show()
    End Sub

    Private Sub MagazziniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MagazziniToolStripMenuItem.Click

        Dim vm As New view_lista_magazzini
        vm.Show()

    End Sub

    Private Sub RecipientiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecipientiToolStripMenuItem.Click
        ' Reuses an open containers form in the same way.
        For Each form_aperta As Form In My.Application.OpenForms
            If TypeOf form_aperta Is view_dettagli_recipienti Then
                form_aperta.WindowState = FormWindowState.Normal
                form_aperta.BringToFront()
                Exit Sub
            End If
        Next

        Dim rece As New view_dettagli_recipienti
        rece.Show()
    End Sub

    Private Sub AnnataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnataToolStripMenuItem.Click
        Dim an As New view_lista_annate
        an.Show()
    End Sub

    Private Sub NomeclatoreMagazzinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NomeclatoreMagazzinoToolStripMenuItem.Click
        Dim vn As New view_dettagli_nomeclatore_sian
        vn.Show()
    End Sub

    Private Sub AromiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AromiToolStripMenuItem.Click
        Dim vn As New view_lista_aromi
        vn.Show()
    End Sub

    Private Sub RegistroMovimentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroMovimentiToolStripMenuItem.Click
        Dim vn As New view_lista_registro_mov
        vn.Show()
    End Sub

    ''' <summary>
    ''' The Click handler of btnmagazzino has no effect.
    ''' </summary>
    Private Sub btnmagazzino_Click(sender As Object, e As EventArgs) Handles btnmagazzino.Click
    End Sub

    Private Sub AgentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgentiToolStripMenuItem.Click
        Dim vn As New view_lista_agente
        vn.Show()
    End Sub

    ''' <summary>
    ''' Clicking btnfruttipendenti has no effect.
    ''' </summary>
    Private Sub btnfruttipendenti_Click(sender As Object, e As EventArgs) Handles btnfruttipendenti.Click

    End Sub

    Private Sub AnnotazioneDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnotazioneDocumentoToolStripMenuItem.Click
        Dim vn As New view_lista_annotazioni
        vn.Show()
    End Sub

    ''' <summary>
    ''' Opens a new Intrastat list form on every click.
    ''' </summary>
    Private Sub tlsintrastat_Click(sender As Object, e As EventArgs) Handles tlsintrastat.Click
        Dim it As New view_lista_intrastat
        it.Show()
    End Sub

    ''' <summary>
    ''' The ButtonClick of btnmagazzino has no effect either, so this button does nothing when
    ''' clicked.
    ''' </summary>
    Private Sub btnmagazzino_ButtonClick(sender As Object, e As EventArgs) Handles btnmagazzino.ButtonClick

    End Sub
End Class
