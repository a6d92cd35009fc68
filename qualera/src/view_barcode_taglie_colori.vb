' Edits the barcodes of one article in a grid that has one row per colour and one column per size,
' loaded when the form loads and written back through the data manager. On load, the colour string
' is split on "@" and the size string on "," to build the rows and columns. Each stored barcode
' then goes into the cell whose first cell matches its colour and whose column name matches its
' size. Saving rejects repeated or wholly empty barcodes, then inserts every filled cell inside a
' transaction. Deleting removes all barcodes of the article after a yes/no prompt.
Imports ixtelio
Public Class view_barcode_taglie_colori

    ''' <summary>
    ''' Shared by load, save and delete, which open its connection before querying and close it once
    ''' the result is known.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Article key used to read, insert and delete barcodes; it is set only in the constructor.
    ''' </summary>
    Private fkarticolo As Integer
    ''' <summary>
    ''' Colour names separated by "@"; each becomes one grid row, so "RED@BLUE" gives two rows.
    ''' </summary>
    Private fkcolore As String
    ''' <summary>
    ''' Size names separated by ","; each becomes one column after the Colore column, so "S,M,L"
    ''' gives the columns Colore, S, M, L.
    ''' </summary>
    Private fkscalarino As String
    ''' <summary>
    ''' Created with the form, and only released afterwards by distruggi_oggetto_info on delete and
    ''' on close.
    ''' </summary>
    Dim infoarticolo As New model_articoli
    ''' <summary>
    ''' Set by the caller before showing the form; when True, a double-click or Enter on a grid with
    ''' rows ends the dialog with OK.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' The check makes repeated calls harmless, for example from elimina and then from FormClosed.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(infoarticolo) Then
            infoarticolo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds columns and rows without clearing the grid, so it relies on running once, from Load.
    ''' </summary>
    Private Sub carica_barcode_taglie_colori()
        Try

            Dim arr_col() As String = Split(fkcolore, "@")
            Dim arr_scalarino() As String = Split(fkscalarino, ",")

            ' Column 0 holds the colour name and is read-only; every other method treats column 0
            ' as the colour and columns 1 onward as sizes.
            Dim col_sx As New DataGridViewTextBoxColumn
            col_sx.HeaderText = "Colore"
            col_sx.Name = "Colore"
            col_sx.FillWeight = 40
            col_sx.ReadOnly = True
            col_sx.DefaultCellStyle.BackColor = Color.Beige
            dtgri1.Columns.Add(col_sx)


            For i As Integer = 0 To arr_scalarino.Count - 1
                Dim colgriglia1 As New DataGridViewTextBoxColumn
                colgriglia1.HeaderText = arr_scalarino(i)
                ' The column Name is the size text; stored barcodes are matched to a column by it,
                ' and saved records take their taglia from it.
                colgriglia1.Name = arr_scalarino(i)
                colgriglia1.FillWeight = 30
                dtgri1.Columns.Add(colgriglia1)
                colgriglia1 = Nothing
            Next


            For i As Integer = 0 To arr_col.Count - 1

                ' Adding a row with one value fills only the first cell, so every size cell starts
                ' empty.
                dtgri1.Rows.Add(arr_col(i))

            Next


            If mng.apri_connessione = True Then

                Dim lista_barcode_col As New List(Of model_barcode_taglie_colori)
                lista_barcode_col = mng.elenco_record_tabella_barcode_taglie_colori(fkarticolo)

                If Not IsNothing(lista_barcode_col) Then

                    ' Each record is placed by scanning every row for its colour and every column
                    ' for its size. With colours RED, BLUE and sizes S, M, L, a record (BLUE, M,
                    ' code) lands in row 1, column 2. A record whose colour or size is not in the
                    ' grid is left out without notice.
                    For i As Integer = 0 To lista_barcode_col.Count - 1

                        Dim colore As String = lista_barcode_col(i).colore
                        Dim taglia As String = lista_barcode_col(i).taglia
                        Dim barcode As String = lista_barcode_col(i).barcode

                        For j As Integer = 0 To dtgri1.Rows.Count - 1
                            ' The colour is matched on each row's first cell; if a colour appears
                            ' twice in the colour string, every matching row receives the barcode.
                            If colore = dtgri1.Item(0, j).Value Then
                                Dim riga_trovata As Integer = j
                                For k As Integer = 0 To dtgri1.Columns.Count - 1
                                    If taglia = dtgri1.Columns(k).Name Then
                                        dtgri1.Item(k, riga_trovata).Value = barcode
                                    End If

                                Next
                            End If
                        Next

                    Next

                    lista_barcode_col = Nothing

                Else
                    mng.chiudi_connessione()
                    ' Close is posted with BeginInvoke rather than called directly, so the form
                    ' closes after the Load handler returns instead of during it.
                    BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

                mng.chiudi_connessione()

            Else
                function_dll.msg_Errore_connesione_database()
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

        Catch ex As Exception
            ' Any error while building or filling the grid is shown, and the form is closed in the
            ' same deferred way.
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Collects each non-empty size cell as a record of article, size (from the column name),
    ''' colour (from the row's first cell) and barcode, and hands the whole list to the manager in
    ''' one call. salva runs it inside an open transaction, and its result decides between commit
    ''' and rollback.
    ''' </summary>
    Private Function esegui_comando_inserisci() As Boolean
        Dim eseguito As Boolean = False

        Try

            Dim lista_barcode_colori As New List(Of model_barcode_taglie_colori)

            For i As Integer = 0 To dtgri1.Rows.Count - 1

                For k As Integer = 0 To dtgri1.ColumnCount - 1

                    ' Column 0 is the colour, so only columns 1 onward become records.
                    If k > 0 Then
                        Dim model_barcode As New model_barcode_taglie_colori

                        model_barcode.fk_articolo = fkarticolo
                        model_barcode.taglia = dtgri1.Columns(k).Name
                        model_barcode.colore = dtgri1.Item(0, i).Value
                        model_barcode.barcode = dtgri1.Item(k, i).Value

                        If model_barcode.barcode <> "" Then
                            lista_barcode_colori.Add(model_barcode)
                        End If

                        model_barcode = Nothing
                    End If

                Next

            Next

            ' The article key is passed along with the list; a False result or an exception leaves
            ' eseguito False, so salva rolls back.
            If mng.inserimento_record_tabella_barcode_taglie_colori(lista_barcode_colori, fkarticolo) = True Then
                eseguito = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            Dispose()
        End Try

        Return eseguito
    End Function

    ''' <summary>
    ''' Compares every filled size cell with every size cell in the grid. A value always matches
    ''' itself once, so a count above 1 means the same barcode sits in another cell. For two rows
    ''' and three sizes, each of the 6 cells is checked against all 6. It returns True, after one
    ''' warning, when any repeat is found.
    ''' </summary>
    Private Function controllo_barcode_uguali() As Boolean
        Dim uguale As Boolean = False

        Try

            Dim flag_presenza_barcode As Boolean = False

            For i As Integer = 0 To dtgri1.Rows.Count - 1

                For k As Integer = 1 To dtgri1.ColumnCount - 1

                    Dim cont As Integer = 0
                    Dim codice_barre As String = dtgri1.Item(k, i).Value


                    For j As Integer = 0 To dtgri1.Rows.Count - 1
                        For z As Integer = 1 To dtgri1.ColumnCount - 1
                            ' Empty cells are never counted, so several blank cells are not
                            ' reported as duplicates.
                            If codice_barre <> "" Then
                                If codice_barre = dtgri1.Item(z, j).Value Then
                                    cont = cont + 1
                                End If
                            End If

                        Next
                    Next

                    If cont > 1 Then
                        flag_presenza_barcode = True
                    End If

                Next
            Next


            If flag_presenza_barcode = True Then
                uguale = True
                MsgBox("Attenzione ci sono dei barcode già inseriti", vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            Dispose()
        End Try


        Return uguale

    End Function

    ''' <summary>
    ''' Walks the grid the same way as esegui_comando_inserisci but only counts the filled cells; it
    ''' returns True and warns when none is filled, so salva saves nothing.
    ''' </summary>
    Private Function controllo_barcode_vuoti() As Boolean
        Dim vuoto As Boolean = False

        Try

            Dim lista_barcode_colori As New List(Of model_barcode_taglie_colori)

            For i As Integer = 0 To dtgri1.Rows.Count - 1

                For k As Integer = 0 To dtgri1.ColumnCount - 1

                    If k > 0 Then
                        Dim model_barcode As New model_barcode_taglie_colori

                        model_barcode.fk_articolo = fkarticolo
                        model_barcode.taglia = dtgri1.Columns(k).Name
                        model_barcode.colore = dtgri1.Item(0, i).Value
                        model_barcode.barcode = dtgri1.Item(k, i).Value

                        If model_barcode.barcode <> "" Then
                            lista_barcode_colori.Add(model_barcode)
                        End If

                        model_barcode = Nothing
                    End If

                Next

            Next


            If lista_barcode_colori.Count = 0 Then
                vuoto = True
                MsgBox("Attenzione non è stato specificato nesuun barcode", vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            Dispose()
        End Try


        Return vuoto
    End Function

    ''' <summary>
    ''' Runs the checks, then opens the connection, begins a transaction, inserts and commits. Each
    ''' failure shows ProceduraKO, rolls back when a transaction was started, closes the connection
    ''' and disposes the form. A grid with no rows makes it do nothing and leaves the form open.
    ''' </summary>
    Private Sub salva()
        ' Validating first commits the value of a cell still being edited, so the checks and the
        ' insert read what the user typed.
        Me.Validate()

        Try

            If dtgri1.Rows.Count > 0 Then

                'controllo eventuali barcode uguali
                If controllo_barcode_uguali() = True Then
                    ' Both checks show their own message and return before any connection is
                    ' opened, leaving the form open so the grid can be corrected.
                    Return
                End If

                'controllo eventuali barcode vuoti
                If controllo_barcode_vuoti() = True Then
                    Return
                End If


                Dim apri_connessione As Boolean = mng.apri_connessione
                If apri_connessione = True Then
                    Dim inizia_transazione As Boolean = mng.inizia_transazione

                    If inizia_transazione = True Then

                        Dim esegui_comando_ As Boolean = esegui_comando_inserisci()


                        If esegui_comando_ = True Then

                            Dim conferma_transazione As Boolean = mng.conferma_transazione

                            If conferma_transazione = True Then
                                ProceduraOk()
                                mng.chiudi_connessione()
                                Dispose()
                                Return
                            Else
                                ProceduraKO()
                                mng.annulla_transazione()
                                mng.chiudi_connessione()
                                Dispose()
                                Return
                            End If
                        Else
                            ProceduraKO()
                            mng.annulla_transazione()
                            mng.chiudi_connessione()
                            Dispose()
                            Return
                        End If
                    Else
                        ' No transaction was started here, so only the connection is closed.
                        ProceduraKO()
                        mng.chiudi_connessione()
                        Dispose()
                        Return
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
                    Dispose()
                    Return
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every barcode of the article after a yes/no prompt. Whether the delete succeeds or
    ''' fails, infoarticolo is released, the connection is closed and the form is disposed, with
    ''' ProceduraOk or ProceduraKO reporting the result.
    ''' </summary>
    Private Sub elimina()

        Try

            Dim dialog_result As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare tutti i barcode associati?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If dialog_result = Windows.Forms.DialogResult.No Then
                Return
            End If

            If mng.apri_connessione = True Then

                If mng.elimina_record_tabella_barcode_taglie_colori(fkarticolo) = True Then
                    ProceduraOk()
                    distruggi_oggetto_info()
                    mng.chiudi_connessione()

                    Me.Dispose()
                Else
                    distruggi_oggetto_info()
                    mng.chiudi_connessione()
                    ProceduraKO()
                    Dispose()
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                Dispose()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The three values must be given here because Load, which runs after construction, builds the
    ''' grid from them.
    ''' </summary>
    Public Sub New(ByVal idarticolo As Integer, ByVal colore As String, ByVal scalarino As String)
        MyBase.New()
        InitializeComponent()
        fkarticolo = idarticolo
        fkcolore = colore
        fkscalarino = scalarino
    End Sub

    Private Sub view_barcode_taglie_colori_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
    End Sub

    Private Sub view_barcode_taglie_colori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        carica_barcode_taglie_colori()
    End Sub

    Private Sub tlssalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlssalva.Click
        salva()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub dtgri1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgri1.CellContentClick

    End Sub

    ''' <summary>
    ''' Setting DialogResult to OK closes a form shown with ShowDialog and reports OK to the caller.
    ''' </summary>
    Private Sub dtgri1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgri1.CellDoubleClick
        If dtgri1.RowCount > 0 Then
            If attivadoppoclick = True Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgri1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgri1.KeyDown
        If dtgri1.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid from moving to the next row before
                    ' the dialog closes with OK.
                    e.Handled = True
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
End Class
