Imports ixtelio

Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlocks the form for a new milling after one has been saved: the grid and totals are
    ''' cleared, the number fields, line and buttons are enabled again and nuovo is set back.
    ''' </summary>
    Private Sub abilita_campi()
        nuovo = True
        dtgrid.Rows.Clear()
        dtgrid.Columns.Item(1).Visible = True
        dtgridbins.Rows.Clear()
        Timer1.Enabled = True
        cmblinea.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = (idnomeclatore <> -30)
        txtqtaolive.Text = 0
        txtqtaolio.Text = 0
        txtqtasansa.Text = 0
        txtqtaacqua.Text = 0
        txtrec.Text = ""
        txtdisprec.Text = 0
        infmagacerca.fkimballo = 0
    End Sub

    ''' <summary>
    ''' Lists in the grid the olive loads still to be milled between txtdal and the date and time in
    ''' txtal and txtora1, for the olive article of the line and, when set, the producer and bin in
    ''' infmagacerca. Column order: 0 id, 1 selected, 2 operation code, 3 date, 4 scale number,
    ''' 5 producer, 6 loaded, 7 already milled, 8 to mill, 9 oil, 10 pomace, 11 water, 12 year,
    ''' 13 producer id.
    ''' </summary>
    Private Sub filtra_movimenti()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim data_dal As Date = txtdal.Value.Date
            Dim data_al As Date = CDate(txtal.Value.ToString("dd/MM/yyyy") & " " & txtora1.Text)
            If info_magazzino.id_magazzino > 0 Then infmagacerca.fk_magazzino = info_magazzino.id_magazzino
            ' The purchase milling (-8) mills the purchase loads (-4), the third-party millings the Conto Terzi ones (-28).
            infmagacerca.fk_nomeclatore = If(idnomeclatore = -8, -4, -28)
            Dim manager_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim lista_mov As List(Of tabella_movimenti_magazzino)
            lista_mov = manager_mov.elenco_record(data_dal, data_al, infmagacerca, manager_tabella_movimenti_magazzino.stato.solo_carichi, False)
            manager_mov = Nothing
            If Not IsNothing(lista_mov) Then
                For i As Integer = 0 To lista_mov.Count - 1
                    With lista_mov(i)
                        If .molite = False And .qta_da_molire > 0 Then
                            ' A load already listed (from another bin of the same producer) is
                            ' not added twice.
                            Dim presente As Boolean = False
                            For r As Integer = 0 To dtgrid.RowCount - 1
                                If dtgrid.Item(0, r).Value = .id_magazzino And dtgrid.Item(12, r).Value = .anno Then presente = True
                            Next
                            If presente = False Then
                                Dim descrizione_ditta As String = .denominazione_anagrafica
                                If .descrizione_fondo <> "" Then descrizione_ditta = descrizione_ditta & vbCrLf & "Fondo: " & .descrizione_fondo
                                If .particella <> "" Then descrizione_ditta = descrizione_ditta & vbCrLf & "Particella: " & .particella
                                dtgrid.Rows.Add(.id_magazzino, True, .cod_operazione_causale, .data_operazione, .numero_bilancia, descrizione_ditta, .carico, .carico - .qta_da_molire, .qta_da_molire, 0, 0, 0, .anno, .fk_anagrafica)
                            End If
                        End If
                    End With
                Next
            End If
            lista_mov = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes the oil, pomace and water of every row from the yields, then the totals of the
    ''' selected rows.
    ''' </summary>
    Private Sub conteggio_totale()
        totale_molitura()
        conteggia_molitura()
        totale_molitura()
    End Sub

End Class
