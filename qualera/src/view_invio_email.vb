' Composes and sends an email through a sender chosen from stored email configurations. The sender
' combo is filled from the email table, and committing a choice loads that record's full details
' into the shared info object. The send button then adds the recipient, subject and body to info
' and passes it to invia_email. Attachments go through the form-level manager mng, whose returned
' text is shown in txtallegato. Recipients can also be appended from an address-book record's
' selected contacts.
Imports ixtelio

Public Class view_invio_email
    ''' <summary>
    ''' Holds the sender settings that the send button uses; the selection handler fills it, and it
    ''' is reset to empty values after a new configuration is added or a load fails.
    ''' </summary>
    Private info As New tabella_email
    Private mng As New manager_tabella_email(stringa_di_connesione)
    ''' <summary>
    ''' Set by the constructor and read at Load to decide whether a document is attached up front.
    ''' </summary>
    Private doc As Boolean

    ''' <summary>
    ''' Rebuilds the combo as anonymous items whose mittente is displayed and whose value carries
    ''' id_email; any exception leaves the combo empty.
    ''' </summary>
    Private Sub carica_mittenti()
        Try
            cmbmittente.Items.Clear()

            ' This local manager hides the field of the same name for the rest of the method.
            Dim mng As New manager_tabella_email(stringa_di_connesione)
            Dim vet As New List(Of tabella_email)

            vet = mng.elenco_record()

            If Not IsNothing(vet) Then
                cmbmittente.DisplayMember = "mittente"
                ' A blank first entry with value 0, so the list always starts with a no-sender
                ' choice.
                cmbmittente.Items.Add(New With {.mittente = "", .value = 0})

                For i As Integer = 0 To vet.Count - 1
                    cmbmittente.Items.Add(New With {.mittente = vet.Item(i).mittente, .value = vet.Item(i).id_email})
                Next

            Else

            End If


        Catch ex As Exception
            cmbmittente.Items.Clear()
        End Try

    End Sub

    Private Sub view_invio_email_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_mittenti()

        ' Attaches a document at load only when the form was constructed with True.
        If doc Then txtallegato.Text = mng.allega_documento()
    End Sub

    Private Sub btnagglistino_Click(sender As System.Object, e As System.EventArgs) Handles btnagglistino.Click

        Try

            Dim vista As New view_parametri_email()


            If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' After a new configuration is saved, the list is reloaded and info is cleared, so
                ' no sender stays selected until the user commits one again.
                carica_mittenti()
                Me.cmbmittente.Text = ""

                info.id_email = 0
                info.mittente = ""
                info.password = ""
                info.hostsmtp = ""
                info.porta = ""
                info.ssl = False
                info.credenziali = False

            End If

            vista.Close()
            vista.Dispose()
            vista = Nothing


        Catch ex As Exception


        End Try

    End Sub

    Private Sub btnlista_listino_Click(sender As System.Object, e As System.EventArgs) Handles btnlista_listino.Click
        Try

            Dim vista As New view_lista_parametri_email()


            If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then


                Dim record As New tabella_email
                Dim mng As New manager_tabella_email(stringa_di_connesione)


                ' Takes the id from column 0 of the grid's current row; only the combo text
                ' changes, and info keeps whatever the last committed selection loaded.
                record.id_email = CInt(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value)
                record = mng.dettagli_record(record)


                Me.cmbmittente.Text = record.mittente


            End If

            vista.Close()
            vista.Dispose()
            vista = Nothing


        Catch ex As Exception


        End Try
    End Sub

    Private Sub cmbmittente_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbmittente.SelectionChangeCommitted
        Try
            ' SelectedItem is an anonymous type, so .value is resolved late-bound at run time; for
            ' the blank entry it yields 0.
            info.id_email = CInt(Me.cmbmittente.SelectedItem.value)
            info = mng.dettagli_record(info)
        Catch ex As Exception
            info.id_email = 0
            info.mittente = ""
            info.password = ""
            info.hostsmtp = ""
            info.porta = ""
            info.ssl = False
            info.credenziali = False
        End Try
    End Sub

    Private Sub btncarica_allegato_Click(sender As System.Object, e As System.EventArgs) Handles btncarica_allegato.Click
        txtallegato.Text = mng.allega_file()
    End Sub

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        info.destinatario = txtdestinario.Text
        info.oggetto = txtoggetto.Text
        info.corpo = txtcorpo.Text

        ' Fields are cleared and attachments removed only when sending reports success; on failure
        ' the user's input stays for another try.
        If mng.invia_email(info) Then
            Me.azzera_campi()
            Me.mng.elimina_allegati()
        End If

    End Sub

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        Me.azzera_campi()
    End Sub

    Private Sub azzera_campi()
        Me.txtdestinario.Text = ""
        Me.txtoggetto.Text = ""
        Me.txtcorpo.Text = ""
        Me.txtallegato.Text = ""
    End Sub

    Private Sub btncercaanagrafica_Click(sender As System.Object, e As System.EventArgs) Handles btncercaanagrafica.Click
        Try

            Dim vista As New view_lista_anagrafica()
            Dim contatto As New tabella_anagrafica
            Dim mng_contatto As New manager_tabella_anagrafica(stringa_di_connesione)


            If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then
                contatto.id_anagrafica = CInt(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value)
                contatto = mng_contatto.dettagli_record(contatto)


                Dim vetstati As New List(Of tabella_contatti)
                Dim mng_contatti As New manager_tabella_contatti(stringa_di_connesione)
                Dim cont As New tabella_contatti

                cont.fk_anagrafica = contatto.id_anagrafica


                If Not IsNothing(cont) Then

                    ' Asks for the contacts whose fk_anagrafica matches the chosen record; each
                    ' one marked seleziona is appended with a trailing semicolon, so two selected
                    ' addresses a and b add "a;b;" to any text already there.
                    vetstati = mng_contatti.elenco_record(cont)

                    If Not IsNothing(vetstati) Then

                        For i As Integer = 0 To vetstati.Count - 1
                            If vetstati.Item(i).seleziona Then
                                txtdestinario.Text &= vetstati.Item(i).email & ";"
                            End If

                        Next

                    End If

                End If


            End If

            vista.Close()
            vista.Dispose()
            vista = Nothing


        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Removes the manager's attachments and clears the shown path, independently of sending.
    ''' </summary>
    Private Sub btnelall_Click(sender As System.Object, e As System.EventArgs) Handles btnelall.Click
        mng.elimina_allegati()
        txtallegato.Text = ""
    End Sub

    ''' <summary>
    ''' Stores the flag before InitializeComponent; it is only read later in the Load handler.
    ''' </summary>
    Public Sub New(ByVal carica_doc As Boolean)
        doc = carica_doc
        InitializeComponent()
    End Sub
End Class
