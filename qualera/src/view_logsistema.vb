''' <summary>
''' Shows stock anomaly values and lets an administrator run two realignment procedures. On load,
''' two managers built from the shared connection string return anomaly values, which are joined as
''' text into the two labels: one for stock against documents and packaging, one for stock against
''' pending funds. Each button checks the administrator flag, warns the user to make a backup and
''' asks for confirmation, then calls sistema_magazzino on its manager. If that returns True the
''' application ends; otherwise the related label shows "Errore".
''' </summary>
Public Class view_logsistema

    Private Sub view_logsistema_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub view_logsistema_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim manager_righe As New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
        Dim manager_fondi As New ixtelio.manager_tabella_righe_fondi(stringa_di_connesione)


        ' All three log calls run while the form loads, so the form appears only after they
        ' return.
        lblanmlmag.Text = "Anomalie tra Magazzino e Documenti= " & manager_righe.log_documenti_articoli() & " - Imballi= " & manager_righe.log_documenti_imballi()
        anmlfped.Text = "Anomalie tra Magazzino e Fondi pendenti= " & manager_fondi.log_fondipendenti()


        manager_fondi = Nothing
        manager_righe = Nothing

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim manager_righe As ixtelio.manager_tabella_righe_documenti

        Dim risp As Integer

        ' The administrator flag is the only check here; anyone else gets a warning and nothing
        ' runs.
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
        Else
            MsgBox("Primda di eseguire questa procedura di allineamento si raccomanda si effettuare un backup dei dati", MsgBoxStyle.Exclamation, "DrateZo")
            risp = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")

            ' Any answer other than Yes skips the alignment without further notice.
            If risp = vbYes Then
                manager_righe = New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)

                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor and disabled form block further clicks while sistema_magazzino
                ' runs on the UI thread.
                Me.Enabled = False
                If manager_righe.sistema_magazzino = True Then
                    ' On success, End then stops the whole process, so the restore steps below run
                    ' only after a failure.
                    MsgBox("Attenzione il software adesso verra chiuso", MsgBoxStyle.Information, "DrateZo")
                    End
                Else
                    lblanmlmag.Text = "Errore"
                End If


                ' Re-enabling the form after a failure lets the user retry.
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                manager_righe = Nothing

            End If



        End If


    End Sub

    ''' <summary>
    ''' Same flow as Button1_Click, but it uses the pending-funds manager and reports failure in
    ''' anmlfped.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim manager_fondi As ixtelio.manager_tabella_righe_fondi
        Dim risp As Integer

        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
        Else
            MsgBox("Primda di eseguire questa procedura di allineamento si raccomanda si effettuare un backup dei dati", MsgBoxStyle.Exclamation, "DrateZo")
            risp = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")

            If risp = vbYes Then
                manager_fondi = New ixtelio.manager_tabella_righe_fondi(stringa_di_connesione)

                Me.Cursor = Cursors.WaitCursor
                Me.Enabled = False
                If manager_fondi.sistema_magazzino = True Then
                    MsgBox("Attenzione il software adesso verra chiuso", MsgBoxStyle.Information, "DrateZo")
                    End
                Else
                    anmlfped.Text = "Errore"
                End If


                Me.Enabled = True
                Me.Cursor = Cursors.Default
                manager_fondi = Nothing

            End If

        End If
    End Sub
End Class
