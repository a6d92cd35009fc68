' Builds an intrastat-style line list for a date range in the form's grid. The filter button
' validates the form, clears Label5 and calls carica_documenti1. carica_documenti reads document
' headers, then the rows of each header. For each row tied to an article it reads that article to
' get its nomeclatura. Matching rows go into dtgrid, with a wait cursor shown while this runs.
Imports ixtelio

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports qualera.Module1


Imports System.Math

Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    Private Sub btnfiltra_Click(sender As System.Object, e As System.EventArgs) Handles btnfiltra.Click

        ' Validate raises validation on the focused control first, so a date typed into txtdal or
        ' txtal is committed before the load reads it.
        Me.Validate()


        Label5.Text = ""
        ' Loading goes through carica_documenti1, not the carica_documenti routine below.
        carica_documenti1()
    End Sub
    Private Sub carica_documenti()


        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking database calls begin.
        Application.DoEvents()


        Dim elenco As New List(Of tabella_testata_documenti)


        Dim detailli_righe As List(Of tabella_righe_documenti)
        Dim dettaglio_riga As tabella_righe_documenti

        Dim manager As manager_tabella_testata_documenti = New manager_tabella_testata_documenti(stringa_di_connesione)

        ' Headers are chosen by the raw text of the two date boxes plus infcerca. A Nothing result
        ' leaves the grid empty.
        elenco = manager.elenco_record(txtdal.Text, txtal.Text, infcerca, False)


        ' The grid is emptied before refilling so that filtering again does not add duplicate
        ' lines.
        dtgrid.Rows.Clear()
        If Not IsNothing(elenco) Then
            For x As Integer = 0 To elenco.Count - 1

                dettaglio_riga = New tabella_righe_documenti
                detailli_righe = New List(Of tabella_righe_documenti)


                ' A header's rows are looked up by its id together with its year.
                dettaglio_riga.fk_testata = elenco.Item(x).id_testata
                dettaglio_riga.anno = elenco.Item(x).anno



                Dim manager_riga As manager_tabella_righe_documenti = New manager_tabella_righe_documenti(stringa_di_connesione)

                detailli_righe = manager_riga.elenco_record(dettaglio_riga)


                If Not IsNothing(detailli_righe) Then

                    For i As Integer = 0 To detailli_righe.Count - 1


                        ' Rows with fk_articolo 0 or below, or flagged as notes, are skipped. So
                        ' are their article lookups.
                        If detailli_righe.Item(i).fk_articolo > 0 And detailli_righe.Item(i).note = False Then
                            Dim articolo As tabella_articoli = New tabella_articoli
                            Dim manager_articoli As manager_tabella_articoli = New manager_tabella_articoli(stringa_di_connesione)

                            articolo.id_prodotto = detailli_righe.Item(i).fk_articolo

                            articolo = manager_articoli.dettagli_record(articolo)

                            ' A positive idiva keeps only rows whose fk_iva equals it. For
                            ' example, with idiva 4 a row with fk_iva 2 is dropped. Zero or below
                            ' keeps every row.
                            If idiva > 0 Then
                                If detailli_righe.Item(i).fk_iva = idiva Then

                                    dtgrid.Rows.Add(elenco.Item(x).data_documento, elenco.Item(x).numero_documento, elenco.Item(x).lettera, elenco.Item(x).denominazione, detailli_righe.Item(i).descrizione_articolo, articolo.nomeclatura, detailli_righe.Item(i).colli, detailli_righe.Item(i).peso_lordo, detailli_righe.Item(i).peso_netto, detailli_righe.Item(i).prezzo_netto, detailli_righe.Item(i).codice_iva, detailli_righe.Item(i).fk_articolo, detailli_righe.Item(i).fk_anagrafica, detailli_righe.Item(i).um, detailli_righe.Item(i).importo_netto)

                                End If
                            Else
                                ' The 15 values must follow the grid's column order, from document
                                ' date through importo_netto.
                                dtgrid.Rows.Add(elenco.Item(x).data_documento, elenco.Item(x).numero_documento, elenco.Item(x).lettera, elenco.Item(x).denominazione, detailli_righe.Item(i).descrizione_articolo, articolo.nomeclatura, detailli_righe.Item(i).colli, detailli_righe.Item(i).peso_lordo, detailli_righe.Item(i).peso_netto, detailli_righe.Item(i).prezzo_netto, detailli_righe.Item(i).codice_iva, detailli_righe.Item(i).fk_articolo, detailli_righe.Item(i).fk_anagrafica, detailli_righe.Item(i).um, detailli_righe.Item(i).importo_netto)
                            End If

                        End If


                    Next

                End If
            Next
        End If


        Me.Cursor = Cursors.Default


    End Sub


End Class
