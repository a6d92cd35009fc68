' Edits one maintenance record kept in the shared `info` object. Lookup dialogs fill its foreign
' keys and the matching display boxes. Saving checks the date, works out the due date from the
' chosen maintenance type, then inserts or updates through the manager. `nuovo` chooses between
' insert and update: a record loaded from the list is updated, while a renewal copied from the due
' list is inserted as a new record. `tastiera` marks unsaved typing and can block closing.
Imports ixtelio

Public Class viewdettagligestionemanutenzione
    ''' <summary>
    ''' The one record the form works on. Every lookup writes its key here and save passes it to the
    ''' manager. Loading from the list swaps in a whole new object.
    ''' </summary>
    Dim info As New tabellagestionemanutenzioni
    ''' <summary>
    ''' True makes the next save an insert with a fresh id. Only loading from the list sets it
    ''' False, which turns saves into updates of that record.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' Set only by the form's KeyPress, so picking values through the lookup dialogs does not mark
    ''' the form as unsaved. It is cleared by a successful save and by the delete button.
    ''' </summary>
    Dim tastiera As Boolean = False
    ''' <summary>
    ''' Resets both the text boxes and `info`, and sets `nuovo` so the next save inserts. It leaves
    ''' `tastiera` untouched.
    ''' </summary>
    Private Sub azzeracampi()
        nuovo = True
        ' Assigning a Date to Text converts it with the current culture's short date format.
        ' Date.Today has no time part, so only the date shows.
        txtdtop.Text = Date.Today
        txtcliente.Text = ""
        txttecnico.Text = ""
        txtarticolo.Text = ""
        txtmanutenzione.Text = ""
        txtseriale.Text = ""
        txtannotazione.Text = ""

        With info
            .idmanu = Nothing
            .datamanu = Nothing
            .fkclientemanu = Nothing
            .fktecnicomanu = Nothing
            .fkarticolomanu = Nothing
            .fktipomanu = Nothing
            .scadenza = Nothing
            .seriale = ""
            .annotazioni = ""

        End With


    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim selezionadate As New view_calendario
            ' Only OK copies the picked date. Cancel or any exception, which the empty Catch
            ' absorbs, leaves the current date as it was.
            If selezionadate.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtdtop.Text = selezionadate.dataselezionata
            End If
            selezionadate.Dispose()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub viewdettagligestionemanutenzione_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub viewdettagligestionemanutenzione_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If tastiera = True Then
            ' A plain warning comes first. Only the second question decides the outcome, and
            ' answering No is the only way to keep the form open.
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            Dim risposta As Integer = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then
                e.Cancel = True
            End If
        End If
        
    End Sub

    Private Sub viewdettagligestionemanutenzione_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub

    Private Sub viewdettagligestionemanutenzione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the current font family and takes only the size from the settings.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        txtdtop.Text = Date.Today
    End Sub

    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Try
            Dim selezionacliente As New view_lista_anagrafica
            Dim infocliente As New tabella_anagrafica
            Dim manager_cliente As New manager_tabella_anagrafica(stringa_di_connesione)


            If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Column 0 of the current row is taken as the record id. If no cell is current,
                ' the exception is caught and `info` is left as it was.
                infocliente.id_anagrafica = selezionacliente.dtgrid.Item(0, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
                ' dettagli_record loads the full record for that id, and its denominazione is what
                ' the text box shows.
                infocliente = manager_cliente.dettagli_record(infocliente)
                info.fkclientemanu = infocliente.id_anagrafica
                txtcliente.Text = infocliente.denominazione
                selezionacliente.Close()
                
            End If
            selezionacliente.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same registry list as the customer lookup, but the chosen id goes into
    ''' fktecnicomanu instead.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim selezionacliente As New view_lista_anagrafica
            Dim infocliente As New tabella_anagrafica
            Dim manager_cliente As New manager_tabella_anagrafica(stringa_di_connesione)


            If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

                infocliente.id_anagrafica = selezionacliente.dtgrid.Item(0, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
                infocliente = manager_cliente.dettagli_record(infocliente)
                info.fktecnicomanu = infocliente.id_anagrafica
                txttecnico.Text = infocliente.denominazione

            End If
            selezionacliente.Dispose()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clears the customer link and its display together, so the two stay in step.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        info.fkclientemanu = Nothing
        txtcliente.Text = ""
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        info.fktecnicomanu = Nothing
        txttecnico.Text = ""
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' Article lookup: the id comes from column 0 of the product list and the description
            ' is shown.
            Dim selezionacliente As New view_lista_prodotti_sian
            Dim infocliente As New tabella_articoli
            Dim manager_cliente As New manager_tabella_articoli(stringa_di_connesione)


            If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

                infocliente.id_prodotto = selezionacliente.dtgrid.Item(0, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
                infocliente = manager_cliente.dettagli_record(infocliente)
                info.fkarticolomanu = infocliente.id_prodotto
                txtarticolo.Text = infocliente.descrizione

            End If
            selezionacliente.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears the article link and its display together.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        info.fkarticolomanu = Nothing
        txtarticolo.Text = ""
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Try
            ' The same form is also opened on its own, without a dialog, to add types. Here it
            ' acts as a picker.
            Dim selezionacliente As New viewdettaglimanutenzioni
            Dim infocliente As New tabellatipomanutenzioni
            Dim manager_cliente As New managertipomanutenzione(stringa_di_connesione)


            If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

                infocliente.idtipomanutenzione = selezionacliente.dtgrid.Item(0, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
                infocliente = manager_cliente.dettagli_record(infocliente)
                info.fktipomanu = infocliente.idtipomanutenzione
                txtmanutenzione.Text = infocliente.dstipomanutenzione

            End If
            selezionacliente.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' With the type cleared, the `&gt; 0` test on save fails and the due date falls back to the
    ''' record date.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        info.fktipomanu = Nothing
        txtmanutenzione.Text = ""
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Stops before `info` is touched, so an invalid date leaves nothing changed and nothing
        ' saved.
        If Not IsDate(txtdtop.Text) Then
            MsgBox("Data obbligatoria", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            txtdtop.Focus()
            Exit Sub
        End If
        info.datamanu = txtdtop.Text
        info.seriale = txtseriale.Text
        info.annotazioni = txtannotazione.Text



        ' The due date is the record date plus the type's giorniscadenza. For example, 10 March
        ' with 30 days gives 9 April.
        If info.fktipomanu > 0 Then
            Dim tip_gest As New tabellatipomanutenzioni
            tip_gest.idtipomanutenzione = info.fktipomanu
            Dim manager_tip_gest As New managertipomanutenzione(stringa_di_connesione)
            tip_gest = manager_tip_gest.dettagli_record(tip_gest)
            manager_tip_gest = Nothing
            info.scadenza = DateAdd(Microsoft.VisualBasic.DateInterval.Day, tip_gest.giorniscadenza, info.datamanu)
            tip_gest = Nothing
        Else
            ' With no type chosen, the due date equals the record date.
            info.scadenza = info.datamanu
        End If

        Dim manager_manutenzione As New managergstionetipomanutenzioni(stringa_di_connesione)
        Dim salvato As Boolean
        If nuovo Then
            ' A new record gets the year from the settings and its id from contatore_record before
            ' the insert. Any idmanu or anno left in `info` by a renewal is overwritten here.
            info.anno = My.Settings.anno_esercizio_incorso
            info.idmanu = manager_manutenzione.contatore_record
            salvato = manager_manutenzione.inserimento_record(info)
            ' After a successful insert the form clears, ready for the next entry. After an update
            ' the fields stay as they are.
            If salvato Then
                azzeracampi()
            End If
        Else
            ' `nuovo` stays False, so later saves keep updating the same record.
            salvato = manager_manutenzione.aggiornamento_record(info)
        End If
        manager_manutenzione = Nothing

        ' The unsaved flag is cleared only when the save succeeded.
        If salvato Then tastiera = False
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        azzeracampi()
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        ' Deletion runs only for a record loaded from the list. On a new or renewal form this
        ' block is skipped.
        If info.idmanu > 0 And nuovo = False Then
            Dim manager_info As New managergstionetipomanutenzioni(stringa_di_connesione)

            If manager_info.elimina_record(info) Then
                nuovo = True
                azzeracampi()
            End If

        End If

        ' Runs whether or not anything was deleted.
        tastiera = False
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub ElencoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoToolStripMenuItem.Click
        Dim selezionacliente As New viewelencomanutenzioni
        Dim infocliente As New tabellagestionemanutenzioni
        Dim manager_cliente As New managergstionetipomanutenzioni(stringa_di_connesione)
        ' Plain list mode. Columns 0 and 1 (id and year) together form the key that
        ' dettagli_record reads.
        selezionacliente.infocera.attivascadenze = False
        If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

            infocliente.idmanu = selezionacliente.dtgrid.Item(0, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            infocliente.anno = selezionacliente.dtgrid.Item(1, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            infocliente = manager_cliente.dettagli_record(infocliente)
            ' A Nothing result leaves the form and `info` unchanged.
            If Not IsNothing(infocliente) Then
                ' The loaded object replaces `info`, so its id and year carry over to the update
                ' on save.
                info = infocliente
                txtdtop.Text = info.datamanu
                txtcliente.Text = info.dscliente
                txttecnico.Text = info.dstecnico
                txtarticolo.Text = info.dsarticolomanu
                txtmanutenzione.Text = info.dstipomanu
                txtannotazione.Text = info.annotazioni
                txtseriale.Text = info.seriale
                nuovo = False
            End If


        End If
        selezionacliente.Dispose()
        infocliente = Nothing
        manager_cliente = Nothing
    End Sub

   

    ''' <summary>
    ''' Renewal: the list opens in due-date mode. The chosen row's columns 3 to 13 are copied into
    ''' `info` and `nuovo` is set True, so saving creates a new record. Its due date is recomputed
    ''' at save time from the date and type on screen.
    ''' </summary>
    Private Sub RinnoviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RinnoviToolStripMenuItem.Click
        Dim selezionacliente As New viewelencomanutenzioni
        Dim infocliente As New tabellagestionemanutenzioni
        Dim manager_cliente As New managergstionetipomanutenzioni(stringa_di_connesione)
        selezionacliente.infocera.attivascadenze = True
        selezionacliente.Text = "Rinnovi"
        ' The strings are converted to dates using the current culture's date order. Together they
        ' cover the whole current calendar year.
        selezionacliente.txtdal.Value = ("01/01/" & Date.Today.Year)
        selezionacliente.txtal.Value = ("31/12/" & Date.Today.Year)
        selezionacliente.chkscaduti.Visible = True
        If selezionacliente.ShowDialog = Windows.Forms.DialogResult.OK Then

            info.datamanu = selezionacliente.dtgrid.Item(3, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.dscliente = selezionacliente.dtgrid.Item(4, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.dstecnico = selezionacliente.dtgrid.Item(5, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.dstipomanu = selezionacliente.dtgrid.Item(6, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.dsarticolomanu = selezionacliente.dtgrid.Item(7, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.seriale = selezionacliente.dtgrid.Item(8, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.fkclientemanu = selezionacliente.dtgrid.Item(9, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.fktecnicomanu = selezionacliente.dtgrid.Item(10, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.fkarticolomanu = selezionacliente.dtgrid.Item(11, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            info.fktipomanu = selezionacliente.dtgrid.Item(12, selezionacliente.dtgrid.CurrentCell.RowIndex).Value
            ' ToString turns a DBNull cell into an empty string. The other columns are assigned
            ' directly.
            info.annotazioni = selezionacliente.dtgrid.Item(13, selezionacliente.dtgrid.CurrentCell.RowIndex).Value.ToString

            txtdtop.Text = info.datamanu
            txtcliente.Text = info.dscliente
            txttecnico.Text = info.dstecnico
            txtarticolo.Text = info.dsarticolomanu
            txtmanutenzione.Text = info.dstipomanu
            txtannotazione.Text = info.annotazioni
            txtseriale.Text = info.seriale
            nuovo = True

        End If
        selezionacliente.Dispose()
        infocliente = Nothing
        manager_cliente = Nothing
    End Sub

    Private Sub btnaggcli_Click(sender As Object, e As EventArgs) Handles btnaggcli.Click
        Try
            ' Opens the registry form without a dialog, with the customer box ticked. Nothing
            ' comes back to this form, so the new entry must then be picked through the lookup.
            Dim nuscheda As New view_anagrafica
            nuscheda.chkcliente.Checked = True
            nuscheda.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnaggtecnico_Click(sender As Object, e As EventArgs) Handles btnaggtecnico.Click
        Try
            Dim nuscheda As New view_anagrafica
            ' Same as above, with the technician box ticked instead.
            nuscheda.chktecnico.Checked = True
            nuscheda.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnaggarticolo_Click(sender As Object, e As EventArgs) Handles btnaggarticolo.Click
        Try
            ' Opens the product form without a dialog. A new article still has to be picked
            ' through the article lookup.
            Dim nuscheda As New view_prodotti
            nuscheda.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnaggtipomanute_Click(sender As Object, e As EventArgs) Handles btnaggtipomanute.Click
        Try
            ' Opens the type form without a dialog for adding types. Selecting one still goes
            ' through Button6.
            Dim nuscheda As New viewdettaglimanutenzioni
            nuscheda.Show()
        Catch ex As Exception

        End Try
    End Sub
End Class
