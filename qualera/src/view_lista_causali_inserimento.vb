' Dialog for choosing a nomenclature entry. The search button opens view_lista_nomeclatore_sian
' and takes the id from the first column of the chosen row. It then loads the full record into
' info_nom and shows its description in cmbnomeclatore. btnesegui only closes with OK, leaving the
' selection in info_nom.
Imports ixtelio

Public Class view_lista_causali_inserimento
    ''' <summary>
    ''' Public, so the form's opener can read the selection. It stays a fresh empty instance if no
    ''' search is confirmed.
    ''' </summary>
    Public info_nom As New tabella_nomeclatore_magazzino
    Private Sub btnesegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnesegui.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub view_lista_causali_inserimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Keeps the current font family and applies the size from the dimensione_font setting,
        ' converted to Single.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
    End Sub

    Private Sub btncercanom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercanom.Click
        Using ricerca_cliente As New view_lista_nomeclatore_sian
        If ricerca_cliente.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The id comes from column 0 of the row that holds the grid's current cell in the
            ' search dialog.
            info_nom.id_nomeclatore = CInt(ricerca_cliente.dtgrid.Item(0, ricerca_cliente.dtgrid.CurrentCell.RowIndex).Value)
            info_nom.codice = ""
            Dim manager_tabella_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            info_nom = manager_tabella_nomeclatore.dettagli_record(info_nom)
            cmbnomeclatore.Text = info_nom.descrizione

        End If
        End Using
    End Sub

    Private Sub cmbnomeclatore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim view_nomeclatore_articolo_in_inserimento As New view_dettagli_nomeclatore_sian
        ' Opened non-modally and not disposed here, so it does not affect this dialog's result.
        view_nomeclatore_articolo_in_inserimento.Show()
    End Sub

End Class
