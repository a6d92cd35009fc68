Imports ixtelio
''' <summary>
''' Elenco delle manutenzioni (tabella gestionemanutenzioni) nel periodo txtdal-txtal. Con
''' infocera.attivascadenze = True mostra l'ultima manutenzione di ogni gruppo con la scadenza
''' (rinnovi); chkscaduti lascia solo quelle già scadute. Colonne: 0 id, 1 anno, 2 scadenza,
''' 3 data, 4 cliente, 5 tecnico, 6 tipo, 7 articolo, 8 seriale, 9-12 chiavi, 13 annotazioni.
''' </summary>
Public Class viewelencomanutenzioni

    ''' <summary>
    ''' Filled by the caller; carica passes it unchanged to elenco_record on each load and search,
    ''' and takes the visibility of the scadenza column from its attivascadenze.
    ''' </summary>
    Public infocera As New tabellagestionemanutenzioni

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Defaults to the whole current year. CDate reads these strings in the current culture's
        ' date order, which must be day-first for 31/12 to parse.
        txtdal.Value = CDate("01/01/" & Date.Today.Year)
        txtal.Value = CDate("31/12/" & Date.Today.Year)
    End Sub

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            Dim manager As New managergstionetipomanutenzioni(stringa_di_connesione)
            Dim elenco As List(Of tabellagestionemanutenzioni) = manager.elenco_record(txtdal.Value.Date, txtal.Value.Date, infocera)
            manager = Nothing
            If Not IsNothing(elenco) Then
                For i As Integer = 0 To elenco.Count - 1
                    With elenco(i)
                        ' With chkscaduti unchecked, every record is kept. When it is checked,
                        ' only records whose scadenza is set (not the empty Date value) and falls
                        ' on or before today are kept. For example, with today 10/03, a scadenza
                        ' of 09/03 or 10/03 is kept, and 11/03 or none is dropped.
                        If chkscaduti.Checked = False Or (.scadenza <> Nothing And .scadenza <= Date.Today) Then
                            Dim scadenza As String = ""
                            If .scadenza <> Nothing Then scadenza = .scadenza.ToString("dd/MM/yyyy")
                            ' The argument order fixes the column indexes that callers read after
                            ' OK, so it must follow the grid's column order.
                            dtgrid.Rows.Add(.idmanu, .anno, scadenza, .datamanu.ToString("dd/MM/yyyy"), .dscliente, .dstecnico, .dstipomanu, .dsarticolomanu, .seriale, .fkclientemanu, .fktecnicomanu, .fkarticolomanu, .fktipomanu, .annotazioni)
                        End If
                    End With
                Next
            End If
            dtgrid.Columns(2).Visible = infocera.attivascadenze
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' An exception skips the reset above, so the cursor is restored here. The grid keeps
            ' whatever rows were added before the failure.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub viewelencomanutenzioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica()
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        carica()
    End Sub

    Private Sub chkscaduti_Click(sender As Object, e As EventArgs) Handles chkscaduti.Click
        carica()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex is -1 for a double-click on the header, which is ignored.
        If dtgrid.RowCount > 0 And e.RowIndex >= 0 Then
            ' Setting DialogResult closes this modal form. The caller then reads the chosen row
            ' from dtgrid.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter And dtgrid.RowCount > 0 Then
            ' Handled keeps the grid from also moving to the next row, so the current row stays
            ' the one selected.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
