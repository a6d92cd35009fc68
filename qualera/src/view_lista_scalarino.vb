''' <summary>
''' Window for the size-scale list: one grid row per record, hidden column 0 holding the id and
''' column 1 the text.
''' </summary>
Public Class view_lista_scalarino

    'manager che consente di gestire i record
    Private mng As New ixtelio.manager_tabella_scalarino(stringa_di_connesione)

    ''' <summary>
    ''' Aggiunge una nuova riga di testo nella gridview per l'inserimento dello scalarino
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click

        ' An id of 0 marks the row as not yet saved, so saving it inserts a new record.
        dtgrid.Rows.Add({0, "", False})
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()

    End Sub


    ''' <summary>
    ''' Salva il record sul database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click

        ' Commits the cell still being edited so the typed text is what gets read below.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim obj As New ixtelio.tabella_scalarino
        obj.id = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        obj.scalarino = CStr(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)

        ' The id is written back only if the insert succeeds, so the next save of this row updates
        ' instead of inserting again.
        If obj.id = 0 Then
            obj.id = mng.contatore_record()
            If mng.inserimento_record(obj) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = obj.id
            End If
        Else
            mng.aggiornamento_record(obj)
        End If
    End Sub

    ''' <summary>
    ''' Cancella il record dal database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim obj As New ixtelio.tabella_scalarino
        obj.id = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

        ' Unsaved rows (id 0) are never sent to the database, but the reload below still drops
        ' them and any other unsaved rows.
        If obj.id > 0 Then
            If mng.elimina_record(obj) Then
            End If
        End If

        carica_scalarino()

    End Sub

    ''' <summary>
    ''' Carica gli scalarino memorizzati sul databse e impostati dall'utente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub carica_scalarino()

        Dim elenco_scalarini As New List(Of ixtelio.tabella_scalarino)
        elenco_scalarini = mng.elenco_record()

        dtgrid.Rows.Clear()
        If Not IsNothing(elenco_scalarini) Then
            For i As Integer = 0 To elenco_scalarini.Count - 1
                dtgrid.Rows.Add({elenco_scalarini(i).id, elenco_scalarini(i).scalarino})
            Next
        End If

    End Sub

    ''' <summary>
    ''' Dismette l'oggetto 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub view_lista_scalarino_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        mng = Nothing
        ' OK is returned however the window is closed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Carica gli scalarino impostate dall'utente e memorizzati nel database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub view_lista_scalarino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        carica_scalarino()

    End Sub

End Class
