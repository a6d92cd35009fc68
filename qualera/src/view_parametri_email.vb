' Edits one email sending configuration (sender, password, port, SMTP host, SSL and credentials
' flags), kept in the shared field info and stored through mng. The nuovo flag decides whether
' saving inserts or updates. New and a successful delete clear both the controls and info and set
' nuovo back to true. Loading a record from the lookup list, or a successful save, sets it to
' false. Search opens a list dialog, reads the id from the selected row and fetches the full
' record.
Imports ixtelio

Public Class view_parametri_email

    Private info As New tabella_email
    Private mng As New manager_tabella_email(stringa_di_connesione)
    ''' <summary>
    ''' True means the next save inserts with a fresh id; false means it updates the record whose id
    ''' is in info.
    ''' </summary>
    Private nuovo As Boolean = True

    Private Sub view_parametri_email_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing always reports OK to the caller, whatever was done on the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_parametri_email_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub

    Private Sub azzera_campi()
        txtmittente.Text = ""
        txtpassword.Text = ""
        txtporta.Text = ""
        txthost.Text = ""
        chkssl.Checked = False
        chkcred.Checked = False
    End Sub

    Private Sub azzera_variabili()
        With info
            .id_email = 0
            .mittente = ""
            .password = ""
            .porta = ""
            .hostsmtp = ""
            .ssl = False
            .credenziali = False
        End With
    End Sub

#Region "Pulsantiera"

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click

        Call azzera_campi()
        Call azzera_variabili()

        nuovo = True

    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        If nuovo = True Then
            ' Only new records take an id from contatore_record, so an update keeps the id loaded
            ' by search.
            info.id_email = mng.contatore_record
        End If

        info.mittente = txtmittente.Text
        info.password = txtpassword.Text
        info.porta = txtporta.Text
        info.hostsmtp = txthost.Text
        info.ssl = chkssl.Checked
        info.credenziali = chkcred.Checked

        'inserimento/aggiornamento record
        If nuovo = True Then

            ' nuovo stays true when the insert fails, so saving again retries an insert with a
            ' newly fetched id.
            If mng.inserimento_record(info) = True Then
                nuovo = False
            End If

        Else

            If mng.aggiornamento_record(info) = True Then
                nuovo = False
            End If

        End If

    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        ' An id of 0, as set by azzera_variabili, means no record is loaded, so nothing is
        ' deleted.
        If info.id_email > 0 Then

            If mng.elimina_record(info) = True Then

                Call azzera_campi()
                Call azzera_variabili()

                nuovo = True

            End If

        End If

    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click

        Try

            Using listini As New view_lista_parametri_email
            If listini.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Only the id is set here, from column 0 of the current grid row; dettagli_record
                ' fills in the rest.
                info.id_email = listini.dtgrid(0, listini.dtgrid.CurrentCell.RowIndex).Value
                ' info is replaced by the returned object, which later saves and deletes then use.
                info = mng.dettagli_record(info)

                nuovo = False
                txtmittente.Text = info.mittente
                txtpassword.Text = info.password
                txtporta.Text = info.porta
                txthost.Text = info.hostsmtp
                chkssl.Checked = info.ssl
                chkcred.Checked = info.credenziali

            End If
            listini.Close()
            End Using

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
