' Shows the testata_opportunita records in dtgrid and keeps them in step with the store through
' the form-level manager, with columns 0 to 4 holding id, anno, denominazione, dal and al. New
' rows start with id 0. Saving the current row inserts it while its id is 0 and updates it
' otherwise, and deleting either calls the manager or just drops an unsaved row. Every other
' handler reads the id and year of the current row to open a details dialog, print a list or
' export that record and its righe_opportunita rows to XML. The import routine reads such a file
' back into typed lists for the manager. All of them index cells by position, so the column order
' written in btnnuovo_Click and carica_opportunita must match every read.
Imports System.Xml
Imports ixtelio

Public Class view_lista_opportunita
    ''' <summary>
    ''' Created with the form and used by load, save, delete and import;
    ''' StampaToolStripMenuItem_Click declares a local mng that hides this field inside that
    ''' handler.
    ''' </summary>
    Private mng As New manager_tabella_testata_opprtunita(stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as not yet stored, which decides the insert branch in btnsalva_Click
        ' and the grid-only removal in btnelimina_Click; the year comes from application settings
        ' and both dates start as today.
        Me.dtgrid.Rows.Add(0, My.Settings.anno_esercizio_incorso, "", Date.Today, Date.Today)
        Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Selected = True
        ' Moving the current cell to column 2 starts editing on the name and also makes this the
        ' row that the next save reads.
        Me.dtgrid.CurrentCell = Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Cells(2)
        Me.dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits any pending cell edit so the values read below include what the user
        ' just typed.
        Me.Validate()
        If Me.dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' Unparsable or empty dates are replaced before the record is built, so an empty end-date
        ' cell is saved as today's date rather than failing the assignment.
        If IsDate(Me.dtgrid.Item(3, Me.dtgrid.CurrentCell.RowIndex).Value) = False Then Me.dtgrid.Item(3, Me.dtgrid.CurrentCell.RowIndex).Value = Date.Today
        If IsDate(Me.dtgrid.Item(4, Me.dtgrid.CurrentCell.RowIndex).Value) = False Then Me.dtgrid.Item(4, Me.dtgrid.CurrentCell.RowIndex).Value = Date.Today
        Dim element As New tabella_testata_opportunita
        element.id = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
        element.anno = Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value
        element.denominazione = Me.dtgrid.Item(2, Me.dtgrid.CurrentCell.RowIndex).Value
        element.dal = Me.dtgrid.Item(3, Me.dtgrid.CurrentCell.RowIndex).Value
        element.al = Me.dtgrid.Item(4, Me.dtgrid.CurrentCell.RowIndex).Value
        ' The new id is written back into the grid once the insert succeeds, so saving the same row again
        ' takes the update branch.
        If element.id = 0 Then
            ' If inserimento_record returns False the id cell stays 0, so the next save attempts
            ' an insert again with a fresh counter value.
            element.id = mng.contatore_record
            If mng.inserimento_record(element) Then
                Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value = element.id
            End If
        Else
            ' The result of the update is not checked and the grid is left as edited.
            mng.aggiornamento_record(element)
        End If


    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If Me.dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim element As New tabella_testata_opportunita
        element.id = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
        element.anno = Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value
        ' Stored rows (id above 0) are deleted through the manager with id and year, and the grid
        ' is reloaded only when that succeeds; a row still at id 0 is only removed from the grid.
        If element.id > 0 Then
            If mng.elimina_record(element) Then carica_opportunita()
        Else
            Me.dtgrid.Rows.Remove(dtgrid.CurrentRow)
        End If

    End Sub
    Private Sub carica_opportunita()
        Dim elenco As New List(Of tabella_testata_opportunita)
        ' The manager's list replaces the one created above; rows are cleared before the Nothing
        ' check, so a Nothing result leaves an empty grid.
        elenco = mng.elenco_record
        Me.dtgrid.Rows.Clear()
        If IsNothing(elenco) = False Then
            For Each element In elenco
                Me.dtgrid.Rows.Add(element.id, element.anno, element.denominazione, element.dal, element.al)
            Next
        End If
    End Sub

    Private Sub view_lista_opportunita_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means this instance cannot be shown again, so a fresh form must be
        ' created each time.
        Me.Dispose()
    End Sub
    Private Sub view_lista_opportunita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica_opportunita()
    End Sub

    Private Sub CaricaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaToolStripMenuItem.Click
        ' The details dialog receives the id and year of the current row, and its title is
        ' assembled from the name and both date cells.
        If IsNumeric(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value) = True Then
            Dim frm As New view_dettagli_opportunita(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value)
            frm.Text = "Opportunità: " & Me.dtgrid.Item(2, Me.dtgrid.CurrentCell.RowIndex).Value & " dal " & Me.dtgrid.Item(3, Me.dtgrid.CurrentCell.RowIndex).Value & " al " & Me.dtgrid.Item(4, Me.dtgrid.CurrentCell.RowIndex).Value
            frm.ShowDialog()
        Else
            MsgBox("Salvare prima l'opportunità", MsgBoxStyle.Exclamation, "DrateZo")
        End If

    End Sub

    Private Sub EsportaOpportunitaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaOpportunitaToolStripMenuItem.Click
        ' Needs a current cell; the id and year of that row select which record and rows are
        ' exported.
        esporta_listino_xml(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value)

    End Sub
    Private Sub esporta_listino_xml(ByVal idtest As Integer, ByVal annotest As Integer)
        Dim cn As New OleDb.OleDbConnection(stringa_di_connesione)
        Dim w As XmlTextWriter = Nothing

        ' The connection is opened before the folder dialog, and both the normal path and the
        ' Catch close it; cancelling the dialog skips straight to the close below.
        cn.Open()
        Try

            Dim fbd As New FolderBrowserDialog

            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ds As New DataSet
                ds.DataSetName = "opportunita"
                ' The two fills add tables to the same DataSet in this order, which is what the
                ' loops below rely on when they index Tables(0) and Tables(1).
                Dim sql As String = "SELECT * FROM testata_opportunita " & _
                                    " WHERE idtest_op=" & idtest & " AND anno_op=" & annotest
                Dim da As New OleDb.OleDbDataAdapter(sql, cn)
                Dim dt As New DataTable("testata_opportunita")
                da.Fill(ds, "testata_opportunita")


                sql = "SELECT * FROM righe_opportunita " & _
                                    " WHERE fktestatarg=" & idtest & " AND annorg=" & annotest
                Dim da2 As New OleDb.OleDbDataAdapter(sql, cn)
                da2.Fill(ds, "righe_opportunita")


                ' With id 12 and anno 5 the file is opportunita_12_5.xml inside the chosen folder,
                ' and an existing file of that name is overwritten.
                Dim pth As String = fbd.SelectedPath & "/" & "opportunita_" & idtest & "_" & annotest & ".xml"
                w = New XmlTextWriter(pth, System.Text.Encoding.UTF8)
                With w
                    ' True writes standalone="yes" into the XML declaration.
                    .WriteStartDocument(True)
                    .Formatting = Formatting.Indented
                    .Indentation = 2
                    ' The root holds header elements followed by row elements as siblings, and the
                    ' element names are the ones importa_listino_xml looks up, so both methods
                    ' must change together.
                    .WriteStartElement("opportunita")
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        .WriteStartElement("testata_opportunita")
                        .WriteStartElement("idtest_op")
                        ' Fields are taken by position, so each element depends on the column
                        ' order of the table; only den_op goes through ToString, while a DBNull in
                        ' the other positions fails the String conversion and ends in the Catch.
                        .WriteString(ds.Tables(0).Rows(i).Item(0))
                        .WriteEndElement()

                        .WriteStartElement("anno_op")
                        .WriteString(ds.Tables(0).Rows(i).Item(1))
                        .WriteEndElement()

                        .WriteStartElement("dal_op")
                        .WriteString(ds.Tables(0).Rows(i).Item(2))
                        .WriteEndElement()

                        .WriteStartElement("al_op")
                        .WriteString(ds.Tables(0).Rows(i).Item(3))
                        .WriteEndElement()

                        .WriteStartElement("den_op")
                        .WriteString(ds.Tables(0).Rows(i).Item(4).ToString)
                        .WriteEndElement()

                        .WriteEndElement()
                    Next
                    For i = 0 To ds.Tables(1).Rows.Count - 1
                        .WriteStartElement("righe_opportunita")
                        .WriteStartElement("idrg")
                        ' Only barcode, taglia and colore go through ToString and tolerate nulls;
                        ' the element order here differs from the import's reads, which is
                        ' harmless because import reads by name.
                        .WriteString(ds.Tables(1).Rows(i).Item(0))
                        .WriteEndElement()

                        .WriteStartElement("annorg")
                        .WriteString(ds.Tables(1).Rows(i).Item(1))
                        .WriteEndElement()

                        .WriteStartElement("fktestatarg")
                        .WriteString(ds.Tables(1).Rows(i).Item(2))
                        .WriteEndElement()

                        .WriteStartElement("fkartrg")
                        .WriteString(ds.Tables(1).Rows(i).Item(3))
                        .WriteEndElement()

                        .WriteStartElement("prezzorg")
                        .WriteString(ds.Tables(1).Rows(i).Item(4))
                        .WriteEndElement()

                        .WriteStartElement("barcoderg")
                        .WriteString(ds.Tables(1).Rows(i).Item(5).ToString)
                        .WriteEndElement()

                        .WriteStartElement("tagliarg")
                        .WriteString(ds.Tables(1).Rows(i).Item(6).ToString)
                        .WriteEndElement()

                        .WriteStartElement("colorerg")
                        .WriteString(ds.Tables(1).Rows(i).Item(7).ToString)
                        .WriteEndElement()

                        .WriteStartElement("ivtrg")
                        .WriteString(ds.Tables(1).Rows(i).Item(8))
                        .WriteEndElement()

                        .WriteEndElement()
                    Next
                    .WriteEndElement()
                    .WriteEndDocument()
                    ' Closing flushes the file; the Catch also closes the writer so a partly
                    ' written file is not left open.
                    .Close()
                End With
            End If
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            If w IsNot Nothing Then w.Close()
            cn.Close()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    Private Sub importa_listino_xml()
        Try
            Dim op As New OpenFileDialog
            Dim result = op.ShowDialog
            ' The wait cursor is set even when the dialog is cancelled, and both the normal path
            ' and the Catch restore it.
            Me.Cursor = Cursors.WaitCursor
            If result = Windows.Forms.DialogResult.OK Then
                Dim ds As New DataSet
                ' ReadXml infers a table for each repeated element with children, so a file from
                ' esporta_listino_xml yields tables named testata_opportunita and
                ' righe_opportunita; any other table name falls through the Select Case.
                ds.ReadXml(op.FileName)

                Dim elencotestata As New List(Of tabella_testata_opportunita)
                Dim elencorighe As New List(Of tabella_righe_opportunita)
                'importo prima la testata dopo le righe ricordandoci l'id del listino e sucecesivamente le righe in base all'idlistino
                For i = 0 To ds.Tables.Count - 1
                    Select Case ds.Tables(i).TableName
                        Case "testata_opportunita"
                            For j = 0 To ds.Tables(i).Rows.Count - 1
                                Dim e As New tabella_testata_opportunita
                                ' A file lacking any of these columns, or holding a value that
                                ' cannot convert, raises an exception reported by the Catch, and
                                ' nothing reaches the manager.
                                e.id = ds.Tables(i).Rows(j).Item("idtest_op")
                                e.anno = ds.Tables(i).Rows(j).Item("anno_op")
                                e.denominazione = ds.Tables(i).Rows(j).Item("den_op").ToString
                                e.dal = ds.Tables(i).Rows(j).Item("dal_op")
                                e.al = ds.Tables(i).Rows(j).Item("al_op")
                                elencotestata.Add(e)
                                e = Nothing

                            Next
                        Case "righe_opportunita"
                            For j = 0 To ds.Tables(i).Rows.Count - 1
                                Dim e As New tabella_righe_opportunita
                                e.idrigo = ds.Tables(i).Rows(j).Item("idrg")
                                e.annorg = ds.Tables(i).Rows(j).Item("annorg")
                                e.fktestata_opportunita = ds.Tables(i).Rows(j).Item("fktestatarg")
                                e.fkarticolo = ds.Tables(i).Rows(j).Item("fkartrg")
                                e.barcode = ds.Tables(i).Rows(j).Item("barcoderg").ToString
                                e.colore = ds.Tables(i).Rows(j).Item("colorerg").ToString
                                e.taglia = ds.Tables(i).Rows(j).Item("tagliarg").ToString
                                e.prezzo = ds.Tables(i).Rows(j).Item("prezzorg")
                                e.ivato = ds.Tables(i).Rows(j).Item("ivtrg")
                                elencorighe.Add(e)
                                e = Nothing
                            Next
                    End Select
                Next
                ' Headers and rows go to the manager in one call, and the grid is reloaded only
                ' when it reports success.
                If mng.salva_importazione_xml(elencotestata, elencorighe) Then
                    MsgBox("Importazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                    carica_opportunita()
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub ImportaXmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaXmlToolStripMenuItem.Click
        importa_listino_xml()
    End Sub

    Private Sub ImportaOpportunitàCediToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaOpportunitàCediToolStripMenuItem.Click
        ' The grid is not refreshed after this dialog closes; ToolStripButton1 reloads it on
        ' demand.
        Dim frm As New view_carica_opprtumita_cedi
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        carica_opportunita()
    End Sub
    Private Sub StampaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaToolStripMenuItem.Click
        Dim elenco As New List(Of tabella_articoli)
        Dim mng As New manager_tabella_articoli(stringa_di_connesione)
        ' The list is built from the id and year of the current row; printing happens only when it
        ' has entries, with the row's name as title and 0 as the last argument.
        elenco = mng.genera_elenco_listino_opportunita(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value)
        mng = Nothing
        If elenco.Count > 0 Then
            Dim den As String
            den = Me.dtgrid.Item(2, Me.dtgrid.CurrentCell.RowIndex).Value
            stampa_listino(elenco, den, 0)
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Double-clicking any cell opens details for the current row, with the same numeric-id
        ' check and title as the menu command.
        If IsNumeric(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value) = True Then
            Dim frm As New view_dettagli_opportunita(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value)
            frm.Text = "Opportunità: " & Me.dtgrid.Item(2, Me.dtgrid.CurrentCell.RowIndex).Value & " dal " & Me.dtgrid.Item(3, Me.dtgrid.CurrentCell.RowIndex).Value & " al " & Me.dtgrid.Item(4, Me.dtgrid.CurrentCell.RowIndex).Value
            frm.ShowDialog()
        Else
            MsgBox("Salvare prima l'opportunità", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub
End Class
