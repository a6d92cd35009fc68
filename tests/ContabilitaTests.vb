Imports ixtelio

''' <summary>
''' Accounting jobs (issue 16): turnover, pallets, takings, statistics, Intrastat, payments and pending
''' fruit, through the forms' and managers' own code as the menu joins them.
''' </summary>
Public Class ContabilitaTests

    Private Shared Function nuovo_db() As String
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Return cs
    End Function

    ''' <summary>A fiscal year, the default one, as the year list saves it.</summary>
    Private Shared Sub anno(cs As String, valore As Integer)
        Dim man As New manager_tabella_anno_esercizio(cs)
        Assert.True(man.inserimento_record(New tabella_anno_esercizio With {.id_anno = man.contatore_record(), .anno_esercizio = valore, .predefinisci_anno = True}))
    End Sub

    ''' <summary>A document header saved through the document manager.</summary>
    Private Shared Function documento(cs As String, tipo As Integer, numero As Integer, data As Date, nome As String, totale As Double) As tabella_testata_documenti
        Dim man As New manager_tabella_testata_documenti(cs)
        Dim doc As New tabella_testata_documenti With {.fk_tipodoc = tipo, .anno = data.Year, .numero_documento = numero, .data_documento = data,
                                                       .denominazione = nome, .totale_documento = totale, .totale_imponibile = Math.Round(totale / 1.22, 2)}
        doc.id_testata = man.contatore_record(data.Year)
        Assert.True(man.inserimento_record(doc))
        Return doc
    End Function

    <Fact>
    Public Sub Fatturato_mensile_mostra_due_fatture_in_mesi_diversi()
        Dim cs = nuovo_db()
        anno(cs, 2024)
        documento(cs, 2, 1, New Date(2024, 1, 15), "ROSSI MARIO", 122)
        documento(cs, 2, 2, New Date(2024, 3, 10), "BIANCHI ANNA", 244)
        Dim f As New qualera.view_lista_riepilogo_fatturato_mensile
        f.Show()
        f.ComboBox1.SelectedIndex = 1
        f.Button1.PerformClick()

        Dim righe = f.dtgrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & "=" & CDbl(r.Cells(1).Value)).ToList()
        Assert.Equal(2, righe.Count)
        Assert.Contains("Gennaio=122", righe)
        Assert.Contains("Marzo=244", righe)
        Assert.Equal("Totale " & 366.ToString("N2"), f.lbltot.Text)
        Assert.True(f.Chart1.Visible)
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

End Class
