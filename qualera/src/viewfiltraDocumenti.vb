''' <summary>
''' Filtro dell'elenco documenti: periodo, numeri, tipo documento, soggetto, agente, posizione e
''' stato. Tipo, soggetto e agente scelti si leggono da info (fk_tipodoc, fk_anagrafica,
''' fk_agente).
''' </summary>
Public Class viewfiltraDocumenti

    Public info As New model_testata_documento

    ''' <summary>
    ''' After this call, every picker and any read of info raise NullReferenceException until
    ''' btnpulisci creates a new model.
    ''' </summary>
    Public Sub distruggi_oggetto_info()
        info = Nothing
    End Sub

    ''' <summary>
    ''' Opens the picker modally with double-click selection on. On OK it copies the current row's
    ''' description (column 1) into the text box and its key (column 0) into info. On cancel it
    ''' leaves both unchanged.
    ''' </summary>
    Private Sub cerca_tipo_documento()
        Dim view As New view_tipodocumento
        view.attivadoppoclick = True
        If view.ShowDialog = Windows.Forms.DialogResult.OK Then
            txttipodoc.Text = view.dtgrid(1, view.dtgrid.CurrentCell.RowIndex).Value.ToString
            info.fk_tipodoc = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
        End If
        view.Close()
        view = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as cerca_tipo_documento, but the name is taken from column 2 of the anagrafica
    ''' grid.
    ''' </summary>
    Private Sub cerca_soggetto()
        Dim view As New viewanagrafica
        view.attivadoppoclick = True
        If view.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtsoggetto.Text = view.dtgrid(2, view.dtgrid.CurrentCell.RowIndex).Value.ToString
            info.fk_anagrafica = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
        End If
        view.Close()
        view = Nothing
    End Sub

    Private Sub cerca_agente()
        Dim view As New view_agenti
        view.attivadoppoclick = True
        If view.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The agent picker also has its name in column 2.
            txtagente.Text = view.dtgrid(2, view.dtgrid.CurrentCell.RowIndex).Value.ToString
            info.fk_agente = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
        End If
        view.Close()
        view = Nothing
    End Sub

    ''' <summary>
    ''' F2 and double-click open the same picker. Typing in the box changes only the text, not the
    ''' key held in info.
    ''' </summary>
    Private Sub txttipodoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txttipodoc.KeyDown
        If e.KeyCode = Keys.F2 Then cerca_tipo_documento()
    End Sub

    Private Sub txttipodoc_DoubleClick(sender As Object, e As EventArgs) Handles txttipodoc.DoubleClick
        cerca_tipo_documento()
    End Sub

    Private Sub txtsoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.F2 Then cerca_soggetto()
    End Sub

    Private Sub txtsoggetto_DoubleClick(sender As Object, e As EventArgs) Handles txtsoggetto.DoubleClick
        cerca_soggetto()
    End Sub

    Private Sub txtagente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtagente.KeyDown
        If e.KeyCode = Keys.F2 Then cerca_agente()
    End Sub

    Private Sub txtagente_DoubleClick(sender As Object, e As EventArgs) Handles txtagente.DoubleClick
        cerca_agente()
    End Sub

    Private Sub btnpulisci_Click(sender As Object, e As EventArgs) Handles btnpulisci.Click
        ' A new model drops all three chosen keys at once. The period pickers txtdal and txtal are
        ' left as they were.
        info = New model_testata_documento
        txttipodoc.Text = ""
        txtsoggetto.Text = ""
        txtagente.Text = ""
        txtposizione.Text = ""
        txtdanum.Text = ""
        txtanum.Text = ""
        chkdocattivi.Checked = False
        chkdocpassivi.Checked = False
        chkdavisionare.Checked = False
        chkdaevadere.Checked = False
        chkdainviaresdi.Checked = False
    End Sub

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        ' Equal values pass. For example, dal 10/05 and al 09/05 keep the form open with a warning
        ' and DialogResult unset.
        If txtdal.Value > txtal.Value Then
            MsgBox("La data iniziale è successiva a quella finale", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' Closes the modal form. The caller reads info and the filter controls afterwards.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
