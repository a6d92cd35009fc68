' Handles part of the warehouse-movement detail form: highlighting input fields while they have
' focus, picking a certificate date from a calendar dialog, clearing the destination warehouse,
' generating or choosing an exit code, and assigning recipient lots from a database counter or by
' hand. The handlers share two movement objects, info_magazzino_carico for the loading side and
' info_magazzino_scarico for the unloading side, and copy their values into text boxes. Database
' work uses stringa_di_connesione, either through direct OleDb commands or through the manager
' classes. Assigning a lot requires a nonzero fk_recipiente on the relevant side; otherwise the
' handler does nothing.
Imports System.Data.OleDb

Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

#Region "Info imballo scarico"
    Private Sub tlsinfoimballoscarico_Click(sender As System.Object, e As System.EventArgs) Handles tlsinfoimballoscarico.Click
        ' Only reports the confezionato flag of the unloading record and changes nothing.
        If info_magazzino_scarico.confezionato Then
            MsgBox("Imballo confezionato")
        Else
            MsgBox("Imballo non confezionato")
        End If
    End Sub
#End Region
#Region "data del certificato"
    Private Sub LinkLabel11_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        data_certificato()
    End Sub
    ''' <summary>
    ''' Shared by the link label and the F1 key in the date field. The date is copied into
    ''' txtdatacert only when the dialog returns OK, so Cancel keeps the current text. Any exception
    ''' is swallowed, which leaves the field unchanged and shows no message.
    ''' </summary>
    Private Sub data_certificato()
        Try
            Dim calendario As New view_calendario
            If calendario.ShowDialog = DialogResult.OK Then
                txtdatacert.Text = calendario.dataselezionata
            End If
            calendario.Dispose()
        Catch ex As Exception

        End Try


    End Sub
    Private Sub txtdatacert_GotFocus(sender As Object, e As System.EventArgs) Handles txtdatacert.GotFocus
        ' Bisque marks the field that has focus, and LostFocus restores white; every text field in
        ' this file follows the same pair.
        txtdatacert.BackColor = Color.Bisque
    End Sub
    Private Sub txtdatacert_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtdatacert.KeyDown
        ' F1 opens the same calendar picker that the link label opens.
        If e.KeyCode = Keys.F1 Then

            data_certificato()
        End If
    End Sub
    Private Sub txtdatacert_LostFocus(sender As Object, e As System.EventArgs) Handles txtdatacert.LostFocus
        txtdatacert.BackColor = Color.White
    End Sub
    Private Sub txtdatacert_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtdatacert.MaskInputRejected

    End Sub
#End Region
#Region "numero certificato"
    Private Sub txtnumcert_GotFocus(sender As Object, e As System.EventArgs) Handles txtnumcert.GotFocus
        txtnumcert.BackColor = Color.Bisque
    End Sub

    Private Sub txtnumcert_LostFocus(sender As Object, e As System.EventArgs) Handles txtnumcert.LostFocus
        txtnumcert.BackColor = Color.White
    End Sub

    Private Sub txtnumcert_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnumcert.TextChanged

    End Sub
#End Region
#Region "basy articolo scarico"
    Private Sub txtcoldal_GotFocus(sender As Object, e As System.EventArgs) Handles txtcoldal.GotFocus
        txtcoldal.BackColor = Color.Bisque
    End Sub

    Private Sub txtcoldal_LostFocus(sender As Object, e As System.EventArgs) Handles txtcoldal.LostFocus
        txtcoldal.BackColor = Color.White
    End Sub

    Private Sub txtcoldal_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcoldal.TextChanged

    End Sub
#End Region
#Region "basy articolo imballo"
    Private Sub txtcolal_GotFocus(sender As Object, e As System.EventArgs) Handles txtcolal.GotFocus
        txtcolal.BackColor = Color.Bisque
    End Sub

    Private Sub txtcolal_LostFocus(sender As Object, e As System.EventArgs) Handles txtcolal.LostFocus
        txtcolal.BackColor = Color.White
    End Sub

    Private Sub txtcolal_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcolal.TextChanged

    End Sub
#End Region
#Region "basy capienza confezione"
    Private Sub txtcapconf_GotFocus(sender As Object, e As System.EventArgs) Handles txtcapconf.GotFocus
        txtcapconf.BackColor = Color.Bisque
    End Sub

    Private Sub txtcapconf_LostFocus(sender As Object, e As System.EventArgs) Handles txtcapconf.LostFocus
        txtcapconf.BackColor = Color.White
    End Sub

    Private Sub txtcapconf_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcapconf.TextChanged

    End Sub
#End Region
#Region "cancella magazzino di destinazione"
    ''' <summary>
    ''' Zeroes the destination warehouse on both the loading and the unloading record so they stay
    ''' in step, then blanks the displayed name.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        info_magazzino_carico.fk_idmagazzino_destinazione = 0
        info_magazzino_scarico.fk_idmagazzino_destinazione = 0
        txtmagdest.Text = ""
    End Sub
#End Region
#Region "creazione codice uscita"
    ''' <summary>
    ''' Increments the counter in codiceuscita and reads it back on the same open connection, so the
    ''' box shows the value after the increment: a stored 41 becomes 42 and 42 is displayed. Finally
    ''' closes the connection even if a command fails, and with no Catch the exception still reaches
    ''' the caller.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Dim cn1 As New OleDbConnection(stringa_di_connesione)
        cn1.Open()
        Try

        ' Without a WHERE clause the increment applies to every row of the table.
        Dim comando As New OleDbCommand("UPDATE codiceuscita SET id=id+1", cn1)
        comando.ExecuteNonQuery()
        comando = Nothing

        comando = New OleDbCommand("SELECT id FROM codiceuscita", cn1)
        ' ExecuteScalar returns the first column of the first row as an Object, which is
        ' implicitly converted to text here.
        txtcoduscita.Text = comando.ExecuteScalar
        comando = Nothing

        Finally
            cn1.Close()
        End Try
        cn1 = Nothing
    End Sub
    Private Sub txtcoduscita_GotFocus(sender As Object, e As System.EventArgs) Handles txtcoduscita.GotFocus
        txtcoduscita.BackColor = Color.Bisque
    End Sub

    Private Sub txtcoduscita_LostFocus(sender As Object, e As System.EventArgs) Handles txtcoduscita.LostFocus
        txtcoduscita.BackColor = Color.White
    End Sub
#End Region

#Region "creazione lotto generale del recipiente"
    Private Sub tlsgeneralottorec_Click(sender As System.Object, e As System.EventArgs) Handles tlsgeneralottorec.Click
        ' A zero fk_recipiente means no recipient is set, and the click is ignored.
        If info_magazzino_carico.fk_recipiente <> 0 Then
            Dim dati_recipiente As New tabella_recipienti
            dati_recipiente.id_recipiente = info_magazzino_carico.fk_recipiente
            Dim manage_prodotti As New manager_tabella_recipienti(stringa_di_connesione)
            ' Loads the recipient row by id only so that its codice_recipiente can be shown next
            ' to the lot.
            dati_recipiente = manage_prodotti.dettagli_record(dati_recipiente)
            manage_prodotti = Nothing

            Dim manager_carico As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim contatore As Integer
            ' The next lot number comes from the movements manager's counter.
            contatore = manager_carico.contatore_lottorecipiente
            manager_carico = Nothing
            ' The "00000" format pads to five digits, so a counter of 37 gives "L00037"; a value
            ' above 99999 simply produces more digits.
            info_magazzino_carico.lottorecipiente = "L" & contatore.ToString("00000")
            ' Displayed as "recipient code : lot".
            txtreccarico.Text = dati_recipiente.codice_recipiente & " : " & info_magazzino_carico.lottorecipiente

            dati_recipiente = Nothing
        End If
    End Sub
#End Region
#Region "inseirsco manuale lotto del recipiente di carico"
    ''' <summary>
    ''' Works like the generated lot, but the lot text is typed by the user. An empty entry, which
    ''' is also what InputBox returns on Cancel, leaves the existing lot untouched.
    ''' </summary>
    Private Sub AssegnaLottoManualeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AssegnaLottoManualeToolStripMenuItem.Click
        If info_magazzino_carico.fk_recipiente <> 0 Then
            Dim lotto_manuale As String = InputBox("Scrivi lotto", "Lotto", "")
            If lotto_manuale <> "" Then
                Dim dati_recipiente As New tabella_recipienti
                dati_recipiente.id_recipiente = info_magazzino_carico.fk_recipiente
                Dim manage_prodotti As New manager_tabella_recipienti(stringa_di_connesione)
                dati_recipiente = manage_prodotti.dettagli_record(dati_recipiente)
                manage_prodotti = Nothing
                ' The typed text is stored exactly as entered, with no format or uniqueness check.
                info_magazzino_carico.lottorecipiente = lotto_manuale

                txtreccarico.Text = dati_recipiente.codice_recipiente & " : " & info_magazzino_carico.lottorecipiente

                dati_recipiente = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the loading-side handler: it reads fk_recipiente from the unloading record and
    ''' writes the result to txtrecscarico.
    ''' </summary>
    Private Sub tlsassegnalottomanuale_Click(sender As System.Object, e As System.EventArgs) Handles tlsassegnalottomanuale.Click
        If info_magazzino_scarico.fk_recipiente <> 0 Then
            Dim lotto_manuale As String = InputBox("Scrivi lotto", "Lotto", "")
            If lotto_manuale <> "" Then
                Dim dati_recipiente As New tabella_recipienti
                dati_recipiente.id_recipiente = info_magazzino_scarico.fk_recipiente
                Dim manage_prodotti As New manager_tabella_recipienti(stringa_di_connesione)
                dati_recipiente = manage_prodotti.dettagli_record(dati_recipiente)
                manage_prodotti = Nothing
                info_magazzino_scarico.lottorecipiente = lotto_manuale

                txtrecscarico.Text = dati_recipiente.codice_recipiente & " : " & info_magazzino_scarico.lottorecipiente

                dati_recipiente = Nothing
            End If

        End If
    End Sub
#End Region
#Region "elenco codice uscita pertrasferimenti"
    ''' <summary>
    ''' Fills a list dialog with the exit codes returned by elencolottidiscaricopertrasferimento. On
    ''' OK, the selected entry's text becomes txtcoduscita. If the manager returns Nothing, the
    ''' dialog still opens, just empty. Exceptions are swallowed silently.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        Try
            Dim elenco_finestra As New elencodicediuscicat
            Dim manager_info_magazzino_carico As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim lista_codice_uscita As New List(Of String)
            ' The freshly created list is replaced by the manager's result, so only the returned
            ' list is used.
            lista_codice_uscita = manager_info_magazzino_carico.elencolottidiscaricopertrasferimento
            manager_info_magazzino_carico = Nothing
            If Not IsNothing(lista_codice_uscita) Then
                For i As Integer = 0 To lista_codice_uscita.Count - 1
                    ' Each code is added as its string form, so the dialog shows and returns plain
                    ' text.
                    elenco_finestra.ListBox1.Items.Add(lista_codice_uscita(i).ToString)
                Next
                lista_codice_uscita = Nothing
            End If

            If elenco_finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtcoduscita.Text = elenco_finestra.ListBox1.Text
            End If
            elenco_finestra.Dispose()

            lista_codice_uscita = Nothing
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
