''' <summary>
''' Activation form: takes a key from TextBox1, decrypts it with EncryptDecrypt and splits it on
''' dashes into a VAT-number field, a flag and a date. It then stores the key and VAT number through
''' ixtelio.manager_tabella_azienda. Any exception shows one "licenza errata" message.
''' </summary>
Public Class codice_attivazione
    Private Sub codice_attivazione_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the form's resources as soon as it closes.
        Me.Dispose()

    End Sub

    Private Sub codice_attivazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim dati() As String
            Dim part_iva As String
            Dim ore As String
            Dim data As Date
            Dim user_ore As String
            Dim giorni As Integer
            If TextBox1.Text <> "" Then
                Dim key As String = TextBox1.Text


                key = EncryptDecrypt(TextBox1.Text, "YOUR_LICENSE_KEY", False)
                ' Three dash-separated fields are read; a result with fewer parts makes dati(2)
                ' throw, caught below.
                dati = Split(key, "-")

                part_iva = dati(0)
                user_ore = dati(1)
                ore = dati(2)
                Dim manager As ixtelio.manager_tabella_azienda
                manager = New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                manager.aggiorna_codice_attivazione(TextBox1.Text)

                ' Key and VAT number are saved again only when controllo_partita_iva accepts the
                ' decoded VAT field.
                If manager.controllo_partita_iva(part_iva) = True Then

                    ' Implicit String-to-Date conversion; text that isn't a date throws.
                    data = ore
                    ' Days from that date to today: three days back gives 3, a future date a
                    ' negative value.
                    giorni = DateDiff(DateInterval.Day, data, Date.Today)
                    If giorni > 0 And user_ore = "SI" Then

                        manager.aggiorna_codice_attivazione(TextBox1.Text)
                        manager.aggiorna_partita_iva(part_iva)

                    Else

                        manager.aggiorna_codice_attivazione(TextBox1.Text)
                        manager.aggiorna_partita_iva(part_iva)


                    End If

                    End
                    manager = Nothing
                End If


            Else
                MsgBox("Inserire chiave di attivazione", MsgBoxStyle.Exclamation, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox("Attenzione licenza errata", MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub
End Class
