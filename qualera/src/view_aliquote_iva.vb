' A Windows Forms editor for VAT rate records. Its text boxes, check boxes and combo box map onto
' the tabella_aliquote_iva held in info, and manager_tabella_aliquoteiva inserts, updates, deletes
' and loads those records. The nuovo flag decides whether saving inserts or updates, and it is
' cleared after a save succeeds or a record is loaded from the search list. The eseguiop and
' tastiera flags drive a confirmation when the form is closed after keyboard input that has not
' been saved.
Imports ixtelio


Public Class view_aliquote_iva
    ''' <summary>
    ''' True means the next save inserts with a new id, and False means it updates info.
    ''' </summary>
    Dim nuovo As Boolean = True

    Dim info As New tabella_aliquote_iva
    Dim mng As New manager_tabella_aliquoteiva(stringa_di_connesione)
    ''' <summary>
    ''' Set by a successful save or by the delete button, and cleared by key presses and by "new".
    ''' When it is False while tastiera is True, closing the form asks for confirmation.
    ''' </summary>
    Dim eseguiop As Boolean = False
    Dim tastiera As Boolean = False

    Private Sub azzera_campi()
        txtcodice.Text = ""
        txtdescrizione.Text = ""
        txtiva.Text = ""
        chkpred.Checked = False
        cmbrep.Text = ""
        chkdi.Checked = False

    End Sub

    Private Sub azzera_variabile()

        info.id_iva = 0
        info.descrizione_iva = ""
        info.descrizione_iva = ""
        info.iva = 0.0
        info.predefinita = False
        info.reparto = ""
        info.dichiarazione_dintendo = False
    End Sub

    Private Sub view_aliquote_iva_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The caller that opened this form always sees OK, whatever happened while it was open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_aliquote_iva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim DialogResult As Integer

        ' The prompt appears only after the form's KeyPress handler has run and nothing has been
        ' saved since. Answering No cancels the close.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")

            DialogResult = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If DialogResult = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If

        End If


    End Sub

    Private Sub view_aliquote_iva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
        eseguiop = False
    End Sub

    Private Sub view_aliquote_iva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabile()
        nuovo = True
        eseguiop = False
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' An id is requested from the manager only for inserts. Updates keep the id already held
        ' in info.
        If nuovo = True Then info.id_iva = mng.contatore_record()

        info.codice_iva = txtcodice.Text

        info.descrizione_iva = txtdescrizione.Text

        ' Empty input is saved as 0; other non-numeric input is refused with a message.
        If IsNumeric(txtiva.Text) Then
            info.iva = CDbl(txtiva.Text)
        ElseIf txtiva.Text.Trim = "" Then
            info.iva = 0
        Else
            MsgBox("Il valore dell'aliquota non è valido.", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        info.predefinita = chkpred.Checked


        info.reparto = cmbrep.Text
        info.dichiarazione_dintendo = chkdi.Checked

        Dim l_mng As New manager_tabella_aliquoteiva(stringa_di_connesione)

        Dim l_info As New tabella_aliquote_iva
        ' Refuses a second default. For example, if record 3 is the default and record 5 is saved
        ' with the default box checked, the save stops. Saving record 3 again with the box checked
        ' passes.
        l_info = l_mng.record_predefinito()
        If Not IsNothing(l_info) Then
            If l_info.predefinita = True Then
                If info.predefinita = True Then
                    If l_info.id_iva <> info.id_iva Then
                        MsgBox("Attenzione non è possibile predefinire più di un record", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If
                End If
            End If
        End If

        If nuovo = True Then
            ' If the insert or update fails, the method exits, so eseguiop stays False and the
            ' close prompt still applies.
            If mng.inserimento_record(info) = True Then
                nuovo = False
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")

            Else
                Exit Sub
            End If
        Else

            If mng.aggiornamento_record(info) = True Then
                nuovo = False
            Else
                Exit Sub
            End If


        End If

        ' This is reached only when the insert or update succeeds, which stops the close prompt.
        eseguiop = True
    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        ' Only a record with a positive id is deleted. A successful delete clears the form and
        ' returns it to insert mode.
        If info.id_iva > 0 Then
            If mng.elimina_record(info) = True Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
            End If

        End If
        ' Set whether or not a deletion took place.
        eseguiop = True
    End Sub

    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click
        Try


            Using lista As New view_lista_aliquoteiva

            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim l_info As New tabella_aliquote_iva
                ' The id is read from the first column of the list's current row. If no cell is
                ' current, the resulting exception is shown by the Catch block.
                l_info.id_iva = CInt(lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value)
                l_info = mng.dettagli_record(l_info)


                txtcodice.Text = l_info.codice_iva
                txtdescrizione.Text = l_info.descrizione_iva
                txtiva.Text = l_info.iva
                chkpred.Checked = l_info.predefinita
                cmbrep.Text = l_info.reparto
                chkdi.Checked = l_info.dichiarazione_dintendo

                ' Storing the loaded record lets later saves and deletes target its id.
                info = l_info
                nuovo = False

            End If
            lista.Close()
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub



    Private Sub txtiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva.KeyPress
        ' A typed point becomes a comma, so decimals are entered with a comma for IsNumeric and
        ' CDbl when saving.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtiva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtiva.TextChanged

    End Sub
End Class
