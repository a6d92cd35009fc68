Imports ixtelio
''' <summary>
''' Packaging and bins (toolbar "Imballi/Bins", document editor ▸ Crea nuovo imballo): one imballi
''' record through manager_tabella_imballi, with Nuovo/Salva/Elimina/Cerca as in
''' view_tipi_pagamenti. The sub-packaging grid is stored in descrizione_sotto_imballo as entries
''' "type#net#gross" joined by "[", the form view_lista_imballi reads it back in.
''' </summary>
Public Class view_imballo

    ''' <summary>
    ''' nuovo decides between insert and update on Salva. info is the record being edited and also
    ''' holds the supplier and VAT keys set by the lookup buttons. mng serves the form for its whole
    ''' life.
    ''' </summary>
    Dim nuovo As Boolean = True
    Dim info As New tabella_imballi
    Dim mng As New manager_tabella_imballi(stringa_di_connesione)

    Private Sub view_imballo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
    End Sub

    Private Sub view_imballo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Every way of closing returns OK, whether or not anything was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Clears only the visible fields; info, nuovo and the supplier/VAT keys stay as they are, so
    ''' callers reset them as tlsnuovo does.
    ''' </summary>
    Private Sub azzera_campi()
        txtdescrizione.Text = ""
        txtum.Text = ""
        txtpesonetto.Text = ""
        txtpesolordo.Text = ""
        txttara.Text = ""
        txtscorta.Text = ""
        txtfornitore.Text = ""
        txtiva.Text = ""
        txtcodicelotto.Text = ""
        chkbloccaiva.Checked = False
        dtgridsotto.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Blank or non-numeric text counts as 0, so empty weights are saved as zero.
    ''' </summary>
    Private Function numero(ByVal testo As String) As Double
        If IsNumeric(testo) Then Return CDbl(testo) Else Return 0
    End Function

    Private Sub mostra(ByVal id As Integer)
        Dim r As New tabella_imballi
        r.id_imballo = id
        r = mng.dettagli_record(r)
        ' An id that is not found leaves the current record and fields unchanged.
        If IsNothing(r) Then Exit Sub
        info = r
        nuovo = False
        azzera_campi()
        With info
            txtdescrizione.Text = .descrizione_imballo
            txtum.Text = .um
            txtpesonetto.Text = .peso_netto
            txtpesolordo.Text = .peso_lordo
            txttara.Text = .tara
            txtscorta.Text = .scorta_minima
            txtfornitore.Text = .descrizione_fornitore
            ' Shows the VAT code followed by its description, the same shape btniva writes.
            If .codice_iva <> "" Then
                txtiva.Text = .codice_iva & " " & .descrizione_iva
            Else
                txtiva.Text = .descrizione_iva
            End If
            txtcodicelotto.Text = .codice_lotto
            chkbloccaiva.Checked = .blocca_aliquota
            ' Example: "Box#10#11[Tray#2#2.5" gives two rows. An entry with fewer than three parts
            ' keeps only its type, and empty entries from a doubled "[" are skipped.
            If .descrizione_sotto_imballo <> "" Then
                For Each voce As String In Split(.descrizione_sotto_imballo, "[")
                    Dim parti() As String = Split(voce, "#")
                    If parti.Length >= 3 Then
                        dtgridsotto.Rows.Add(parti(0), parti(1), parti(2))
                    ElseIf voce <> "" Then
                        dtgridsotto.Rows.Add(parti(0), "", "")
                    End If
                Next
            End If
        End With
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        azzera_campi()
        info = New tabella_imballi
        nuovo = True
        txtdescrizione.Focus()
    End Sub

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        ' Validate commits a cell still being edited, so the loop below sees its value.
        Me.Validate()
        With info
            .descrizione_imballo = txtdescrizione.Text
            .um = txtum.Text
            .peso_netto = numero(txtpesonetto.Text)
            .peso_lordo = numero(txtpesolordo.Text)
            .tara = numero(txttara.Text)
            .scorta_minima = numero(txtscorta.Text)
            .codice_lotto = txtcodicelotto.Text
            .blocca_aliquota = chkbloccaiva.Checked
            Dim voci As New List(Of String)
            For i As Integer = 0 To dtgridsotto.RowCount - 1
                If dtgridsotto.Rows(i).IsNewRow Then Continue For
                ' Rows with no type are dropped. A "#" or "[" in the type becomes a blank so it
                ' cannot break the stored format, and weights go through numero, so a blank weight
                ' is stored as 0.
                Dim tipo As String = dtgridsotto.Item(0, i).Value & ""
                If tipo = "" Then Continue For
                voci.Add(Replace(Replace(tipo, "#", " "), "[", " ") & "#" & numero(dtgridsotto.Item(1, i).Value & "") & "#" & numero(dtgridsotto.Item(2, i).Value & ""))
            Next
            .descrizione_sotto_imballo = String.Join("[", voci.ToArray)
        End With
        If nuovo Then
            ' A new record takes its id from the counter. If the insert fails, the id goes back to
            ' 0 and nuovo stays True, so the next Salva inserts again with a new counter value.
            info.id_imballo = mng.contatore_record()
            If mng.inserimento_record(info) Then
                nuovo = False
            Else
                info.id_imballo = 0
            End If
        Else
            mng.aggiornamento_record(info)
        End If
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        ' Only a saved record can be deleted; after a successful delete the form is reset as by
        ' Nuovo.
        If info.id_imballo > 0 And nuovo = False Then
            If mng.elimina_record(info) Then
                tlsnuovo_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub tlscerca_Click(sender As System.Object, e As System.EventArgs) Handles tlscerca.Click
        Try
            Dim vedimb As New view_lista_imballi(False)
            If vedimb.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Column 0 of the selected row is used as the packaging id. Any exception, such as
                ' having no current row, is swallowed, so a failed search does nothing.
                mostra(vedimb.dtgrid.Item(0, vedimb.dtgrid.CurrentCell.RowIndex).Value)
            End If
            vedimb.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnum_Click(sender As System.Object, e As System.EventArgs) Handles btnum.Click
        Dim lista As New view_lista_um
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Copies column 1 of the chosen unit; an empty cell gives an empty unit.
            txtum.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnfornitore_Click(sender As System.Object, e As System.EventArgs) Handles btnfornitore.Click
        Dim lista As New view_lista_anagrafica
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim anag As New tabella_anagrafica
            ' The supplier is read again by id so the name shown comes from its record; if it is
            ' not found, both the key and the text stay unchanged.
            anag.id_anagrafica = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            Dim m_anag As New manager_tabella_anagrafica(stringa_di_connesione)
            anag = m_anag.dettagli_record(anag)
            If Not IsNothing(anag) Then
                info.fk_fornitore = anag.id_anagrafica
                txtfornitore.Text = anag.denominazione
            End If
        End If
        lista.Close()
    End Sub

    Private Sub btnnofornitore_Click(sender As System.Object, e As System.EventArgs) Handles btnnofornitore.Click
        ' Key 0 removes the supplier link.
        info.fk_fornitore = 0
        txtfornitore.Text = ""
    End Sub

    Private Sub btniva_Click(sender As System.Object, e As System.EventArgs) Handles btniva.Click
        Dim lista As New view_lista_aliquoteiva
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim r As Integer = lista.dtgrid.CurrentCell.RowIndex
            ' Column 0 becomes the VAT key, and columns 1 and 4 make the text shown, in the same
            ' "code description" form that mostra uses.
            info.fk_iva = lista.dtgrid.Item(0, r).Value
            txtiva.Text = lista.dtgrid.Item(1, r).Value & " " & lista.dtgrid.Item(4, r).Value
        End If
        lista.Close()
    End Sub

    Private Sub btnnoiva_Click(sender As System.Object, e As System.EventArgs) Handles btnnoiva.Click
        ' Key 0 removes the VAT link.
        info.fk_iva = 0
        txtiva.Text = ""
    End Sub

    ''' <summary>
    ''' The tare is proposed as gross minus net weight while it is empty.
    ''' </summary>
    Private Sub txtpesolordo_Leave(sender As Object, e As EventArgs) Handles txtpesolordo.Leave, txtpesonetto.Leave
        ' Runs on leaving either weight field and never overwrites a tare already entered.
        ' Example: gross 12.5 and net 10 propose a tare of 2.5.
        If txttara.Text = "" And IsNumeric(txtpesolordo.Text) And IsNumeric(txtpesonetto.Text) Then
            txttara.Text = CDbl(txtpesolordo.Text) - CDbl(txtpesonetto.Text)
        End If
    End Sub
End Class
