' Fills the combo boxes and the DDT grid of the document-header form from database managers, and
' writes back the DDT references of the invoice being edited. Every method works from the form's
' connection string, and most of them also use the loaded header in info_testata.
' aggiorna_riferimenti_ddt scans the detail grid, builds one reference record per DDT and sends
' the whole list to the manager in one call. Each combo loader clears its control, adds a blank
' entry with value 0 and then adds one entry per record.
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    Private Sub aggiorna_riferimenti_ddt()

        ' id_old starts at 0 and holds the DDT id of the last qualifying row, so only consecutive
        ' repeats are collapsed.
        Dim id_old As Integer
        Dim riferimenti_ddt As New List(Of tabella_riferimenti_ddt)

        Dim manager As New manager_tabella_riferimenti_ddt(stringa_di_connesione)

        For i = 0 To DataGridView1.RowCount - 1

            ' A row counts only when columns 42, 43 and 44 are all positive; column 42 supplies
            ' the DDT id and column 44 its year.
            If DataGridView1.Item(42, i).Value > 0 And DataGridView1.Item(43, i).Value > 0 And DataGridView1.Item(44, i).Value > 0 Then

                ' For example, column 42 values 5, 5, 7, 5 give records for 5, 7 and then 5 again,
                ' because only the previous qualifying row is compared.
                If DataGridView1.Item(42, i).Value <> id_old Then

                    Dim record As New tabella_riferimenti_ddt

                    With record
                        .id_ddt = DataGridView1.Item(42, i).Value
                        .anno_ddt = DataGridView1.Item(44, i).Value
                        .id_fattura = info_testata.id_testata
                        .anno_fattura = info_testata.anno

                        ' For example, numero 12 with lettera "A" gives "12/A", while an empty
                        ' lettera leaves "12".
                        Dim numero_doc_gestionale As String = info_testata.numero_documento
                        If info_testata.lettera <> "" Then numero_doc_gestionale = numero_doc_gestionale & "/" & info_testata.lettera

                        .descrizione = info_testata.descrizione_tipodoc & " N. " & numero_doc_gestionale & " del " & info_testata.data_documento
                    End With

                    riferimenti_ddt.Add(record)

                End If
                id_old = DataGridView1.Item(42, i).Value

            End If

        Next

        ' The manager gets the list together with the invoice id and year, and is not called when
        ' no row qualified.
        If riferimenti_ddt.Count > 0 Then manager.inserimento_record(riferimenti_ddt, info_testata.id_testata, info_testata.anno)


        manager = Nothing
        riferimenti_ddt = Nothing


    End Sub
    Private Sub carica_codici_iva_cassa()

        Try

            cmbaliquotacassa.Items.Clear()

            Dim manager As New manager_tabella_aliquoteiva(stringa_di_connesione)
            Dim ivas As New List(Of tabella_aliquote_iva)

            ivas = manager.elenco_record()

            ' If elenco_record returns Nothing, the combo is left empty.
            If Not IsNothing(ivas) Then

                cmbaliquotacassa.DisplayMember = "codice_iva"


                ' The blank first entry with value 0 allows no rate to be chosen; items are
                ' anonymous objects shown through codice_iva, with the id kept in value.
                cmbaliquotacassa.Items.Add(New With {.codice_iva = "", .value = 0})
                For i = 0 To ivas.Count - 1

                    cmbaliquotacassa.Items.Add(New With {.codice_iva = ivas(i).codice_iva & " - " & ivas(i).descrizione_iva, .value = ivas(i).id_iva})

                Next
            Else


            End If

        Catch ex As Exception
            ' Any failure during loading leaves the combo empty rather than half filled.
            cmbaliquotacassa.Items.Clear()
        End Try

    End Sub
    Private Sub carica_agenti()

        Try

            txtagente.Items.Clear()

            Dim manager As New manager_tabella_agenti(stringa_di_connesione)
            Dim agenti As New List(Of tabella_agenti)

            If Not IsNothing(agenti) Then

                agenti = manager.elenco_record()

                txtagente.DisplayMember = "denominazione_agente"
                ' This uses the same blank-first pattern, and Value carries the agent id.
                txtagente.Items.Add(New With {.denominazione_agente = "", .Value = 0})
                For i = 0 To agenti.Count - 1

                    txtagente.Items.Add(New With {.denominazione_agente = agenti(i).denominazione_agente, .Value = agenti(i).id_gente})

                Next

            Else



            End If

        Catch ex As Exception
            txtagente.Items.Clear()
        End Try

    End Sub
    Private Sub carica_destinazioni()
        Dim record As New tabella_indirizzi_aggiuntivi

        Dim indirizzi As New List(Of tabella_indirizzi_aggiuntivi)
        Dim manager As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)


        ' Only addresses linked to the header's fk_anagrafica are requested, and each is shown by
        ' its address-type description.
        record.fk_anagrafica = info_testata.fk_anagrafica
        cmbindagg.Items.Clear()
        indirizzi = manager.elenco_record(record)

        If Not IsNothing(indirizzi) Then

            cmbindagg.DisplayMember = "denominazione"
            cmbindagg.Items.Add(New With {.denominazione = "", .Value = 0})
            For q = 0 To indirizzi.Count - 1

                cmbindagg.Items.Add(New With {.denominazione = indirizzi(q).descrizione_tipoindirizzo, .Value = indirizzi(q).id_indirizzo_aggiuntivo})

            Next
        End If

    End Sub
    Private Sub carica_ddt()

        ' note_ddt holds entries separated by "}", and each entry is split at "]" into the two
        ' grid cells; for example "A]B}C]D" adds the rows (A, B) and (C, D).
        If info_testata.note_ddt.ToString <> "" Then
            Dim array_ddt As String() = info_testata.note_ddt.Split("}")
            If array_ddt.Count > 0 Then
                For Each str As String In array_ddt
                    Dim elemeto_str As String() = str.Split("]")
                    Dim row As String() = New String() {elemeto_str(0), elemeto_str(1)}
                    dtgridddt.Rows.Add(row)
                Next
            End If
        End If
    End Sub

End Class
