' Lists the olive-milling load movements of one warehouse over a date range and can print them.
' The form-level search object infmagacerca is filled step by step: the warehouse, container,
' subject and product handlers each write one filter key, and filtra_movimenti adds fixed flags,
' the milling-number range and the dates before it queries. filtra_movimenti fills the grid and
' the totals label and stores the period text. The print button then rebuilds records from the
' grid columns, so it prints whatever the last filter loaded.
Imports ixtelio
Public Class view_lista_riepilogo_moliture

    ''' <summary>
    ''' Filter keys set by the lookup and clear handlers stay here across searches until the
    ''' matching clear button resets them to 0.
    ''' </summary>
    Dim infmagacerca As New tabella_movimenti_magazzino
    ''' <summary>The period the grid was loaded with, which the printout shows.</summary>
    Dim periodo_stampa As String = ""
    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        filtra_movimenti()
    End Sub

    ''' <summary>
    ''' Reloads the container combo for warehouse idmag with anonymous items exposing
    ''' codice_recipiente and value. If the query or the loop throws, the combo is left empty.
    ''' </summary>
    Private Sub carica_recipienti(ByVal idmag As Integer)
        Try
            Application.DoEvents()

            Me.cmbrec.Text = ""
            Me.cmbrec.Items.Clear()



            Dim mgrrec As New manager_tabella_recipienti(qualera.Module1.stringa_di_connesione)
            Dim lrec As New List(Of tabella_recipienti)
            Dim recric As New tabella_recipienti
            recric.fk_magazzino = idmag

            lrec = mgrrec.elenco_record(recric)

            If Not IsNothing(lrec) Then
                Me.cmbrec.DisplayMember = "codice_recipiente"
                ' The blank first entry carries value 0, which the container handler passes on as
                ' "no container filter".
                Me.cmbrec.Items.Add(New With {.codice_recipiente = "", .value = 0})
                For i = 0 To lrec.Count - 1
                    Me.cmbrec.Items.Add(New With {.codice_recipiente = lrec.Item(i).codice_recipiente, .value = lrec.Item(i).id_recipiente})
                Next
            Else

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.cmbrec.Items.Clear()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills the warehouse combo with anonymous items whose Value is read by
    ''' cmblistamagazzini_SelectedIndexChanged. The first entry is blank with Value 0.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            Me.cmblistamagazzini.Items.Clear()
            Dim DA As New manager_tabella_magazzini(Module1.stringa_di_connesione)
            Dim list_magazzini As New List(Of tabella_magazzini)
            list_magazzini = DA.elenco_record()
            If Not IsNothing(list_magazzini) Then
                Me.cmblistamagazzini.DisplayMember = "denominazione"
                Me.cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For i = 0 To list_magazzini.Count - 1
                    Me.cmblistamagazzini.Items.Add(New With {.denominazione = list_magazzini.Item(i).denominazione, .Value = list_magazzini.Item(i).id_magazzino})
                Next
            Else

            End If
        Catch ex As Exception
            Me.cmblistamagazzini.Items.Clear()
        End Try
    End Sub

    Private Sub filtra_movimenti()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dal, al As Date
        Dim list_movimenti As New List(Of tabella_movimenti_magazzino)

        Dim mgr As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
        ' The period text is taken when the grid is loaded. A print after the date boxes are
        ' changed, without filtering again, still shows the period that was loaded.
        periodo_stampa = "Dal " & Me.txtdal.Text & " al " & Me.txtal.Text

        ' These flags are set on every search, so this form only asks the manager for the
        ' milling-summary kind of movement whatever the user picked.
        infmagacerca.attiva_ricerca_per_molitura = True
        infmagacerca.molite = True
        infmagacerca.solo_carico = True
        infmagacerca.ordina_per_indice_causale = True
        infmagacerca.solo_moliture = True
        infmagacerca.carica_da_riepilogo_moliture = True

        ' Non-numeric, zero or negative text becomes 0. For example "abc" or "-3" gives 0 and "12"
        ' gives 12. The > 0 test relies on implicit conversion of the text, so it is only reached
        ' after IsNumeric passes.
        If IsNumeric(txtdamol.Text) Then
            If txtdamol.Text > 0 Then
                infmagacerca.numero_molitura = txtdamol.Text
            Else
                infmagacerca.numero_molitura = 0
            End If
        Else
            infmagacerca.numero_molitura = 0
        End If


        If IsNumeric(txtamol.Text) Then
            If txtamol.Text > 0 Then
                infmagacerca.numero_molitura_A = txtamol.Text
            Else
                infmagacerca.numero_molitura_A = 0
            End If
        Else
            infmagacerca.numero_molitura_A = 0
        End If


        ' The date values are joined with a time and converted back to Date, so the range runs
        ' from midnight of the first day to 23:59:59 of the last day.
        dal = txtdal.Value & " 00:00:00"
        al = txtal.Value & " 23:59:59"

        list_movimenti = mgr.elenco_record_riepilogo_moliture(dal, al, infmagacerca, manager_tabella_movimenti_magazzino.stato.tutti, False)
        ' The grid is cleared before the Nothing check, so a search that returns nothing also
        ' removes the old rows, and the label is blanked below.
        dtgrid.Rows.Clear()


        If Not IsNothing(list_movimenti) Then
            Dim qtaolio As Double = 0
            Dim qtasans As Double = 0
            Dim qtaacqua As Double = 0
            Dim pesatamed As Double = 0
            Dim dataraccolta As Date
            For i = 0 To list_movimenti.Count - 1
                ' Builds the multi-line text for column 5. It starts with the subject name; field,
                ' parcel, harvest date and product are added only when present. The progressive
                ' number and the scale lines are always added.
                Dim descrizionecausale As String = ""
                descrizionecausale = list_movimenti.Item(i).denominazione_anagrafica
                If Not list_movimenti.Item(i).descrizione_fondo = "" Then
                    descrizionecausale = descrizionecausale & vbCrLf & "Fondo: " & list_movimenti.Item(i).descrizione_fondo
                End If
                If Not list_movimenti.Item(i).particella = "" Then
                    descrizionecausale = descrizionecausale & vbCrLf & "Particella: " & list_movimenti.Item(i).particella
                End If

                If IsDate(list_movimenti.Item(i).data_raccolta) Then
                    If IsDate(list_movimenti.Item(i).data_raccolta) Then
                        dataraccolta = CDate(list_movimenti.Item(i).data_raccolta)

                    End If
                    ' The harvest date is shown as day/month/two-digit year plus hours and minutes
                    ' on one line.
                    descrizionecausale = descrizionecausale & vbCrLf & "Data raccolta: " & dataraccolta.ToString("dd/MM/yy") & " - " & dataraccolta.ToString("HH:mm")
                End If


                descrizionecausale = descrizionecausale & vbCrLf & "Progressivo N°: " & list_movimenti.Item(i).cod_operazione_causale

                descrizionecausale = descrizionecausale & vbCrLf & "Bilancia: " & list_movimenti.Item(i).bilancia
                descrizionecausale = descrizionecausale & " Progressivo N°: " & list_movimenti.Item(i).numero_bilancia
                If Not list_movimenti.Item(i).descrizionearticolo_molito = "" Then
                    descrizionecausale = descrizionecausale & vbCrLf & "Prodotto: " & list_movimenti.Item(i).descrizionearticolo_molito
                End If


                Dim carico As Double = 0


                If list_movimenti.Item(i).qta_molita = 0 Then
                    carico = list_movimenti.Item(i).carico
                Else
                    carico = list_movimenti.Item(i).qta_molita
                End If
                Dim beni As Double = list_movimenti.Item(i).carico - carico
                ' Column order is 0 warehouse, 1 milling reference, 2 operation date, 3 milling
                ' date, 4 scale number, 5 description, 6 load, 7 oil, 8 pomace, 9 water, 10
                ' container. ToolStripButton1_Click reads cells by these indexes, so both places
                ' must change together.
                dtgrid.Rows.Add(list_movimenti.Item(i).id_magazzino, list_movimenti.Item(i).riferimento_codice_molitura, list_movimenti.Item(i).data_operazione, list_movimenti.Item(i).data_molitura, _
                               list_movimenti.Item(i).numero_bilancia, descrizionecausale, list_movimenti.Item(i).carico,
                               list_movimenti.Item(i).qta_olio,
                               list_movimenti.Item(i).qta_sansa,
                               list_movimenti.Item(i).qta_acqua,
                                    list_movimenti.Item(i).recipiente_molitura)


                ' Totals add up the raw load field, not qta_molita. For example, rows with load
                ' 500 and 300 give "Olive= 800".
                pesatamed += list_movimenti.Item(i).carico
                qtasans += list_movimenti.Item(i).qta_sansa

                qtaolio += list_movimenti.Item(i).qta_olio
                qtaacqua += list_movimenti.Item(i).qta_acqua

            Next
            Me.Cursor = Cursors.Default

            ' The totals are joined into the text with the default number formatting of the
            ' current culture.
            Label1.Text = "Olive= " & pesatamed & " Olio= " & qtaolio & " Sansa= " & qtasans & " Acqua= " & qtaacqua

        Else
            Label1.Text = ""
        End If
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Fills the warehouse list first, then applies the default warehouse and its containers, then
    ''' sets both dates to today. No search runs until the filter button is pressed.
    ''' </summary>
    Private Sub view_lista_riepilogo_moliture_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica_magazzini()
        carica_magazzino_predefinito()


        txtdal.Text = Date.Today
        txtal.Text = Date.Today

    End Sub

    ''' <summary>
    ''' Picking a warehouse sets its filter key, resets the container filter to 0 and reloads the
    ''' container list for that warehouse. value is read through late binding on the anonymous item.
    ''' </summary>
    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectedIndexChanged
        infmagacerca.fk_magazzino = cmblistamagazzini.SelectedItem.value
        infmagacerca.fkrecipiente_per_molitura = 0

        carica_recipienti(cmblistamagazzini.SelectedItem.value)

    End Sub

    ''' <summary>
    ''' Loads the record returned by record_predefinito. If there is one, its name is shown and its
    ''' id is stored. carica_recipienti then runs with whatever id_magazzino holds, even when no
    ''' default came back.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()

        Dim magpredef As New tabella_magazzini
        Dim magmgr As New manager_tabella_magazzini(Module1.stringa_di_connesione)


        magpredef = magmgr.record_predefinito
        If Not IsNothing(magpredef) Then
            Me.cmblistamagazzini.Text = magpredef.denominazione
            infmagacerca.id_magazzino = magpredef.id_magazzino
            infmagacerca.fk_recipiente = 0
        Else

        End If

        carica_recipienti(infmagacerca.id_magazzino)

    End Sub


    ''' <summary>
    ''' Opens the period picker next to the grid. Only an OK result copies its two dates back, and
    ''' any exception is ignored.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Dim vp As New view_periodo
            vp.Location = New Point(Me.dtgrid.Width, Me.txtdal.Top + 150)
            If vp.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtdal.Text = vp.txtdal.Text
                Me.txtal.Text = vp.txtal.Text
            End If
            vp.Dispose()
            vp = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the printout from the grid rows, not from a new query. The composed description from
    ''' column 5 goes into denominazione_anagrafica, and columns 0 and 4 are not copied. Nothing is
    ''' printed when the grid is empty.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim list_movimenti As New List(Of tabella_movimenti_magazzino)

        For i = 0 To dtgrid.RowCount - 1

            Dim movimento As New tabella_movimenti_magazzino
            movimento.riferimento_codice_molitura = dtgrid.Item(1, i).Value
            movimento.data_operazione = dtgrid.Item(2, i).Value
            movimento.data_molitura = dtgrid.Item(3, i).Value
            movimento.denominazione_anagrafica = dtgrid.Item(5, i).Value
            movimento.carico = dtgrid.Item(6, i).Value
            movimento.qta_olio = dtgrid.Item(7, i).Value
            movimento.qta_sansa = dtgrid.Item(8, i).Value
            movimento.qta_acqua = dtgrid.Item(9, i).Value
            movimento.recipiente_molitura = dtgrid.Item(10, i).Value


            list_movimenti.Add(movimento)
            movimento = Nothing
        Next

        If list_movimenti.Count > 0 Then
            stampa_moliture(list_movimenti, "Magazzino: " & Me.cmblistamagazzini.Text, periodo_stampa)
        End If

    End Sub

    Private Sub cmbrec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrec.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks an item, so clearing or refilling
    ''' the combo in code does not change the container filter.
    ''' </summary>
    Private Sub cmbrec_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbrec.SelectionChangeCommitted
        infmagacerca.fkrecipiente_per_molitura = cmbrec.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Subject lookup. The id comes from the first column of the current row in the dialog's grid,
    ''' the full record is loaded, and its id and name become the filter. The Finally block disposes
    ''' the dialog on every path.
    ''' </summary>
    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Dim l As view_lista_anagrafica = Nothing
        Try

            l = New view_lista_anagrafica
            Dim a As New tabella_anagrafica
            Dim mgr As New manager_tabella_anagrafica(Module1.stringa_di_connesione)
            If l.ShowDialog = Windows.Forms.DialogResult.OK Then
                a.id_anagrafica = l.dtgrid.Item(0, l.dtgrid.CurrentCell.RowIndex).Value

                a = mgr.dettagli_record(a)
                infmagacerca.fk_anagrafica = a.id_anagrafica
                Me.cmbsoggetti.Text = a.denominazione

                l.Close()
            End If
        Catch ex As Exception

        Finally
            If l IsNot Nothing Then l.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the subject filter.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.cmbsoggetti.Text = ""
        infmagacerca.fk_anagrafica = 0
    End Sub

    ''' <summary>
    ''' Product filter on fk_articolo. When the cultivar is known, it is added to the shown name as
    ''' a second line.
    ''' </summary>
    Private Sub btncercaprodotto_Click(sender As Object, e As EventArgs) Handles btncercaprodotto.Click
        Try

            Dim l As New view_lista_prodotti_sian
            Dim a As New tabella_articoli
            Dim mgr As New manager_tabella_articoli(Module1.stringa_di_connesione)
            If l.ShowDialog = Windows.Forms.DialogResult.OK Then
                a.id_prodotto = l.dtgrid.Item(0, l.dtgrid.CurrentCell.RowIndex).Value

                a = mgr.dettagli_record(a)
                infmagacerca.fk_articolo = a.id_prodotto
                Me.cmbprodotti.Text = a.descrizione
                If Not a.descrizione_cultivar = "" Then
                    Me.cmbprodotti.Text = Me.cmbprodotti.Text & vbCrLf & a.descrizione_cultivar
                End If

                l.Close()
            End If
            l.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the product filter.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.cmbprodotti.Text = ""
        infmagacerca.fk_articolo = 0
    End Sub

    ''' <summary>
    ''' Uses the same product dialog as the product filter, but sets the milled-product key
    ''' fkarticolo_molitura and shows the result in TextBox1.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try

            Dim l As New view_lista_prodotti_sian
            Dim a As New tabella_articoli
            Dim mgr As New manager_tabella_articoli(Module1.stringa_di_connesione)
            If l.ShowDialog = Windows.Forms.DialogResult.OK Then
                a.id_prodotto = l.dtgrid.Item(0, l.dtgrid.CurrentCell.RowIndex).Value

                a = mgr.dettagli_record(a)
                infmagacerca.fkarticolo_molitura = a.id_prodotto
                Me.TextBox1.Text = a.descrizione
                If Not a.descrizione_cultivar = "" Then
                    Me.TextBox1.Text = Me.TextBox1.Text & vbCrLf & a.descrizione_cultivar
                End If

                l.Close()
            End If
            l.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the milled-product filter.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.TextBox1.Text = ""
        infmagacerca.fkarticolo_molitura = 0
    End Sub
End Class
