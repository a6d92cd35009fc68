' Edits one employee record at a time, keeping the text boxes and the `info` object in step and
' persisting through `manager_tabella_dipendenti`. `nuovo` decides whether saving inserts or
' updates. It starts True, becomes False after a record is loaded from the list dialog or saved,
' and returns to True after New or a successful delete. `eseguiop` and `tastiera` together decide
' whether closing asks for confirmation.
Imports ixtelio

Public Class view_dettagli_dipendenti
    ''' <summary>
    ''' True means the next save inserts with a fresh id; False means it updates the record held in
    ''' `info`.
    ''' </summary>
    Private nuovo As Boolean = True
    Private info As New tabella_dipendenti
    Private mng As New manager_tabella_dipendenti(stringa_di_connesione)
    ''' <summary>
    ''' Set True only by a successful save or delete, and reset to False by New.
    ''' </summary>
    Private eseguiop As Boolean = False
    ''' <summary>
    ''' Once any key press reaches the form, this stays True for the form's lifetime.
    ''' </summary>
    Private tastiera As Boolean = False

    Private Sub azzera_campi()

        txtdenominazione.Text = ""
        txttelefono.Text = ""
        txtcellulare.Text = ""
        txtemail.Text = ""
        txtbanca.Text = ""
        txtiban.Text = ""
        txtbic.Text = ""
        txtore.Text = ""
        txtdatafine.Text = ""
        txtdatainiz.Text = ""

    End Sub

    ''' <summary>
    ''' Resets the working record to id 0, which also blocks delete until a record is loaded or
    ''' saved again.
    ''' </summary>
    Private Sub azzera_variabile()

        With info
            .id = 0
            .denominazione = ""
            .telefono = ""
            .cellulare = ""
            .email = ""
            .banca = ""
            .iban = ""
            .bic = ""
            .ore_lavorative = 0
            .data_inizio = Nothing
            .data_fine = Nothing
        End With

    End Sub

    Private Sub view_dettagli_dipendenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The prompt appears only after typing with no successful save or delete since. Answering
        ' No cancels the close and keeps the edits.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Dim d As Integer = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If d = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub view_dettagli_dipendenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub

    Private Sub view_dettagli_dipendenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Clears both the screen and the record, so the next save inserts.
    ''' </summary>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabile()
        nuovo = True
        eseguiop = False
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click

        Me.Validate()

        If nuovo = True Then
            ' The id is taken from the manager before the insert and is fetched again on every
            ' save attempt while still in insert mode.
            info.id = mng.contatore_record()
        End If

        ' `IsDate` accepts a time such as "08:30", so the hours box is stored only when it parses
        ' as a time or date. Any other text becomes Nothing.
        If IsDate(txtore.Text) Then
            info.ore_lavorative = txtore.Text
        Else
            info.ore_lavorative = Nothing
        End If

        ' Unparseable start or end dates are saved as Nothing rather than raising a conversion
        ' error.
        If IsDate(txtdatainiz.Text) Then
            info.data_inizio = txtdatainiz.Text
        Else
            info.data_inizio = Nothing
        End If

        If IsDate(txtdatafine.Text) Then
            info.data_fine = txtdatafine.Text
        Else
            info.data_fine = Nothing
        End If

        With info
            .denominazione = txtdenominazione.Text
            .telefono = txttelefono.Text
            .cellulare = txtcellulare.Text
            .email = txtemail.Text
            .banca = txtbanca.Text
            .iban = txtiban.Text
            .bic = txtbic.Text
        End With

        ' Mode and saved flag change only when the manager reports success. After a failed insert
        ' the form stays in insert mode and closing still warns.
        If nuovo = True Then
            If mng.inserimento_record(info) = True Then
                nuovo = False
                eseguiop = True
            End If
        Else
            If mng.aggiornamento_record(info) = True Then
                nuovo = False
                eseguiop = True
            End If
        End If


    End Sub

    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click

        Dim viwr As view_lista_dipendenti = Nothing
        Try
            viwr = New view_lista_dipendenti

            If viwr.ShowDialog = DialogResult.OK Then
                ' Column 0 of the list grid's current row must hold the record id. The record and
                ' the update mode are taken only once it is loaded; no row chosen (an empty list)
                ' leaves the form as it was.
                Dim l_info As New tabella_dipendenti
                l_info.id = viwr.dtgrid.Item(0, viwr.dtgrid.CurrentCell.RowIndex).Value

                Dim obj_gestione As New manager_tabella_dipendenti(stringa_di_connesione)
                l_info = obj_gestione.dettagli_record(l_info)

                With l_info
                    txtdenominazione.Text = .denominazione
                    txttelefono.Text = .telefono
                    txtcellulare.Text = .cellulare
                    txtemail.Text = .email
                    txtbanca.Text = .banca
                    txtiban.Text = .iban
                    txtbic.Text = .bic
                End With

                ' A stored value such as 08:30:00 is shown as "08:30", matching the time format
                ' the save step accepts.
                If IsDate(l_info.ore_lavorative) Then
                    Dim ore_lavoro As Date
                    ore_lavoro = CDate(l_info.ore_lavorative)
                    txtore.Text = ore_lavoro.ToString("HH:mm")
                Else
                    txtore.Text = ""
                End If
                ' An empty date comes as Nothing, which Mono's MaskedTextBox refuses as Text.
                txtdatainiz.Text = l_info.data_inizio & ""
                txtdatafine.Text = l_info.data_fine & ""
                ' Replacing the working record makes later saves and deletes act on the loaded id.
                info = l_info
                nuovo = False
            End If

            viwr.Close()

        Catch ex As Exception

        Finally
            ' Disposes the list form whether loading succeeded, was cancelled or failed.
            If viwr IsNot Nothing Then
                viwr.Dispose()
                viwr = Nothing
            End If
        End Try


    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click

        ' Records with id 0 or less are never deleted. After success the form returns to insert
        ' mode, and `eseguiop` keeps closing from prompting.
        If info.id > 0 Then
            If mng.elimina_record(info) = True Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
                eseguiop = True
            End If
        End If

    End Sub



End Class
