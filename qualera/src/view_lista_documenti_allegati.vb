Imports ixtelio

''' <summary>
''' Documenti dello stesso soggetto non ancora allegati, da importare nel documento aperto.
''' Colonne lette da chi la apre: 0 id testata, 7 anno, 8 allega, 9 pagato, 10 seleziona.
''' </summary>
Public Class view_lista_documenti_allegati

    ''' <summary>
    ''' The subject whose documents are listed; together with the two fields below, it is fixed at
    ''' construction and read by carica on every reload.
    ''' </summary>
    Private id_anagrafica As Integer
    Private id_testata_corrente As Integer
    Private anno_corrente As Integer

    Sub New(ByVal fk_anagrafica As Integer, ByVal denominazione As String, ByVal id_testata As Integer, ByVal anno As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        id_anagrafica = fk_anagrafica
        ' The open document's id and year, kept so carica can leave that document out of the list.
        id_testata_corrente = id_testata
        anno_corrente = anno
        lblsoggetto.Text = denominazione
        ' The default range runs from 1 January of the previous year to today. Day and month are
        ' both 01, so the text parses the same whatever the culture's date order is.
        txtdal.Value = CDate("01/01/" & (Date.Today.Year - 1))
        txtal.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. Each row is a document of this subject that is not yet
    ''' attached (allega False) and falls within the picker dates. Load and Cerca both call it, so
    ''' unsaved ticks are lost on reload.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            Dim filtro As New tabella_testata_documenti
            filtro.fk_anagrafica = id_anagrafica
            filtro.attiva_cerca_fatt = True
            filtro.allega = False
            Dim manager As New manager_tabella_testata_documenti(stringa_di_connesione)
            Dim elenco As List(Of tabella_testata_documenti) = manager.elenco_record(txtdal.Value.Date, txtal.Value.Date, filtro, False)
            manager = Nothing
            If Not IsNothing(elenco) Then
                For i As Integer = 0 To elenco.Count - 1
                    With elenco(i)
                        ' Il documento aperto non può allegare se stesso.
                        If Not (.id_testata = id_testata_corrente And .anno = anno_corrente) Then
                            ' A document letter is appended after a slash; for example, number 15
                            ' with letter A shows as 15/A, and an empty letter leaves 15.
                            Dim numero As String = .numero_documento
                            If .lettera <> "" Then numero = numero & "/" & .lettera
                            ' Column 8 (allega) is always True and column 10 (seleziona) starts
                            ' False. The opener imports only the rows the user ticks in column 10.
                            dtgrid.Rows.Add(.id_testata, .descrizione_tipodoc, numero, .data_documento.ToString("dd/MM/yyyy"), .totale_imponibile, .totale_documento, .residuo_da_pagare, .anno, True, .pagato, False)
                        End If
                    End With
                Next
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on both paths, so a failed query does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub view_lista_documenti_allegati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica()
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        carica()
    End Sub

    Private Sub dtgrid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dtgrid.CurrentCellDirtyStateChanged
        ' La spunta conta subito, non solo quando si lascia la cella.
        If dtgrid.IsCurrentCellDirty Then
            ' Committing at once puts the checkbox value into the cell, so btnimporta counts a
            ' tick even while that cell still has focus.
            dtgrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub btnimporta_Click(sender As Object, e As EventArgs) Handles btnimporta.Click
        Me.Validate()
        Dim selezionati As Integer = 0
        For i As Integer = 0 To dtgrid.RowCount - 1
            ' Counts the ticked rows in column 10.
            If dtgrid.Item(10, i).Value = True Then selezionati = selezionati + 1
        Next
        If selezionati = 0 Then
            MsgBox("Selezionare almeno un documento", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' Setting DialogResult closes the modal form and returns OK. With nothing ticked, the form
        ' stays open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
