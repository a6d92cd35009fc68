' Estimates per-row oil, pomace and water output from percentage yields, totals the checked grid
' rows into the quantity boxes, and loads yields and article keys from a chosen processing line.
' setta_linea, driven by the line combo, fills the three yield boxes that conteggia_molitura
' reads. conteggia_molitura writes grid columns 9 to 11, which totale_molitura then sums for rows
' whose column 1 is checked. Key handlers turn typed periods into commas and move focus on Enter.
' Two buttons open dialogs, one to pick a container, checked against the oil article key, and one
' to pick a date range.
Imports ixtelio

Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

#Region "Procedure per la resa"
    ''' <summary>
    ''' Works in two steps. If the oil yield box is 0 and an oil quantity exists, it derives the
    ''' yield as oil over olives times 100, rounded to 2 places: 180 over 1000 gives 18. It then
    ''' applies each yield to every row's column 6 quantity. For example, 500 at 18 gives 90, and
    ''' 250 at 18.5 gives 46.25, which CInt rounds to 46. Any exception is reported in a message box
    ''' and stops the remaining rows.
    ''' </summary>
    Private Sub conteggia_molitura()
        ' Commits any pending edit in the focused control or grid cell, so the values read below
        ' are current.
        Me.Validate()

        Try
            Dim qtaday As Double
            Dim resastimata As Double
            Dim resasansastimata As Double
            Dim resaacquastimata As Double
            Dim valore_ini As Double
            Dim qtacaricatoval As Double
            Dim qtasansaval As Integer
            Dim qtaacquaval As Integer
            Dim qtaresiduo As Integer
            Dim i As Integer
            Dim qtariga As Double
            Dim riga As Integer

            ' Non-numeric boxes are reset to 0 so the implicit numeric comparisons with 0 that
            ' follow cannot fail on text.
            If Not IsNumeric(txtresa.Text) Then txtresa.Text = 0
            If Not IsNumeric(txtqtaolio.Text) Then txtqtaolio.Text = 0
            If Not IsNumeric(txtqtaolive.Text) Then txtqtaolive.Text = 0

            If txtresa.Text = 0 Then

                ' Only a positive oil quantity triggers the derivation, so a yield the user typed
                ' is never overwritten.
                If txtqtaolio.Text > 0 Then

                    valore_ini = Convert.ToDouble(txtqtaolive.Text)
                    qtacaricatoval = Convert.ToDouble(txtqtaolio.Text)
                    qtaday = (qtacaricatoval / valore_ini) * 100
                    txtresa.Text = Math.Round(qtaday, 2, MidpointRounding.AwayFromZero)

                End If

            End If

            qtasansaval = 0
            qtaacquaval = 0
            qtaresiduo = 0

            i = 0

            ' The pomace and water yield boxes were not normalised above, so each of them falls
            ' back to 0 here when not numeric.
            If IsNumeric(txtresa.Text) Then
                resastimata = Convert.ToDouble(txtresa.Text)
            Else
                resastimata = 0
            End If

            If IsNumeric(txtresasansa.Text) Then
                resasansastimata = Convert.ToDouble(txtresasansa.Text)
            Else
                resasansastimata = 0
            End If

            If IsNumeric(txtresaacqua.Text) Then
                resaacquastimata = Convert.ToDouble(txtresaacqua.Text)
            Else
                resaacquastimata = 0
            End If

            For riga = 0 To dtgrid.RowCount - 1
                ' The quantity is converted to an integer first, so any fraction in column 6 is
                ' rounded before the yields are applied.
                qtariga = Convert.ToInt32(dtgrid.Item(6, riga).Value)

                ' A zero or negative yield or quantity writes 0 rather than a negative or empty
                ' estimate.
                If resastimata > 0 And qtariga > 0 Then
                    dtgrid.Item(9, riga).Value = CInt((qtariga * resastimata) / 100)
                Else
                    dtgrid.Item(9, riga).Value = 0
                End If

                If resasansastimata > 0 And qtariga > 0 Then
                    dtgrid.Item(10, riga).Value = CInt((qtariga * resasansastimata) / 100)
                Else
                    dtgrid.Item(10, riga).Value = 0
                End If

                If resaacquastimata > 0 And qtariga > 0 Then
                    dtgrid.Item(11, riga).Value = CInt((qtariga * resaacquastimata) / 100)
                Else
                    dtgrid.Item(11, riga).Value = 0
                End If

                If Not IsNumeric(dtgrid.Item(9, riga).Value) Then
                    dtgrid.Item(9, riga).Value = 0
                End If

                If Not IsNumeric(dtgrid.Item(10, riga).Value) Then
                    dtgrid.Item(10, riga).Value = 0
                End If

                If Not IsNumeric(dtgrid.Item(11, riga).Value) Then
                    dtgrid.Item(11, riga).Value = 0
                End If

            Next riga

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Sums columns 6, 9, 10 and 11 as integers over the rows whose column 1 value is True. The
    ''' sums go into the olive, oil, pomace and water quantity boxes. With no checked rows all four
    ''' boxes become 0. The oil total written here is what conteggia_molitura divides by the olive
    ''' total when it has to derive the yield.
    ''' </summary>
    Private Sub totale_molitura()

        Me.Validate()

        Dim val0 As Integer = 0
        Dim val1 As Integer = 0
        Dim val2 As Integer = 0
        Dim val3 As Integer = 0
        Dim i As Integer

        For i = 0 To dtgrid.RowCount - 1

            If dtgrid.Item(1, i).Value = True Then

                val0 = val0 + Convert.ToInt32(dtgrid.Item(6, i).Value)
                val1 = val1 + Convert.ToInt32(dtgrid.Item(9, i).Value)
                val2 = val2 + Convert.ToInt32(dtgrid.Item(10, i).Value)
                val3 = val3 + Convert.ToInt32(dtgrid.Item(11, i).Value)

            End If

        Next i

        txtqtaolive.Text = val0
        txtqtaolio.Text = val1
        txtqtasansa.Text = val2
        txtqtaacqua.Text = val3

    End Sub

#Region "Procedure Linee"
    ''' <summary>
    ''' With an id above 0, loads the processing line and copies its yields, product descriptions,
    ''' article keys and processing ceiling to this screen. With 0 or less, it zeroes the yields,
    ''' descriptions and ceiling, and the article keys of the search, olive unload, oil, pomace and
    ''' water records.
    ''' </summary>
    Private Sub setta_linea(ByVal id As Integer)

        ' The field is set before the branch, so it holds the passed id even when it is 0 or less.
        idlinea = id

        Dim infolinea As tabella_linea_lavorazione
        Dim manager_line As manager_tabella_linea_lavorazione

        If id > 0 Then
            infolinea = New tabella_linea_lavorazione

            infolinea.id_linea = id
            manager_line = New manager_tabella_linea_lavorazione(stringa_di_connesione)

            ' The returned record replaces the one holding only the id and supplies every value
            ' copied below.
            infolinea = manager_line.dettagli_record(infolinea)

            ' Both the search record and the olive unload record take the olive article key.
            infmagacerca.fk_articolo = infolinea.fkolive
            infscarolive.fk_articolo = infolinea.fkolive


            txtresa.Text = infolinea.resa_olio
            txtresasansa.Text = infolinea.resa_sansa
            txtresaacqua.Text = infolinea.resa_acqua

            txtolio.Text = infolinea.descrizione_olio
            ' The type description is appended after " - " only when it is non-empty.
            If Not infolinea.descrizione_tipologia = "" Then
                txtolio.Text += " - " + infolinea.descrizione_tipologia
            End If
            infcarolio.fk_articolo = infolinea.fk_olio

            txtsansa.Text = infolinea.descrizione_sansa
            infcarsansa.fk_articolo = infolinea.fksansa

            txtacqua.Text = infolinea.descrizione_acqua
            infcaracqua.fk_articolo = infolinea.fkacqua

            ' Holds the line's processing ceiling; the reset branch sets it to 0.
            qtamaxmol = infolinea.plafon_lavorazione

            infolinea = Nothing
            manager_line = Nothing

        Else
            ' Resets the three yields to 0, so conteggia_molitura then writes 0 estimates unless
            ' the user types a yield or an oil quantity is present.
            txtresa.Text = 0
            txtresasansa.Text = 0
            txtresaacqua.Text = 0

            txtsansa.Text = ""
            txtacqua.Text = ""
            txtolio.Text = ""

            infmagacerca.fk_articolo = 0
            infscarolive.fk_articolo = 0
            infcarsansa.fk_articolo = 0
            infcarolio.fk_articolo = 0
            infcaracqua.fk_articolo = 0

            qtamaxmol = 0

        End If

    End Sub

#End Region



    ''' <summary>
    ''' Highlights the box and selects all of its text, so typing replaces the yield instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresa.GotFocus
        txtresa.BackColor = Color.Bisque
        txtresa.Focus()
        txtresa.SelectionStart = 0
        txtresa.SelectionLength = txtresa.Text.Length

    End Sub


    ''' <summary>
    ''' Enter moves to the pomace yield, whose own Enter handler moves on to the water yield.
    ''' </summary>
    Private Sub txtresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtresasansa.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Turns a typed period into a comma, so a decimal typed with a period still parses where the
    ''' current culture uses a comma separator.
    ''' </summary>
    Private Sub txtresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtresa.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    ''' <summary>
    ''' Restores the normal background set aside by the GotFocus handler.
    ''' </summary>
    Private Sub txtresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresa.LostFocus
        txtresa.BackColor = Color.White

    End Sub

    Private Sub txtresa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresa.TextChanged


    End Sub

    ''' <summary>
    ''' Like the oil yield box, this box is tinted while focused, but its text is not selected.
    ''' </summary>
    Private Sub txtresasansa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresasansa.GotFocus
        txtresasansa.BackColor = Color.Bisque

    End Sub


    Private Sub txtresasansa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtresasansa.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtresaacqua.Focus()
        End If

    End Sub

    Private Sub txtresasansa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtresasansa.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtresasansa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresasansa.LostFocus
        txtresasansa.BackColor = Color.White

    End Sub

    Private Sub txtresasansa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresasansa.TextChanged

    End Sub

    Private Sub txtresaacqua_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresaacqua.GotFocus
        txtresaacqua.BackColor = Color.Bisque


    End Sub

    Private Sub txtresaacqua_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtresaacqua.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtresaacqua_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresaacqua.LostFocus
        txtresaacqua.BackColor = Color.White

    End Sub

    Private Sub txtresaacqua_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresaacqua.TextChanged

    End Sub

    ''' <summary>
    ''' Period-to-comma substitution, as for the yield boxes; the same applies to each KeyPress
    ''' handler below.
    ''' </summary>
    Private Sub txtqtaolive_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqtaolive.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtaolive_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqtaolive.TextChanged


    End Sub

    Private Sub txtqtaolio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqtaolio.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtaolio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqtaolio.TextChanged

    End Sub

    Private Sub txtqtasansa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqtasansa.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtasansa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqtasansa.TextChanged

    End Sub

    Private Sub txtqtaacqua_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqtaacqua.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqtaacqua_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqtaacqua.TextChanged

    End Sub

    Private Sub txtrese_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrese.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtrese_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrese.TextChanged

    End Sub


#Region "Evento scatenato dalla modifica della linea"
    ''' <summary>
    ''' This event fires only on a user's choice, so loading the line is not repeated when code
    ''' changes the selection.
    ''' </summary>
    Private Sub cmblinea_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmblinea.SelectionChangeCommitted
        setta_linea(cmblinea.SelectedItem.value)

    End Sub
#End Region

#Region "Scelta del recipiente e quindi della tipologia e del prodotto che andr ad uscire dal recipiente stesso"
    ''' <summary>
    ''' Opens the container list for the current warehouse and passes it the operation date and
    ''' time. On OK it reads the dialog's current row. If that row's column 12 article key is
    ''' positive and differs from the oil article, it warns and leaves everything unchanged.
    ''' Otherwise it stores the container key (column 0) and lot (column 13) on the oil record. It
    ''' also shows the container name (column 1) and availability (column 6), and copies column 4
    ''' only when that column is non-empty.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim form As view_lista_recipienti

        form = New view_lista_recipienti(info_magazzino.id_magazzino, cmblistamagazzini.Text)
        form.data_proveniente_da_altri_form = True
        form.txtdtop.Text = txtdtop.Text
        form.txtora.Text = txtora.Text
        If form.ShowDialog = Windows.Forms.DialogResult.OK Then

            With infcarolio
                If Convert.ToInt32(form.dtgrid.Item(12, form.dtgrid.CurrentCell.RowIndex).Value) > 0 Then
                    If infcarolio.fk_articolo <> form.dtgrid.Item(12, form.dtgrid.CurrentCell.RowIndex).Value Then
                        MsgBox("Attenzione il recipiente selezionato non corrisponde all'olio molito", MsgBoxStyle.Exclamation, "DrateZo")
                        ' The dialog is disposed here because the exit skips the Dispose call at
                        ' the end of the method.
                        form.Dispose()
                        Exit Sub

                    End If
                End If

                .fk_recipiente = form.dtgrid.Item(0, form.dtgrid.CurrentCell.RowIndex).Value
                .lottorecipiente = form.dtgrid.Item(13, form.dtgrid.CurrentCell.RowIndex).Value
                If form.dtgrid.Item(4, form.dtgrid.CurrentCell.RowIndex).Value <> "" Then
                    txtannatacar.Text = form.dtgrid.Item(4, form.dtgrid.CurrentCell.RowIndex).Value
                End If
                txtrec.Text = form.dtgrid.Item(1, form.dtgrid.CurrentCell.RowIndex).Value
                txtdisprec.Text = form.dtgrid.Item(6, form.dtgrid.CurrentCell.RowIndex).Value

            End With


        End If
        form.Dispose()


    End Sub
#End Region

    Private Sub cmblinea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblinea.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Validate commits the checkbox edit so the cell value already shows the new state. Totals are
    ''' recalculated here only when the cell is now checked and belongs to the sel column.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        Dim dataGridViewCheckBoxCell As DataGridViewCheckBoxCell
        If e.ColumnIndex = 1 Then
            'to commit data immediately
            Me.Validate()
            ' TryCast yields Nothing when the current cell is not a checkbox cell.
            dataGridViewCheckBoxCell = TryCast(Me.dtgrid.CurrentCell, DataGridViewCheckBoxCell)
            If dataGridViewCheckBoxCell.Value = dataGridViewCheckBoxCell.TrueValue And dataGridViewCheckBoxCell.OwningColumn.Name.Equals(sel.Name) Then
                totale_molitura()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Recalculates on any mouse release in column 1, so unchecking a row also updates the totals.
    ''' When both handlers run for one click, the repeated sum gives the same totals.
    ''' </summary>
    Private Sub dtgrid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgrid.CellMouseUp
        If e.ColumnIndex = 1 Then totale_molitura()
    End Sub

#Region "FUNCTION CHIAMANTI DEL PERIODO"
    ''' <summary>
    ''' Places the period dialog beside the grid and, on OK, copies its from and to dates. Any
    ''' exception is caught and ignored, leaving both dates as they were.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim form As view_periodo

        Try
            form = New view_periodo
            form.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdal.Text = form.txtdal.Text
                txtal.Text = form.txtal.Text

            End If

            form.Dispose()
            form = Nothing

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
