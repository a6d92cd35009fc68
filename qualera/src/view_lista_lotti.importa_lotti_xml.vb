Imports ixtelio

Partial Public Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    Private Sub ComeCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComeCopiaToolStripMenuItem.Click
        importa_lotti_xml(False)
    End Sub

    Private Sub ComeNuoviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComeNuoviToolStripMenuItem.Click
        importa_lotti_xml(True)
    End Sub

    Private Sub VisualizzazioneColonnaIndiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzazioneColonnaIndiceToolStripMenuItem.Click
        ' Each click flips the visibility of the id column, so two clicks bring it back.
        id.Visible = Not id.Visible
        ' The check mark is read back from the column, so the menu item always shows whether the
        ' column is visible.
        VisualizzazioneColonnaIndiceToolStripMenuItem.Checked = id.Visible
    End Sub

    ''' <summary>
    ''' Reads the lots of every file in a chosen folder, as "Esporta in formato xml dati" writes
    ''' them (DataSet dtsetlotti, table lotti), and inserts them through manager_tabella_lotti.
    ''' As a copy a lot keeps its ids and year; as new it gets the next lot number of the current
    ''' year, as a lot created by hand.
    ''' </summary>
    Private Sub importa_lotti_xml(ByVal come_nuovi As Boolean)
        If MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        Try
            Dim dialog As New FolderBrowserDialog
            If dialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim manager_lotti As New manager_tabella_lotti(stringa_di_connesione)
            Dim importati As Integer = 0
            ' Only .xml files directly in the chosen folder are read. An empty folder still
            ' reaches the final message, with 0 lots imported.
            For Each file As IO.FileInfo In New IO.DirectoryInfo(dialog.SelectedPath).GetFiles("*.xml")
                Dim ds As New DataSet
                ' ReadXml infers the columns from the file. That is why every value below goes
                ' through CInt, IsDate or CDate before it is assigned.
                ds.ReadXml(file.FullName)
                ' A file without a lotti table is skipped silently.
                If ds.Tables.Contains("lotti") Then
                    For Each riga As DataRow In ds.Tables("lotti").Rows
                        Dim lotto As New tabella_lotti
                        With lotto
                            If come_nuovi = True Then
                                .anno = My.Settings.anno_esercizio_incorso
                                ' The counter is asked again for every row, after the previous
                                ' row's insert has run, so each new lot asks for the next number
                                ' in that year.
                                .id_lotto = manager_lotti.contatore_record(.anno)
                                ' The index joins the lot number and the year as text before
                                ' converting. For example, id_lotto 7 in year 2024 gives "72024",
                                ' which becomes 72024.
                                .id_lotto_indice = CInt(.id_lotto & .anno)
                            Else
                                .anno = CInt(valore_xml(riga, "anno", 0))
                                .id_lotto = CInt(valore_xml(riga, "id_lotto", 0))
                                ' The file's column names differ from the properties. Here the
                                ' index comes from idlotto, and below the supplier comes from
                                ' fk_anagrafica.
                                .id_lotto_indice = CInt(valore_xml(riga, "idlotto", 0))
                            End If
                            .codice_lotto = valore_xml(riga, "codice_lotto", "")
                            If IsDate(valore_xml(riga, "data_creazione", "")) Then
                                .data_creazione = CDate(valore_xml(riga, "data_creazione", ""))
                            Else
                                ' A missing or unreadable creation date becomes today. A missing
                                ' expiry or document date leaves the property unset instead.
                                .data_creazione = Date.Today
                            End If
                            .fk_articolo = CInt(valore_xml(riga, "fk_articolo", 0))
                            .fk_fornitore = CInt(valore_xml(riga, "fk_anagrafica", 0))
                            If IsDate(valore_xml(riga, "dtscad", "")) Then .data_scadenza = CDate(valore_xml(riga, "dtscad", ""))
                            .numero_operazione = valore_xml(riga, "noop", 0)
                            .annata = valore_xml(riga, "annata1", "")
                            .um = valore_xml(riga, "umsl", "")
                            .fk_fondi_pendenti = CInt(valore_xml(riga, "fkfondipend", 0))
                            .fk_imballo = CInt(valore_xml(riga, "fkimballo_1", 0))
                            .fkfondo_1 = CInt(valore_xml(riga, "fkfondo_1", 0))
                            If IsDate(valore_xml(riga, "dtdoclt", "")) Then .data_documento = CDate(valore_xml(riga, "dtdoclt", ""))
                            .numero_documento = valore_xml(riga, "ndoclt", "")
                            .note = valore_xml(riga, "ntlt", "")
                            .fk_magazzino = CInt(valore_xml(riga, "fkmg", 0))
                            .fk_recipiente = CInt(valore_xml(riga, "fkrc", 0))
                        End With
                        ' A row counts as imported only when inserimento_record returns True, so
                        ' the final number can be lower than the rows read.
                        If manager_lotti.inserimento_record(lotto) = True Then importati += 1
                    Next
                End If
            Next
            manager_lotti = Nothing
            MsgBox("Importazione terminata: lotti importati " & importati, MsgBoxStyle.Information, "DrateZo")
            ' The grid is reloaded only after the whole import, so the newly inserted lots show up
            ' at once.
            carica_lotti_1()
        Catch ex As Exception
            ' Any exception, such as an unreadable file or a value CInt cannot convert, ends the
            ' import here. The count message is not shown, and rows inserted before the error are
            ' not undone here.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' The cell of a column of the file, or the default when the file lacks the column or the
    ''' cell is empty (an exported DataSet leaves out null cells).
    ''' </summary>
    Private Function valore_xml(ByVal riga As DataRow, ByVal colonna As String, ByVal predefinito As Object) As Object
        ' OrElse stops at the first true test, so a missing column is never indexed. For example,
        ' a file without fkmg returns 0 for fk_magazzino.
        If Not riga.Table.Columns.Contains(colonna) OrElse IsDBNull(riga(colonna)) OrElse riga(colonna).ToString = "" Then
            Return predefinito
        End If
        Return riga(colonna)
    End Function

End Class
