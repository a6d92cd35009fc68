' Shows the fattura rows that reference one ddt, identified by id and year, and opens a chosen
' document's header. The constructor stores the id and year. The Load handler uses them to fill
' the grid. A double-click reads the id and year back from grid columns 0 and 1, loads that
' document header, warns if it was sent or issued, and then shows the detail form modally.
Imports ixtelio

Public Class view_lista_riferimenti_ddt
    Dim id1 As Integer
    Dim anno1 As Integer
    ''' <summary>
    ''' The values are stored before InitializeComponent, and Load reads them later to filter the
    ''' query.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal anno As Integer)
        id1 = id
        anno1 = anno

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub view_lista_riferimenti_ddt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim q As New manager_tabella_riferimenti_ddt(stringa_di_connesione)
        Dim r As New tabella_riferimenti_ddt()
        Dim i As Integer
        r.id_ddt = id1
        r.anno_ddt = anno1
        Dim listatab As List(Of ixtelio.tabella_riferimenti_ddt)
        ' The query filters on id_ddt and anno_ddt set on r; a Nothing result leaves the grid
        ' empty.
        listatab = q.elenco_record(r)

        If IsNothing(listatab) = False Then
            For i = 0 To listatab.Count - 1
                ' Column order matters because the double-click handler reads the id from column 0
                ' and the year from column 1.
                dtgrid.Rows.Add(listatab(i).id_fattura, listatab(i).anno_fattura, listatab(i).descrizione)
            Next
        End If
        listatab = Nothing
        q = Nothing
        listatab = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' A click on the header row gives RowIndex -1, which would make dtgrid.Item fail.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim tab As New ixtelio.tabella_testata_documenti
        tab.id_testata = CInt(dtgrid.Item(0, e.RowIndex).Value)
        tab.anno = CInt(dtgrid.Item(1, e.RowIndex).Value)
        Dim manager As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
        ' The record returned by dettagli_record replaces tab, so the checks below use the stored
        ' values.
        tab = manager.dettagli_record(tab)

        Dim risp As Integer
        ' Each warning can cancel with No, and both can appear one after the other.
        If tab.inviata_sdi = True Then

            MsgBox("Attenzione il documento selezionato è stato inviato allo Sdi", MsgBoxStyle.Exclamation, "Documenti")
            risp = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                Exit Sub
            End If
        End If

        If tab.nome_fattura_elettronica <> "" Then

            MsgBox("Attenzione il documento selezionato è stato emesso", MsgBoxStyle.Exclamation, "Documenti")
            risp = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                Exit Sub
            End If
        End If

        ' Using disposes the form once the modal dialog closes.
        Using frmdocumenti As New view_dettagli_testata_documento(tab.id_testata, tab.anno, False)
            frmdocumenti.Name = "frmdocumenti"
            frmdocumenti.ShowDialog()
        End Using

    End Sub
End Class
