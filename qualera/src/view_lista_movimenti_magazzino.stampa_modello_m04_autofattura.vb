' Prints the M04 form on an Excel template for each ticked row of the warehouse-movement grid, and
' marks ticked rows as self-invoiced through a batch update. Printing opens one data connection
' for the whole run. For each selected row it loads the movement, then its article and party,
' fills a fresh copy of the template and prints page 1 on the chosen printer. A movement with a
' positive `scarico` is printed as outgoing oil, with the company in `iazz` as declarant. Any
' other movement is printed as incoming olives, with the party as declarant. Grid column 0 holds
' the movement id, column 1 the selection checkbox and column 23 the year.
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    Private Sub StampaModelloM04ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaModelloM04ToolStripMenuItem.Click
        ' Both handles are declared outside the Try so the Catch can close the connection and quit
        ' Excel, whichever step failed.
        Dim manager As ixtelio.manager_sian = Nothing
        Dim xlApp As Object = Nothing
        Try
            ' Runs validation of the focused control, so an edit still pending in it, such as a
            ' checkbox, is validated before the grid is read.
            Me.Validate()
            Dim frm As New view_lista_stampanti
            Dim stampante As String = ""
            ' Cancelling the printer dialog leaves before the cursor changes or any connection is
            ' opened.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                stampante = frm.ComboBox1.Text
            Else
                Exit Sub
            End If
            Dim origine_specifica As String = ""
            Me.Cursor = Cursors.WaitCursor
            ' `InputBox` returns text. Empty or non-numeric input skips the whole print block, and
            ' only the cursor is reset.
            Dim numero_copie As String = InputBox("N.° copie", "Copie da stampare")
            If IsNumeric(numero_copie) Then
                ' The string is compared numerically, so "0" becomes "1", while "3" passes through
                ' unchanged as the `Copies` argument.
                If numero_copie = 0 Then
                    numero_copie = 1
                End If
                manager = New ixtelio.manager_sian(stringa_di_connesione)
                manager.apriconnesione()
                ' Rows are handled in grid order. Each printout finishes before the next row is
                ' read.
                For i = 0 To dtgrid.RowCount - 1
                    If (dtgrid(1, i).Value = True) Then
                        Dim documento As New ixtelio.tabella_movimenti_magazzino
                        documento.id_magazzino = dtgrid(0, i).Value
                        documento.anno = dtgrid(23, i).Value
                        ' The lookup replaces the object built from the grid keys. Nothing means
                        ' the movement cannot be printed.
                        documento = manager.dettagli_magazzino_sian(documento)
                        If (IsNothing(documento)) Then
                            ' Stops the whole run, not just this row. Rows already printed stay
                            ' printed, and later ticked rows are skipped.
                            MsgBox("Attenzione operazione non stampabile", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            manager.chiudiconnesione()
                            manager = Nothing
                            Exit Sub
                        Else
                            Dim articolo As New ixtelio.tabella_articoli
                            articolo.id_prodotto = documento.fk_articolo
                            articolo = manager.dettagli_articoli_sian(articolo)
                            origine_specifica = ""
                            If (articolo.descrizione_origine_specifica_sian <> "") Then
                                ' Keeps the text after the first dash: "X-Y" gives "Y", "X-Y-Z"
                                ' also gives "Y", and a value with no dash is used whole.
                                Dim corr = Split(articolo.descrizione_origine_specifica_sian, "-")
                                origine_specifica = If(corr.Length > 1, corr(1), corr(0))
                            End If
                            articolo = Nothing
                            ' A positive `scarico` selects the outgoing-oil layout. Zero or
                            ' negative values fall to the incoming-olives layout further down.
                            If (documento.scarico > 0) Then
                                Dim cliente As New ixtelio.tabella_anagrafica
                                cliente.id_anagrafica = documento.fk_anagrafica
                                cliente = manager.dettagli_anagrafica_sian(cliente)
                                If (IsNothing(cliente)) Then
                                    MsgBox("Attenzione operazione non stampabile", MsgBoxStyle.Exclamation, "DrateZo")
                                    Me.Cursor = Cursors.Default
                                    manager.chiudiconnesione()
                                    manager = Nothing
                                    Exit Sub
                                Else
                                    '''''''''''EXCEL
                                    If IO.File.Exists(Application.StartupPath & "\report\modello_m04_copia.xlsx") Then
                                        IO.File.Delete(Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                        IO.File.Copy(Application.StartupPath & "\report\modello_m04.xlsx", Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                    Else
                                        IO.File.Copy(Application.StartupPath & "\report\modello_m04.xlsx", Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                    End If

                                    Dim fileName As String = Application.StartupPath & "\report\modello_m04_copia.xlsx"
                                    ' Late-bound COM automation: one Excel instance is started per
                                    ' printed row and quit after printing.
                                    xlApp = CreateObject("Excel.Application")
                                    Dim xlWorkbook As Object = xlApp.Workbooks.Open(fileName)
                                    Dim xlWorkSheet As Object = xlWorkbook.WorkSheets(1)
                                    '```scrittura intestazione
                                    xlWorkSheet.cells(5, 1) = "Il sottoscritto " & iazz.legalerappresentante & "  in qualità di Legale Rappresentante della ditta " & iazz.denominazione & " Partita Iva " & iazz.partita_iva & " - " & iazz.cap & " " & iazz.citta & " (" & iazz.prov & ") inserita nel sistema di controllo di CAMERA DI COMMERCIO INDUSTRIA ARTIGIANATO E AGRICOLTURA DELLA PROVINCIA DI BARI relativo alla DOP 'OLIO EXTRAVERGINE D'OLIVA TERRA DI BARI' come FRANTOIANO con matricola N° " & iazz.CCIAA
                                    xlWorkSheet.cells(14, 1) = "OLIO DOP"
                                    xlWorkSheet.cells(14, 5) = "KG"
                                    xlWorkSheet.cells(14, 3) = iazz.annata_lavorazione
                                    xlWorkSheet.cells(14, 7) = "CORATINA"
                                    xlWorkSheet.cells(14, 4) = documento.descrizione_recipiente
                                    ' The quantity printed for oil is the outgoing `scarico`
                                    ' amount.
                                    xlWorkSheet.cells(14, 6) = documento.scarico
                                    xlWorkSheet.cells(14, 9) = origine_specifica
                                    xlWorkSheet.cells(15, 1) = ""
                                    xlWorkSheet.cells(16, 1) = "Olio stoccato presso: " & iazz.denominazione
                                    xlWorkSheet.cells(20, 7) = "X"
                                    ' Cell (23,4) holds the receiving party, here the customer, as
                                    ' a multi-line block.
                                    xlWorkSheet.cells(23, 4) = cliente.denominazione & vbNewLine & cliente.indirizzo & vbNewLine & cliente.cap & " " & cliente.citta & " (" & cliente.prov & ")" & vbNewLine & "P. Iva: " & cliente.partita_iva & "   Matricola: " & cliente.cciaa
                                    ' The place line uses the company's town, followed by the
                                    ' operation date formatted day/month/year.
                                    xlWorkSheet.cells(35, 1) = iazz.citta & " (" & iazz.prov & ")," & documento.data_operazione.ToString("dd/MM/yyyy")
                                    '''''''pagina 2
                                    Dim add_pag2 As String = iazz.denominazione & vbNewLine & iazz.indirizzo
                                    add_pag2 = add_pag2 & vbNewLine & iazz.cap & " " & iazz.citta & " " & iazz.prov
                                    add_pag2 = add_pag2 & vbNewLine & "P.Iva: " & iazz.partita_iva & " C.Fisc. " & iazz.codice_fiscale
                                    xlWorkSheet.cells(38, 6) = add_pag2
                                    ' Prints only page 1 of the sheet, without preview, on the
                                    ' printer picked in the dialog.
                                    xlWorkSheet.PrintOut(From:=1, To:=1, Copies:=numero_copie, Preview:=False, ActivePrinter:=stampante)
                                    ' Closes without saving, so the working copy on disk keeps
                                    ' only the template content until the next row overwrites it.
                                    xlWorkbook.close(False)
                                    xlApp.quit()
                                    xlApp = Nothing
                                    xlWorkbook = Nothing
                                    xlWorkSheet = Nothing
                                End If
                            Else
                                Dim cliente As New ixtelio.tabella_anagrafica
                                cliente.id_anagrafica = documento.fk_anagrafica
                                ' Incoming layout repeats the party lookup, with the same
                                ' abort-the-run behaviour when it returns Nothing.
                                cliente = manager.dettagli_anagrafica_sian(cliente)
                                If (IsNothing(cliente)) Then
                                    MsgBox("Attenzione operazione non stampabile", MsgBoxStyle.Exclamation, "DrateZo")
                                    Me.Cursor = Cursors.Default
                                    manager.chiudiconnesione()
                                    manager = Nothing
                                    Exit Sub
                                Else
                                    '''''''''''EXCEL
                                    If IO.File.Exists(Application.StartupPath & "\report\modello_m04_copia.xlsx") Then
                                        IO.File.Delete(Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                        IO.File.Copy(Application.StartupPath & "\report\modello_m04.xlsx", Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                    Else
                                        IO.File.Copy(Application.StartupPath & "\report\modello_m04.xlsx", Application.StartupPath & "\report\modello_m04_copia.xlsx")
                                    End If

                                    Dim fileName As String = Application.StartupPath & "\report\modello_m04_copia.xlsx"
                                    xlApp = CreateObject("Excel.Application")
                                    Dim xlWorkbook As Object = xlApp.Workbooks.Open(fileName)
                                    Dim xlWorkSheet As Object = xlWorkbook.WorkSheets(1)
                                    '```scrittura intestazione
                                    xlWorkSheet.cells(5, 1) = "Il sottoscritto " & cliente.denominazione & "  in qualità di Legale Rappresentante della ditta Partita Iva " & cliente.partita_iva & " - " & cliente.cap & " " & cliente.citta & " (" & cliente.prov & ") inserita nel sistema di controllo di CAMERA DI COMMERCIO INDUSTRIA ARTIGIANATO E AGRICOLTURA DELLA PROVINCIA DI BARI relativo alla DOP 'OLIO EXTRAVERGINE D'OLIVA TERRA DI BARI' come PRODUTTORE con matricola N° " & cliente.cciaa
                                    xlWorkSheet.cells(14, 1) = "OLIVE DA OLIO DOP"
                                    xlWorkSheet.cells(14, 5) = "KG"
                                    xlWorkSheet.cells(14, 3) = iazz.annata_lavorazione
                                    xlWorkSheet.cells(14, 7) = "CORATINA"
                                    ' For olives the quantity comes from the `carico` amount
                                    ' instead of `scarico`.
                                    xlWorkSheet.cells(14, 6) = documento.carico
                                    xlWorkSheet.cells(14, 9) = origine_specifica
                                    ' Row 15 carries the land parcel origin. The outgoing layout
                                    ' blanks this row instead.
                                    xlWorkSheet.cells(15, 1) = "Olive provenienti dalla località: " & documento.descrizione_fondo & " " & documento.particella
                                    xlWorkSheet.cells(16, 1) = "Olio stoccato presso: " & iazz.denominazione
                                    xlWorkSheet.cells(20, 7) = "X"
                                    xlWorkSheet.cells(23, 4) = iazz.denominazione & vbNewLine & iazz.indirizzo & vbNewLine & iazz.cap & " " & iazz.citta & " (" & iazz.prov & ")" & vbNewLine & "P. Iva: " & iazz.partita_iva & "   Matricola: " & iazz.CCIAA
                                    xlWorkSheet.cells(35, 1) = iazz.citta & " (" & iazz.prov & ")," & documento.data_operazione.ToString("dd/MM/yyyy")
                                    '''''''pagina 2
                                    Dim add_pag2 As String = cliente.denominazione & vbNewLine & cliente.indirizzo
                                    add_pag2 = add_pag2 & vbNewLine & cliente.cap & " " & cliente.citta & " " & cliente.prov
                                    add_pag2 = add_pag2 & vbNewLine & "P.Iva: " & cliente.partita_iva & " C.Fisc. " & cliente.codice_fiscale
                                    ' Cell (38,6) gets the producer's address block, mirroring the
                                    ' company block used in the outgoing layout.
                                    xlWorkSheet.cells(38, 6) = add_pag2

                                    xlWorkSheet.PrintOut(From:=1, To:=1, Copies:=numero_copie, Preview:=False, ActivePrinter:=stampante)
                                    xlWorkbook.close(False)
                                    xlApp.quit()
                                    xlApp = Nothing
                                    xlWorkbook = Nothing
                                    xlWorkSheet = Nothing
                                End If
                            End If
                        End If
                    End If
                Next
                ' The connection is closed once after all rows. The early exits and the Catch
                ' close it themselves.
                manager.chiudiconnesione()
                manager = Nothing

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' `DisplayAlerts` is turned off before quitting, so Excel does not stop on a save
            ' prompt for the half-filled workbook.
            If xlApp IsNot Nothing Then
                xlApp.DisplayAlerts = False
                xlApp.quit()
                xlApp = Nothing
            End If
            If manager IsNot Nothing Then
                manager.chiudiconnesione()
                manager = Nothing
            End If
            Me.Cursor = Cursors.Default
            ' Any failure, including file copy, Excel start or printing, ends the run and shows
            ' the exception text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the tab panel between shown and hidden on each click.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        If TabControl1.Visible = False Then
            TabControl1.Visible = True
        Else
            TabControl1.Visible = False
        End If

    End Sub

    Private Sub SegnaComeAutofatturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SegnaComeAutofatturaToolStripMenuItem.Click
        ' The confirmation comes first, so answering No leaves before any row is read.
        Dim risposta As Integer = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")
        If risposta = vbNo Then
            Exit Sub
        End If
        Try
            Dim lista As New List(Of ixtelio.tabella_movimenti_magazzino)
            For i = 0 To dtgrid.Rows.Count - 1
                ' A row is taken only when it is ticked and its id in column 0 is positive. With
                ' `And`, both tests are always evaluated.
                If (dtgrid(1, i).Value = True And dtgrid(0, i).Value > 0) Then
                    Dim tipo As New ixtelio.tabella_movimenti_magazzino
                    tipo.id_magazzino = dtgrid(0, i).Value
                    tipo.anno = dtgrid(23, i).Value
                    ' Each object carries only the key (id and year) and the new flag value, and
                    ' the whole list is written in one call.
                    tipo.autofattura = True
                    lista.Add(tipo)
                    tipo = Nothing
                End If
            Next
            ' With no qualifying rows, no manager is created and no message is shown.
            If lista.Count > 0 Then
                Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The success message appears only on a True result. A False result gives no
                ' feedback, while exceptions reach the Catch below.
                If manager.aggiorna_stato_autofattura(lista) = True Then
                    MsgBox("Operazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                End If
                manager = Nothing
            End If
            lista = Nothing


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


End Class
