' Computes the derived cells of each body row of the document grid and the footer totals, and
' prepares the form for a new document. calcola_rigo fills one row's computed cells from its
' entered cells, then calls calcola_totale. calcola_totale sums all rows into the footer boxes,
' adds the cassa and ritenuta figures, and rebuilds or clears the payment schedule when the net
' amount stops matching it. aggiungi resets the form, loads defaults over an open database
' connection and shows the detail layout, which calcola_totale needs visible to do anything. Most
' errors show a message box and dispose the form.
Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes one row, with idrigo as the grid row index. Each input cell read below is first
    ''' forced to 0 when not numeric, so a blank or text cell yields zero results rather than a
    ''' conversion error. Later steps read cells written by earlier ones: 23 feeds the weights, 29
    ''' feeds the totals and margins, and 36 feeds the tax. Keep that order when changing it.
    ''' </summary>
    Private Sub calcola_rigo(ByVal idrigo As Integer)
        Try

            If Not IsNumeric(dtgridcorpo(9, idrigo).Value) Then
                dtgridcorpo(9, idrigo).Value = 0
            End If
            If Not IsNumeric(dtgridcorpo(10, idrigo).Value) Then
                dtgridcorpo(10, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(21, idrigo).Value) Then
                dtgridcorpo(21, idrigo).Value = 0
            End If
            If Not IsNumeric(dtgridcorpo(22, idrigo).Value) Then
                dtgridcorpo(22, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(23, idrigo).Value) Then
                dtgridcorpo(23, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(24, idrigo).Value) Then
                dtgridcorpo(24, idrigo).Value = 0
            End If


            If Not IsNumeric(dtgridcorpo(25, idrigo).Value) Then
                dtgridcorpo(25, idrigo).Value = 0
            End If


            If Not IsNumeric(dtgridcorpo(26, idrigo).Value) Then
                dtgridcorpo(26, idrigo).Value = 0
            End If


            If Not IsNumeric(dtgridcorpo(27, idrigo).Value) Then
                dtgridcorpo(27, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(29, idrigo).Value) Then
                dtgridcorpo(29, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(31, idrigo).Value) Then
                dtgridcorpo(31, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(32, idrigo).Value) Then
                dtgridcorpo(32, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(33, idrigo).Value) Then
                dtgridcorpo(33, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(34, idrigo).Value) Then
                dtgridcorpo(34, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(35, idrigo).Value) Then
                dtgridcorpo(35, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(36, idrigo).Value) Then
                dtgridcorpo(36, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(37, idrigo).Value) Then
                dtgridcorpo(37, idrigo).Value = 0
            End If


            If Not IsNumeric(dtgridcorpo(38, idrigo).Value) Then
                dtgridcorpo(38, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(39, idrigo).Value) Then
                dtgridcorpo(39, idrigo).Value = 0
            End If

            If Not IsNumeric(dtgridcorpo(43, idrigo).Value) Then
                dtgridcorpo(43, idrigo).Value = 0
            End If

            ' The visibility of columns 26 and 27 picks which price is the source: the visible one
            ' is read and the other is rewritten from it with the rate in column 43. If both are
            ' visible, both lines run, so 27 is first derived from 26 and 26 is then recomputed
            ' from that new 27.
            If dtgridcorpo.Columns(26).Visible Then
                dtgridcorpo(27, idrigo).Value = crea_prezzo_ivato(dtgridcorpo(26, idrigo).Value, dtgridcorpo(43, idrigo).Value, 2)
            End If

            If dtgridcorpo.Columns(27).Visible Then
                dtgridcorpo(26, idrigo).Value = crea_prezzo_netto(dtgridcorpo(27, idrigo).Value, dtgridcorpo(43, idrigo).Value, infoazienda.decimali)
            End If

            If Not IsNumeric(dtgridcorpo(21, idrigo).Value) Then
                dtgridcorpo(21, idrigo).Value = 0
            End If
            If Not IsNumeric(dtgridcorpo(22, idrigo).Value) Then
                dtgridcorpo(22, idrigo).Value = 0
            End If

            ' Column 23 is always recomputed from columns 21 and 22 with the company's quantity
            ' decimals, and it is the base that the weight and total steps below read.
            dtgridcorpo(23, idrigo).Value = crea_totale_colli(dtgridcorpo(21, idrigo).Value, dtgridcorpo(22, idrigo).Value, infoazienda.decimali_qta)

            If Not IsNumeric(dtgridcorpo(9, idrigo).Value) Then
                dtgridcorpo(9, idrigo).Value = 0
            End If
            If Not IsNumeric(dtgridcorpo(10, idrigo).Value) Then
                dtgridcorpo(10, idrigo).Value = 0
            End If

            ' When both 9 and 10 are nonzero, columns 25 and 24 are each derived from column 23,
            ' using 10 and 9 respectively. If either is zero, 24 and 25 keep what they held,
            ' except in the case handled next.
            If dtgridcorpo(9, idrigo).Value <> 0 And dtgridcorpo(10, idrigo).Value <> 0 Then

                dtgridcorpo(25, idrigo).Value = crea_totale_pesoLordo(dtgridcorpo(23, idrigo).Value, dtgridcorpo(10, idrigo).Value, infoazienda.decimali_qta)
                dtgridcorpo(24, idrigo).Value = crea_totale_pesoLordo(dtgridcorpo(23, idrigo).Value, dtgridcorpo(9, idrigo).Value, infoazienda.decimali_qta)

            End If


            ' With column 9 set and column 10 zero, column 24 is derived from 23, 9 and the value
            ' already in column 25, so a row whose 25 was typed in gets its 24 from it.
            If dtgridcorpo(9, idrigo).Value <> 0 And dtgridcorpo(10, idrigo).Value = 0 And dtgridcorpo(25, idrigo).Value Then

                dtgridcorpo(24, idrigo).Value = crea_totale_pesoNettodaTara(dtgridcorpo(23, idrigo).Value, dtgridcorpo(9, idrigo).Value, dtgridcorpo(25, idrigo).Value, infoazienda.decimali_qta)

            End If

            If Not IsNumeric(dtgridcorpo(26, idrigo).Value) Then
                dtgridcorpo(26, idrigo).Value = 0
            End If

            ' Column 29 comes from the price in 26 and column 28 with the company's price
            ' decimals. Because 26 is rewritten from 27 above when 27 is visible, this reads the
            ' final price.
            dtgridcorpo(29, idrigo).Value = crea_prezzoNettoScontato(dtgridcorpo(26, idrigo).Value, dtgridcorpo(28, idrigo).Value, infoazienda.decimali)

            ' Column 44 chooses which column pairs with 29 for the line amount in 36: unchecked
            ' uses column 24, checked uses column 23. Both round to 2 decimals.
            If dtgridcorpo(44, idrigo).Value = False Then


                dtgridcorpo(36, idrigo).Value = crea_totaleNetto(dtgridcorpo(29, idrigo).Value, dtgridcorpo(24, idrigo).Value, 2)
            Else
                'può solo essere peso netto da peso tara e peso lordo
                If Not IsNumeric(dtgridcorpo(23, idrigo).Value) Then
                    dtgridcorpo(23, idrigo).Value = 0
                End If
                dtgridcorpo(36, idrigo).Value = crea_totaleNetto(dtgridcorpo(29, idrigo).Value, dtgridcorpo(23, idrigo).Value, 2)

            End If


            If Not IsNumeric(dtgridcorpo(43, idrigo).Value) Then
                dtgridcorpo(43, idrigo).Value = 0
            End If


            ' Tax in 38 is computed from 36 and the rate in 43. Column 37 must follow because it
            ' reads both 36 and the new 38.
            dtgridcorpo(38, idrigo).Value = crea_importoImposta(dtgridcorpo(36, idrigo).Value, dtgridcorpo(43, idrigo).Value)
            dtgridcorpo(37, idrigo).Value = crea_totaleIvato(dtgridcorpo(36, idrigo).Value, dtgridcorpo(38, idrigo).Value, 2)

            ' Columns 34 and 35 both compare the discounted price in 29 with column 31, giving an
            ' amount and a percentage at 2 decimals.
            dtgridcorpo(34, idrigo).Value = conteggia_utlile_euro(dtgridcorpo(29, idrigo).Value, dtgridcorpo(31, idrigo).Value, 2)
            dtgridcorpo(35, idrigo).Value = conteggia_utlile_percentuale(dtgridcorpo(29, idrigo).Value, dtgridcorpo(31, idrigo).Value, 2)

            ' Each row recalculation refreshes the footer, so the payment schedule check in
            ' calcola_totale also runs after every row edit.
            calcola_totale()

        Catch ex As Exception
            ' Any failure here closes the whole form through Dispose.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the footer from the grid and returns without changes while the detail layout is
    ''' hidden. Amounts are rounded to 2 decimals with MidpointRounding.AwayFromZero, so 0.125
    ''' becomes 0.13 rather than the banker's 0.12.
    ''' </summary>
    Private Sub calcola_totale()
        Try
            If TableLayoutPanel10.Visible = True Then


                Dim totaleimponibile As Double
                Dim totaleImposta As Double
                Dim totaleImponibileivabile As Double
                Dim indice As Integer
                Dim totaleDocumento As Double
                Dim totale_ritenuta As Double
                Dim totalenettoapagare As Double
                Dim totaledalScadenziario As Double
                Dim arrotonda As Double = 0
                Dim perc_ritenuta As Double
                Dim perc_ritenuta_imponibile As Double
                Dim totaliva_cassa As Double
                Dim imponibile_cassa As Double
                Dim percentuale_cassa As Double
                Dim importo_calcolo As Double


                ' The new-row placeholder is skipped. On other rows, 36, 37 and 38 are zeroed if
                ' not numeric. Column 36 then goes into the taxable total, and also into the
                ' ritenuta base when column 49 is true; column 38 goes into the tax total.
                For indice = 0 To dtgridcorpo.RowCount - 1
                    If dtgridcorpo.Rows(indice).IsNewRow = False Then
                        '36 imponibile 38 imposta 37 ivato

                        If Not IsNumeric(dtgridcorpo(36, indice).Value) Then
                            dtgridcorpo(36, indice).Value = 0
                        End If
                        If Not IsNumeric(dtgridcorpo(37, indice).Value) Then
                            dtgridcorpo(37, indice).Value = 0
                        End If

                        If Not IsNumeric(dtgridcorpo(38, indice).Value) Then
                            dtgridcorpo(38, indice).Value = 0
                        End If


                        totaleimponibile = totaleimponibile + dtgridcorpo(36, indice).Value

                        If dtgridcorpo(49, indice).Value = True Then
                            totaleImponibileivabile = totaleImponibileivabile + dtgridcorpo(36, indice).Value
                        End If
                        totaleImposta = totaleImposta + dtgridcorpo(38, indice).Value

                    End If


                Next

                totaleimponibile = Math.Round(totaleimponibile, 2, MidpointRounding.AwayFromZero)
                totaleImponibileivabile = Math.Round(totaleImponibileivabile, 2, MidpointRounding.AwayFromZero)
                txttotimponibile.Text = totaleimponibile.ToString("N2")
                totaleImposta = Math.Round(totaleImposta, 2, MidpointRounding.AwayFromZero)

                ' The cassa base is computed only when both the calculation amount and the cassa
                ' percentage are nonzero. A non-numeric percentage leaves it at 0, and a
                ' non-numeric amount box is reset to 0 on screen.
                If Not IsNumeric(txtimpobilecassadiCalcolo.Text) Then
                    txtimpobilecassadiCalcolo.Text = 0
                End If

                importo_calcolo = txtimpobilecassadiCalcolo.Text

                If IsNumeric(txtpercaliqcassa.Text) Then

                    percentuale_cassa = txtpercaliqcassa.Text
                End If

                If percentuale_cassa <> 0 And importo_calcolo <> 0 Then
                    imponibile_cassa = calcola_imponibile_cassa(percentuale_cassa, importo_calcolo)
                End If


                txtimponibilecassa.Text = imponibile_cassa.ToString("N2")

                ' Cassa tax needs both a nonzero cassa base and a nonzero header fk_ivacassa. It
                ' uses the header's rate and is added to the line tax before the final rounding.
                If imponibile_cassa <> 0 And infoTestatadocumento.fk_ivacassa <> 0 Then

                    totaliva_cassa = calcola_imposta_cassa(imponibile_cassa, infoTestatadocumento.percentuale_iva_cassa)

                End If

                txttotivacassa.Text = totaliva_cassa.ToString("N2")
                totaleImposta = totaleImposta + totaliva_cassa
                totaleImposta = Math.Round(totaleImposta, 2, MidpointRounding.AwayFromZero)

                txttotimposta.Text = totaleImposta.ToString("N2")


                ' Example: a taxable total of 100.00, a cassa base of 4.00 and tax of 22.88 give a
                ' document total of 126.88.
                totaleDocumento = totaleimponibile + imponibile_cassa + totaleImposta
                totaleDocumento = Math.Round(totaleDocumento, 2, MidpointRounding.AwayFromZero)

                txttotdocumento.Text = totaleDocumento.ToString("N2")

                If IsNumeric(txtpercritacc.Text) Then
                    perc_ritenuta = txtpercritacc.Text
                End If

                If IsNumeric(txtpercimpcalcolo.Text) Then
                    perc_ritenuta_imponibile = txtpercimpcalcolo.Text
                End If

                ' The ritenuta is computed from its percentage, the column 49 subtotal only and
                ' the share percentage; non-numeric boxes leave those at 0. The net to pay is the
                ' document total minus the ritenuta plus the rounding box, e.g. 126.88 − 20.00 +
                ' 0.12 = 107.00.
                totale_ritenuta = calcola_imponibile_ritenuta(perc_ritenuta, totaleImponibileivabile, perc_ritenuta_imponibile)
                txttotritenuta.Text = totale_ritenuta.ToString("N2")
                totalenettoapagare = totaleDocumento - totale_ritenuta

                totalenettoapagare = Math.Round(totalenettoapagare, 2, MidpointRounding.AwayFromZero)

                If Not IsNumeric(txtarrotonda.Text) Then
                    txtarrotonda.Text = 0
                End If

                arrotonda = txtarrotonda.Text
                totalenettoapagare = totalenettoapagare + arrotonda
                totalenettoapagare = Math.Round(totalenettoapagare, 2, MidpointRounding.AwayFromZero)


                txtnettoapagare.Text = totalenettoapagare.ToString("N2")


                totaledalScadenziario = totale_scadenziario()


                ' The schedule is touched only when its total differs exactly from the rounded net
                ' amount. The flag is raised first; then a zero net clears the payment grid and
                ' any other value regenerates the schedule.
                If totalenettoapagare <> totaledalScadenziario Then
                    attivaeliminazionePagagganciati = True

                    If totalenettoapagare = 0 Then
                        pulisci_griglia_pagamenti()
                    Else
                        crea_scadenziario_pagamento()
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an attachment and stores its path in both txtfilefe and the document
    ''' header, keeping the two equal. FilterIndex is 1-based, so 2 preselects the all-files filter.
    ''' RestoreDirectory puts the process's current directory back after the dialog closes.
    ''' Cancelling changes nothing, and an error clears both copies but leaves the form open.
    ''' </summary>
    Private Sub carica_allegatipdf() Handles lnkcaricapdf.LinkClicked

        Try

            Dim filepdf As OpenFileDialog = New OpenFileDialog()
            filepdf.InitialDirectory = "c:\\"
            filepdf.Filter = "pdf files (*.pdf)|*.pdf|All files (*.*)|*.*"
            filepdf.FilterIndex = 2
            filepdf.RestoreDirectory = True

            If filepdf.ShowDialog() = DialogResult.OK Then

                txtfilefe.Text = filepdf.FileName
                infoTestatadocumento.pathallegatofilefe = txtfilefe.Text

            End If




        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            txtfilefe.Text = ""
            infoTestatadocumento.pathallegatofilefe = ""
        End Try

    End Sub

    ''' <summary>
    ''' Shows the document list panel filling the form; hiding the detail layout is done separately
    ''' by the caller.
    ''' </summary>
    Private Sub visualizza_form_griglia_documenti()
        Panel4.Visible = True
        Panel4.Dock = DockStyle.Fill
    End Sub
    Private Sub nascondi_form_griglia_documenti()
        Panel4.Visible = False
    End Sub

    ''' <summary>
    ''' Showing this layout is what enables calcola_totale, which does nothing while
    ''' TableLayoutPanel10 is hidden.
    ''' </summary>
    Private Sub visaulizza_form_dettagli_documenti()

        TableLayoutPanel10.Visible = True
        TableLayoutPanel10.Dock = DockStyle.Fill
        nascondi_colonne_corpo()

    End Sub

    Private Sub nascondi_form_dettagli_documenti()
        TableLayoutPanel10.Visible = False
    End Sub



    ''' <summary>
    ''' Starts a new document. Objects from the previous document are released, both flags are reset
    ''' to False, and all fields and grids are emptied before setta_tutti_gli_oggetti and the
    ''' default loads run, so the defaults land on an empty form.
    ''' </summary>
    Private Sub aggiungi() Handles tlsnuovo.Click
        Try

            distruggi_oggetti_settati()

            attivaeliminazionePagagganciati = False
            caricoDaImportazioneXML = False

            azzera_campi()
            pulisci_griglia_corpo()
            pulisci_griglia_ddt()
            pulisci_griglia_pagamenti()
            setta_tutti_gli_oggetti()


            ' The five default lookups share one connection. Finally closes it even when one of
            ' them throws, after which the outer Catch disposes the form.
            avvia_connesione_database()
            Try

                esegui_comando_dettagli_magazzino_predefinito()
                esegui_comando_dettagli_causale_predefinito()
                esegui_comando_dettagli_porto_predefinito()
                esegui_comando_dettagli_trasporto_predefinito()
                esegui_comando_dettagli_aspetto_predefinito()

            Finally
                avvia_chiusura_connesione_database()
            End Try

            ' Dates and the IVA liability default are set after the database defaults. The list
            ' panel is hidden before the detail layout is shown, and the insert button replaces
            ' the edit button.
            imposta_data_operazione()
            imposta_data_documento()
            impostaEsigibilitaIva()

            nascondi_form_griglia_documenti()
            visaulizza_form_dettagli_documenti()
            nascondi_bottone_modifica()
            visualizza_bottone_inserisci()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub



    ''' <summary>
    ''' Selects the first entry. On an empty combo this throws, which inside aggiungi closes the
    ''' form.
    ''' </summary>
    Private Sub impostaEsigibilitaIva()
        cmbesigibilita.SelectedIndex = 0
    End Sub

End Class
