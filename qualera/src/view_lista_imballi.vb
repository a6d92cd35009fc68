' A dialog that searches packaging records through manager_tabella_imballi and lists them in
' dtgrid. The search uses the description typed in txtcerca and the under-stock checkbox. On load,
' the first row's sub-packaging text is split into rows of dtgrid1. Pressing Enter or
' double-clicking either grid closes the dialog with OK. chkgiacvend chooses which stock value is
' shown and highlighted. The last loaded list is kept in lst_imballi for printing.
Imports ixtelio
Imports System.Math

Public Class view_lista_imballi
    Public esgui_conteggio As Boolean
    ''' <summary>
    ''' The list is set only at the end of carica_imballi and printed by ToolStripButton2. Inside
    ''' carica_imballi a local variable with the same name shadows this field.
    ''' </summary>
    Private lst_imballi As New List(Of tabella_imballi) 'lista che memorizza gli imballi recuperati dalla ricerca

    Private Sub view_lista_imballi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        ' The company record with id 1 supplies decimali_qta. For example, a value of 3 gives the
        ' format "N3", so 12.5 in column 2 displays as 12.500.
        Dim dettagli_stampa = New tabella_azienda
        dettagli_stampa.id_azienda = 1
        Dim manager_dettagli_stampa = New manager_tabella_azienda(stringa_di_connesione)
        dettagli_stampa = manager_dettagli_stampa.dettagli_record(dettagli_stampa)

        dtgrid.Columns(2).DefaultCellStyle.Format = "N" & dettagli_stampa.decimali_qta

        carica_imballi()

        If dtgrid.Rows.Count > 0 Then

            dtgrid1.Rows.Clear()

            ' Column 3 of the first row holds descrizione_sotto_imballo. Entries are split on "["
            ' and their fields on "#", and only entries with at least three fields become rows.
            ' For example, "A#B#C[D#E" adds A,B,C and skips D#E. An empty or Nothing cell compares
            ' equal to "" in Visual Basic, so no parsing happens.
            Dim sotto_imballi As String = dtgrid(3, 0).Value

            If sotto_imballi <> "" Then
                Dim imballi() As String = Split(sotto_imballi, "[")
                For i As Integer = 0 To imballi.Count - 1 Step 1
                    Dim sotto_imballo() As String = Split(imballi(i), "#")
                    If sotto_imballo.Count > 2 Then
                        dtgrid1.Rows.Add(sotto_imballo(0), sotto_imballo(1), sotto_imballo(2))
                    End If
                Next

            End If

        End If
    End Sub

    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Sub New(ByVal documento As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If documento = True Then
            ' The flag simply copies the constructor argument.
            esgui_conteggio = True
        Else
            esgui_conteggio = False
        End If

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled stops the grid from moving to the next row before the
            ' dialog closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus moves to the grid so that a second Enter confirms the highlighted row.
            carica_imballi()
            dtgrid.Focus()
        End If
    End Sub

    Private Sub carica_imballi()

        Dim manager_imballi As New manager_tabella_imballi(stringa_di_connesione)
        Dim lst_imballi As New List(Of tabella_imballi)
        Dim imb As New tabella_imballi
        imb.descrizione_imballo = txtcerca.Text
        imb.abilita_sottoscorta = chksottoscorta.Checked
        ' The filter object carries the typed description and the under-stock flag. The manager
        ' returns the matching records, which may be Nothing.
        lst_imballi = manager_imballi.elenco_record(imb)
        dtgrid.Rows.Clear()
        ' dtgrid1 is refilled only in Load, so after a new search it stays empty.
        dtgrid1.Rows.Clear()

        If chkgiacvend.Checked = True Then
            ' Column 7 holds scorta_minima, which is hidden when the alternative stock value is
            ' shown.
            dtgrid.Columns(7).Visible = False
        Else
            dtgrid.Columns(7).Visible = True
        End If

        If Not IsNothing(lst_imballi) Then
            For i As Integer = 0 To lst_imballi.Count - 1 Step 1
                If chkgiacvend.Checked = False Then
                    dtgrid.Rows.Add(lst_imballi.Item(i).id_imballo, lst_imballi.Item(i).descrizione_imballo, lst_imballi.Item(i).giacenza, lst_imballi.Item(i).descrizione_sotto_imballo, lst_imballi.Item(i).peso_netto, lst_imballi.Item(i).peso_lordo, lst_imballi.Item(i).tara, lst_imballi.Item(i).scorta_minima, lst_imballi.Item(i).um, lst_imballi.Item(i).descrizione_fornitore)
                    ' Row i matches item i because the grid was cleared above and one row is added
                    ' per item. For example, stock 3 against a minimum of 5 turns the row
                    ' MistyRose.
                    If lst_imballi.Item(i).giacenza < lst_imballi.Item(i).scorta_minima Then
                        dtgrid.Rows.Item(i).DefaultCellStyle.BackColor = Color.MistyRose
                    End If
                Else
                    dtgrid.Rows.Add(lst_imballi.Item(i).id_imballo, lst_imballi.Item(i).descrizione_imballo, lst_imballi.Item(i).giacenza_1, lst_imballi.Item(i).descrizione_sotto_imballo, lst_imballi.Item(i).peso_netto, lst_imballi.Item(i).peso_lordo, lst_imballi.Item(i).tara, lst_imballi.Item(i).scorta_minima, lst_imballi.Item(i).um, lst_imballi.Item(i).descrizione_fornitore)
                    ' In this mode giacenza_1 is shown, and only a negative value marks the row
                    ' red.
                    If lst_imballi.Item(i).giacenza_1 < 0 Then
                        dtgrid.Rows.Item(i).DefaultCellStyle.BackColor = Color.Red
                    End If
                End If
            Next
        End If

        ' Me is required here because the local list hides the field.
        Me.lst_imballi = lst_imballi

        manager_imballi = Nothing
        lst_imballi = Nothing
    End Sub

    Private Sub txtcerca_TextChanged(sender As Object, e As EventArgs) Handles txtcerca.TextChanged

    End Sub

    Private Sub txtqta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqta.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Validate commits any pending edit before the dialog closes.
            Me.Validate()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub txtqta_TextChanged(sender As Object, e As EventArgs) Handles txtqta.TextChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer gives the search box focus after the form appears. Disabling it makes this
        ' happen only once.
        txtcerca.Focus()
        Timer1.Enabled = False
    End Sub

    Private Sub dtgrid1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid1.CellClick
        Try

            If Panel1.Visible = True Then

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dtgrid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid1.CellContentClick

    End Sub

    Private Sub dtgrid1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid1.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        stampa_imballi(lst_imballi)
    End Sub

    Private Sub CaricaSottoImballiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaSottoImballiToolStripMenuItem.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' Column 0 holds id_imballo, which is passed to the sub-packaging dialog. The guard above
        ' avoids a null current cell.
        Dim frm As New view_lista_sottoimballi(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
        frm.ShowDialog()

    End Sub
End Class
