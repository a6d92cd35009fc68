' Turns a document header's payment terms into payment-schedule rows, and handles two actions on
' the warehouse movement grid. crea_scadenziario_pagamenti and salva_scadenziario_pagamenti follow
' the same rules. The header's fk_pagamento selects a payment type, and each of its six
' day/percent slots can become one dated row, with the amount placed in uscite when the document
' type has carico set and in entrate otherwise. The first method returns the rows for the caller
' to store, while the second inserts each row as it is built and removes the document's rows if
' anything fails. Both take the header ByRef and change its totale_da_saldare, plus pagato for
' immediate payment, so the caller sees those changes. tlssalva_Click writes the operation numbers
' in dtgrid back row by row and then decides, from the check boxes and infmagacerca, whether to
' reload the list through filtra_movimenti.
Imports System.Data.SqlClient

Imports ixtelio
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the schedule rows for one document in memory and returns them. The result is an empty
    ''' list when the type has pagamenti off or the total is exactly zero. It is one row for
    ''' immediate payment, or one row per slot with positive days. It is Nothing when any step
    ''' throws, because the Catch replaces the list, so callers must test for Nothing as well as for
    ''' an empty list. From info_testata it reads fk_pagamento, data_documento, anno, id_testata,
    ''' fk_anagrafica and fk_banca.
    ''' </summary>
    Private Function crea_scadenziario_pagamenti(ByVal info_tipodoc As tabella_tipo_documenti, ByRef info_testata As tabella_testata_documenti) As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)

        ' Created before the Try, so this empty list is what comes back when either gate below is
        ' not passed.
        Dim lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)

        Try


            ' Document types without the pagamenti flag get no schedule rows at all, and the
            ' header is left untouched.
            If info_tipodoc.pagamenti = True Then
                'CREO SCADENZIARIO PAGAMENTI SE NO BONIFICO AUTOMATICO
                If info_testata.totale_documento > 0 Or info_testata.totale_documento < 0 Then

                    ' Only a nonzero total reaches this point, and that includes negative totals,
                    ' whose rows then carry negative amounts. The payment type is looked up by
                    ' filling in only its key and passing it to dettagli_record; the object
                    ' returned replaces the local one, so all later reads of giorni and rata use
                    ' the loaded record.
                    Dim pagamento As New tabella_tipi_pagamenti
                    Dim m_tipi_pagamenti As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
                    pagamento.id_pagamento = info_testata.fk_pagamento
                    pagamento = m_tipi_pagamenti.dettagli_record(pagamento)

                    'incasso immediato
                    If pagamento.giorni1 = 0 And pagamento.giorni2 = 0 And pagamento.giorni3 = 0 And pagamento.giorni4 = 0 And pagamento.giorni5 = 0 And pagamento.giorni6 = 0 Then

                        ' All six day counts are zero, so the whole total is due at once. That
                        ' gives one row, already marked saldata, dated on the document date
                        ' (giorni1 is 0 here, so AddDays leaves the date unchanged). Example: a
                        ' total of 250 on a carico type gives uscite = 250, with entrate left at
                        ' the new row's default.
                        Dim rigaRielogo As New tabella_riepilogo_scadenza_pagamenti_documenti

                        ' data_documento goes through DateTime.Parse, which uses the current
                        ' culture. A value it cannot read throws, and the Catch then makes the
                        ' method return Nothing.
                        Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                        Dim giorni1 As Integer = pagamento.giorni1
                        Dim datascaden1 As Date = data_doc.AddDays(giorni1)
                        rigaRielogo.scadenza = datascaden1
                        ' The carico flag of the document type alone picks the field that receives
                        ' the amount. The other of the two stays at its default, so readers should
                        ' look at both uscite and entrate.
                        If info_tipodoc.carico = True Then
                            rigaRielogo.uscite = info_testata.totale_documento
                        Else
                            rigaRielogo.entrate = info_testata.totale_documento
                        End If


                        ' info_testata is passed ByRef, so zeroing totale_da_saldare here is
                        ' visible to the caller even though the method's result is only the list.
                        info_testata.totale_da_saldare = 0

                        ' Each row copies the header's id, payment type, year, subject and bank.
                        ' fk_testata and anno are also the two keys that
                        ' salva_scadenziario_pagamenti fills in when it deletes a document's rows.
                        rigaRielogo.fk_testata = info_testata.id_testata
                        rigaRielogo.fk_idtipopagamento = info_testata.fk_pagamento
                        rigaRielogo.saldata = True
                        rigaRielogo.annotazione = ""

                        rigaRielogo.anno = info_testata.anno
                        rigaRielogo.fk_soggetto = info_testata.fk_anagrafica
                        rigaRielogo.fkbanca = info_testata.fk_banca

                        Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                        ' The row id is requested from contatore_record for the header's year.
                        ' This method writes nothing, so storing the row with that id is up to
                        ' whoever receives the list.
                        rigaRielogo.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                        lista.Add(rigaRielogo)


                        If info_tipodoc.carico = True Then
                            Dim totalepagare As Double = rigaRielogo.uscite
                        Else
                            Dim totalepagare As Double = rigaRielogo.entrate
                        End If

                        rigaRielogo = Nothing

                        ' pagato is set only on this immediate-payment path. The installment path
                        ' below leaves the header's pagato as it was.
                        info_testata.pagato = True


                        Return lista
                    Else

                        'SCADENZE DIVERSI GIORNI
                        info_testata.totale_da_saldare = info_testata.totale_documento

                        ' Slot 1 of the installment path. totale_da_saldare has just been set to
                        ' the full total. Each slot with days above zero adds one unsettled row,
                        ' and a slot with zero or negative days adds nothing, whatever its rata.
                        ' The amount is totale_documento × rata / 100 with no rounding, so the
                        ' rows add up to the total only when the used percentages sum to 100.
                        ' Example: total 1000, giorni1 30 rata1 40, giorni2 60 rata2 60 gives 400
                        ' due 30 days after the document date and 600 due after 60.
                        If pagamento.giorni1 > 0 Then

                            Dim rigaRielogo1 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni1 As Integer = pagamento.giorni1
                            Dim datascaden1 As Date = data_doc.AddDays(giorni1)
                            rigaRielogo1.scadenza = datascaden1
                            If info_tipodoc.carico = True Then
                                rigaRielogo1.uscite = info_testata.totale_documento * pagamento.rata1 / 100
                            Else
                                rigaRielogo1.entrate = info_testata.totale_documento * pagamento.rata1 / 100
                            End If

                            rigaRielogo1.fk_testata = info_testata.id_testata
                            rigaRielogo1.fk_idtipopagamento = info_testata.fk_pagamento
                            ' Installment rows start unsettled, unlike the immediate-payment row
                            ' above.
                            rigaRielogo1.saldata = False
                            rigaRielogo1.annotazione = ""
                            rigaRielogo1.anno = info_testata.anno
                            rigaRielogo1.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo1.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            ' Each slot builds its own manager and makes its own contatore_record
                            ' call for the same year.
                            rigaRielogo1.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            ' Rows enter the list in slot order 1 to 6, not sorted by date. A slot
                            ' with fewer days that sits after a slot with more days therefore
                            ' comes later in the list.
                            lista.Add(rigaRielogo1)


                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo1.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo1.entrate
                            End If
                            rigaRielogo1 = Nothing


                        End If

                        ' Slot 2 follows the same steps with giorni2 and rata2. Its date is
                        ' counted from the document date, not from slot 1's date, so giorni2 = 60
                        ' means 60 days after the document.
                        If pagamento.giorni2 > 0 Then

                            Dim rigaRielogo2 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni2 As Integer = pagamento.giorni2
                            Dim datascaden2 As Date = data_doc.AddDays(giorni2)
                            rigaRielogo2.scadenza = datascaden2
                            If info_tipodoc.carico = True Then
                                rigaRielogo2.uscite = info_testata.totale_documento * pagamento.rata2 / 100
                            Else
                                rigaRielogo2.entrate = info_testata.totale_documento * pagamento.rata2 / 100
                            End If


                            rigaRielogo2.fk_testata = info_testata.id_testata
                            rigaRielogo2.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo2.saldata = False
                            rigaRielogo2.annotazione = ""
                            rigaRielogo2.anno = info_testata.anno
                            rigaRielogo2.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo2.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo2.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            lista.Add(rigaRielogo2)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo2.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo2.entrate
                            End If
                            rigaRielogo2 = Nothing

                        End If

                        ' Slot 3 uses giorni3 and rata3, again counted from the document date.
                        If pagamento.giorni3 > 0 Then

                            Dim rigaRielogo3 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni3 As Integer = pagamento.giorni3
                            Dim datascaden3 As Date = data_doc.AddDays(giorni3)
                            rigaRielogo3.scadenza = datascaden3
                            If info_tipodoc.carico = True Then
                                rigaRielogo3.uscite = info_testata.totale_documento * pagamento.rata3 / 100
                            Else
                                rigaRielogo3.entrate = info_testata.totale_documento * pagamento.rata3 / 100
                            End If

                            rigaRielogo3.fk_testata = info_testata.id_testata
                            rigaRielogo3.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo3.saldata = False
                            rigaRielogo3.annotazione = ""

                            rigaRielogo3.anno = info_testata.anno
                            rigaRielogo3.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo3.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo3.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            lista.Add(rigaRielogo3)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo3.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo3.entrate
                            End If
                            rigaRielogo3 = Nothing


                        End If


                        ' Slot 4 uses giorni4 and rata4, again counted from the document date.
                        If pagamento.giorni4 > 0 Then
                            Dim rigaRielogo4 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni4 As Integer = pagamento.giorni4
                            Dim datascaden4 As Date = data_doc.AddDays(giorni4)
                            rigaRielogo4.scadenza = datascaden4
                            If info_tipodoc.carico = True Then
                                rigaRielogo4.uscite = info_testata.totale_documento * pagamento.rata4 / 100
                            Else
                                rigaRielogo4.entrate = info_testata.totale_documento * pagamento.rata4 / 100
                            End If


                            rigaRielogo4.fk_testata = info_testata.id_testata
                            rigaRielogo4.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo4.saldata = False
                            rigaRielogo4.annotazione = ""

                            rigaRielogo4.anno = info_testata.anno
                            rigaRielogo4.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo4.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo4.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            lista.Add(rigaRielogo4)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo4.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo4.entrate
                            End If
                            rigaRielogo4 = Nothing

                        End If

                        ' Slot 5 uses giorni5 and rata5, again counted from the document date.
                        If pagamento.giorni5 > 0 Then
                            Dim rigaRielogo5 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni5 As Integer = pagamento.giorni5
                            Dim datascaden5 As Date = data_doc.AddDays(giorni5)
                            rigaRielogo5.scadenza = datascaden5
                            If info_tipodoc.carico = True Then
                                rigaRielogo5.uscite = info_testata.totale_documento * pagamento.rata5 / 100
                            Else
                                rigaRielogo5.entrate = info_testata.totale_documento * pagamento.rata5 / 100
                            End If

                            rigaRielogo5.fk_testata = info_testata.id_testata
                            rigaRielogo5.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo5.saldata = False
                            rigaRielogo5.annotazione = ""

                            rigaRielogo5.anno = info_testata.anno
                            rigaRielogo5.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo5.fkbanca = info_testata.fk_banca


                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo5.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            lista.Add(rigaRielogo5)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo5.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo5.entrate
                            End If
                            rigaRielogo5 = Nothing

                        End If

                        ' Slot 6 is the last slot read from the payment type, using giorni6 and
                        ' rata6.
                        If pagamento.giorni6 > 0 Then
                            Dim rigaRielogo6 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni6 As Integer = pagamento.giorni6
                            Dim datascaden6 As Date = data_doc.AddDays(giorni6)
                            rigaRielogo6.scadenza = datascaden6
                            If info_tipodoc.carico = True Then
                                rigaRielogo6.uscite = info_testata.totale_documento * pagamento.rata6 / 100
                            Else
                                rigaRielogo6.entrate = info_testata.totale_documento * pagamento.rata6 / 100
                            End If

                            rigaRielogo6.fk_testata = info_testata.id_testata
                            rigaRielogo6.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo6.saldata = False
                            rigaRielogo6.annotazione = ""

                            rigaRielogo6.anno = info_testata.anno
                            rigaRielogo6.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo6.fkbanca = info_testata.fk_banca


                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo6.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)


                            lista.Add(rigaRielogo6)
                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo6.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo6.entrate
                            End If

                            rigaRielogo6 = Nothing


                        End If


                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception, whether from the lookup, the date parse or the id counter, discards
            ' the rows built so far. The caller gets Nothing rather than a partial list, and
            ' header fields already changed keep their new values.
            lista = Nothing
        End Try

        ' Reached in the empty-list cases and after the installment slots; the immediate-payment
        ' branch has already returned its list.
        Return lista
    End Function


    ''' <summary>
    ''' Same rules as crea_scadenziario_pagamenti, but each row is written with inserimento_record
    ''' as soon as it is built, so earlier slots are already stored when a later one fails. Nothing
    ''' is returned, and any exception is passed on to the caller after the cleanup in the Catch.
    ''' </summary>
    Private Sub salva_scadenziario_pagamenti(ByVal info_tipodoc As tabella_tipo_documenti, ByRef info_testata As tabella_testata_documenti)
        ' The payment-type lookup and every insert sit inside this Try, so a failure at any step
        ' leads to the delete and rethrow in the Catch.
        Try

            ' Same gates as crea_scadenziario_pagamenti: with no pagamenti flag or a zero total,
            ' nothing is written and no exception is raised.
            If info_tipodoc.pagamenti = True Then
                'CREO SCADENZIARIO PAGAMENTI SE NO BONIFICO AUTOMATICO
                If info_testata.totale_documento > 0 Or info_testata.totale_documento < 0 Then

                    ' The slot rules are written out again here rather than shared with
                    ' crea_scadenziario_pagamenti, so a change to how rows are built has to be
                    ' made in both methods.
                    Dim pagamento As New tabella_tipi_pagamenti
                    Dim m_tipi_pagamenti As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
                    pagamento.id_pagamento = info_testata.fk_pagamento
                    pagamento = m_tipi_pagamenti.dettagli_record(pagamento)

                    'incasso immediato
                    If pagamento.giorni1 = 0 And pagamento.giorni2 = 0 And pagamento.giorni3 = 0 And pagamento.giorni4 = 0 And pagamento.giorni5 = 0 And pagamento.giorni6 = 0 Then

                        ' Immediate payment: one settled row for the whole total on the document
                        ' date. totale_da_saldare is zeroed and pagato set on the ByRef header.
                        Dim rigaRielogo As New tabella_riepilogo_scadenza_pagamenti_documenti

                        Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                        Dim giorni1 As Integer = pagamento.giorni1
                        Dim datascaden1 As Date = data_doc.AddDays(giorni1)
                        rigaRielogo.scadenza = datascaden1
                        If info_tipodoc.carico = True Then
                            rigaRielogo.uscite = info_testata.totale_documento
                        Else
                            rigaRielogo.entrate = info_testata.totale_documento
                        End If


                        info_testata.totale_da_saldare = 0

                        rigaRielogo.fk_testata = info_testata.id_testata
                        rigaRielogo.fk_idtipopagamento = info_testata.fk_pagamento
                        rigaRielogo.saldata = True
                        rigaRielogo.annotazione = ""

                        rigaRielogo.anno = info_testata.anno
                        rigaRielogo.fk_soggetto = info_testata.fk_anagrafica
                        rigaRielogo.fkbanca = info_testata.fk_banca

                        Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                        ' The id is requested and the row inserted immediately after, before
                        ' anything else runs.
                        rigaRielogo.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                        m_rielogo.inserimento_record(rigaRielogo)

                        If info_tipodoc.carico = True Then
                            Dim totalepagare As Double = rigaRielogo.uscite
                        Else
                            Dim totalepagare As Double = rigaRielogo.entrate
                        End If

                        info_testata.pagato = True


                        ' Exit Sub skips the installment slots below; the header changes made
                        ' above are kept.
                        Exit Sub
                    Else

                        'SCADENZE DIVERSI GIORNI
                        info_testata.totale_da_saldare = info_testata.totale_documento

                        ' Installment path, with the same rule as crea_scadenziario_pagamenti: one
                        ' unsettled row per slot with positive days, amount totale_documento ×
                        ' rata / 100. totale_da_saldare already holds the full total before the
                        ' first insert, so it stays changed even if a later insert fails.
                        If pagamento.giorni1 > 0 Then

                            Dim rigaRielogo1 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni1 As Integer = pagamento.giorni1
                            Dim datascaden1 As Date = data_doc.AddDays(giorni1)
                            rigaRielogo1.scadenza = datascaden1
                            If info_tipodoc.carico = True Then
                                rigaRielogo1.uscite = info_testata.totale_documento * pagamento.rata1 / 100
                            Else
                                rigaRielogo1.entrate = info_testata.totale_documento * pagamento.rata1 / 100
                            End If

                            rigaRielogo1.fk_testata = info_testata.id_testata
                            rigaRielogo1.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo1.saldata = False
                            rigaRielogo1.annotazione = ""
                            rigaRielogo1.anno = info_testata.anno
                            rigaRielogo1.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo1.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo1.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            ' Slots are inserted one at a time in order 1 to 6, each through its
                            ' own manager instance and with its own id request made just before
                            ' its insert.
                            m_rielogo.inserimento_record(rigaRielogo1)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo1.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo1.entrate
                            End If

                        End If

                        ' Slot 2 is dated giorni2 days after the document date and carries rata2
                        ' percent of the total.
                        If pagamento.giorni2 > 0 Then

                            Dim rigaRielogo2 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni2 As Integer = pagamento.giorni2
                            Dim datascaden2 As Date = data_doc.AddDays(giorni2)
                            rigaRielogo2.scadenza = datascaden2
                            If info_tipodoc.carico = True Then
                                rigaRielogo2.uscite = info_testata.totale_documento * pagamento.rata2 / 100
                            Else
                                rigaRielogo2.entrate = info_testata.totale_documento * pagamento.rata2 / 100
                            End If


                            rigaRielogo2.fk_testata = info_testata.id_testata
                            rigaRielogo2.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo2.saldata = False
                            rigaRielogo2.annotazione = ""
                            rigaRielogo2.anno = info_testata.anno
                            rigaRielogo2.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo2.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo2.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            m_rielogo.inserimento_record(rigaRielogo2)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo2.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo2.entrate
                            End If

                        End If


                        ' Slot 3 is dated giorni3 days after the document date and carries rata3
                        ' percent.
                        If pagamento.giorni3 > 0 Then

                            Dim rigaRielogo3 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni3 As Integer = pagamento.giorni3
                            Dim datascaden3 As Date = data_doc.AddDays(giorni3)
                            rigaRielogo3.scadenza = datascaden3
                            If info_tipodoc.carico = True Then
                                rigaRielogo3.uscite = info_testata.totale_documento * pagamento.rata3 / 100
                            Else
                                rigaRielogo3.entrate = info_testata.totale_documento * pagamento.rata3 / 100
                            End If

                            rigaRielogo3.fk_testata = info_testata.id_testata
                            rigaRielogo3.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo3.saldata = False
                            rigaRielogo3.annotazione = ""

                            rigaRielogo3.anno = info_testata.anno
                            rigaRielogo3.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo3.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo3.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            m_rielogo.inserimento_record(rigaRielogo3)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo3.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo3.entrate
                            End If

                        End If


                        ' Slot 4 is dated giorni4 days after the document date and carries rata4
                        ' percent.
                        If pagamento.giorni4 > 0 Then
                            Dim rigaRielogo4 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni4 As Integer = pagamento.giorni4
                            Dim datascaden4 As Date = data_doc.AddDays(giorni4)
                            rigaRielogo4.scadenza = datascaden4
                            If info_tipodoc.carico = True Then
                                rigaRielogo4.uscite = info_testata.totale_documento * pagamento.rata4 / 100
                            Else
                                rigaRielogo4.entrate = info_testata.totale_documento * pagamento.rata4 / 100
                            End If


                            rigaRielogo4.fk_testata = info_testata.id_testata
                            rigaRielogo4.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo4.saldata = False
                            rigaRielogo4.annotazione = ""

                            rigaRielogo4.anno = info_testata.anno
                            rigaRielogo4.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo4.fkbanca = info_testata.fk_banca

                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo4.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            m_rielogo.inserimento_record(rigaRielogo4)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo4.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo4.entrate
                            End If

                        End If

                        ' Slot 5 is dated giorni5 days after the document date and carries rata5
                        ' percent.
                        If pagamento.giorni5 > 0 Then
                            Dim rigaRielogo5 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni5 As Integer = pagamento.giorni5
                            Dim datascaden5 As Date = data_doc.AddDays(giorni5)
                            rigaRielogo5.scadenza = datascaden5
                            If info_tipodoc.carico = True Then
                                rigaRielogo5.uscite = info_testata.totale_documento * pagamento.rata5 / 100
                            Else
                                rigaRielogo5.entrate = info_testata.totale_documento * pagamento.rata5 / 100
                            End If

                            rigaRielogo5.fk_testata = info_testata.id_testata
                            rigaRielogo5.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo5.saldata = False
                            rigaRielogo5.annotazione = ""

                            rigaRielogo5.anno = info_testata.anno
                            rigaRielogo5.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo5.fkbanca = info_testata.fk_banca


                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo5.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            m_rielogo.inserimento_record(rigaRielogo5)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo5.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo5.entrate
                            End If

                        End If

                        ' Slot 6 is dated giorni6 days after the document date and carries rata6
                        ' percent.
                        If pagamento.giorni6 > 0 Then
                            Dim rigaRielogo6 As New tabella_riepilogo_scadenza_pagamenti_documenti

                            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
                            Dim giorni6 As Integer = pagamento.giorni6
                            Dim datascaden6 As Date = data_doc.AddDays(giorni6)
                            rigaRielogo6.scadenza = datascaden6
                            If info_tipodoc.carico = True Then
                                rigaRielogo6.uscite = info_testata.totale_documento * pagamento.rata6 / 100
                            Else
                                rigaRielogo6.entrate = info_testata.totale_documento * pagamento.rata6 / 100
                            End If

                            rigaRielogo6.fk_testata = info_testata.id_testata
                            rigaRielogo6.fk_idtipopagamento = info_testata.fk_pagamento
                            rigaRielogo6.saldata = False
                            rigaRielogo6.annotazione = ""

                            rigaRielogo6.anno = info_testata.anno
                            rigaRielogo6.fk_soggetto = info_testata.fk_anagrafica
                            rigaRielogo6.fkbanca = info_testata.fk_banca


                            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                            rigaRielogo6.id_riepilogo_scadenza = m_rielogo.contatore_record(info_testata.anno)
                            m_rielogo.inserimento_record(rigaRielogo6)

                            If info_tipodoc.carico = True Then
                                Dim totalepagare As Double = rigaRielogo6.uscite
                            Else
                                Dim totalepagare As Double = rigaRielogo6.entrate
                            End If


                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' On any failure, elimina_record_per_documento deletes the rows for this document and
            ' anno, which includes rows this call already inserted. Only fk_testata and anno are
            ' filled in on the row passed to it. The exception is then rethrown so the caller
            ' knows the schedule was not saved; changes already made to info_testata stay.
            Dim rigaRielogo6 As New tabella_riepilogo_scadenza_pagamenti_documenti
            rigaRielogo6.fk_testata = info_testata.id_testata
            rigaRielogo6.anno = info_testata.anno
            Dim m_rielogo As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            m_rielogo.elimina_record_per_documento(rigaRielogo6)
            ' A bare Throw rethrows the original exception with its stack trace. If
            ' elimina_record_per_documento throws first, that exception reaches the caller instead
            ' and this line does not run.
            Throw
        End Try

    End Sub

    Private Sub FattureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FattureToolStripMenuItem.Click

    End Sub


    ''' <summary>
    ''' Writes the operation numbers from dtgrid back to storage, one update per row, and then
    ''' decides whether to reload the list. The save runs first and unconditionally: the warnings
    ''' further down neither stop it nor undo it, they only decide whether filtra_movimenti runs.
    ''' </summary>
    Private Sub tlssalva_Click(sender As Object, e As EventArgs) Handles tlssalva.Click

        ' Validate runs validation on the focused control, so a pending edit there is dealt with
        ' before the grid values are read.
        Me.Validate()


        ' Each grid row gets its own update call. An exception part way through leaves the handler
        ' with the earlier rows already sent.
        For r As Integer = 0 To dtgrid.RowCount - 1 Step 1


            Dim nuovo_documento As New tabella_movimenti_magazzino


            With nuovo_documento
                ' Columns are read by fixed index: 0 id_magazzino, 27 id_operazione_precedente, 23
                ' anno, 2 numero_operazione, 3 numero_operazioni_sian. Moving or inserting a grid
                ' column shifts these values. The discharge handler below reads columns 0, 23 and
                ' 27 by the same indexes.
                .id_magazzino = dtgrid.Item(0, r).Value
                .id_operazione_precedente = dtgrid.Item(27, r).Value

                .anno = dtgrid.Item(23, r).Value
                .numero_operazione = dtgrid.Item(2, r).Value
                .numero_operazioni_sian = dtgrid.Item(3, r).Value
            End With


            Dim manager_tabella_movimenti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

            ' Only the five fields set above carry values into aggiornamento_nop_nopsian; every
            ' other field of the object stays at its default.
            manager_tabella_movimenti_magazzino.aggiornamento_nop_nopsian(nuovo_documento)
            nuovo_documento = Nothing
            manager_tabella_movimenti_magazzino = Nothing


        Next




        ' The cursor goes back to the default after all rows are written, before any message box
        ' below can appear.
        Me.Cursor = Cursors.Default

        ' With chktrac checked, infmagacerca.fk_recipiente must be nonzero. Otherwise only a
        ' warning is shown and the list is not reloaded.
        If chktrac.Checked = True And infmagacerca.fk_recipiente = 0 Then

            MsgBox("Specificare prima un recipiente ", MsgBoxStyle.Exclamation, "Messaggio")
        Else
            ' chkimballi and chktrac checked together are refused with an error, again without a
            ' reload.
            If chkimballi.Checked = True And chktrac.Checked = True Then
                MsgBox("Attenzione non è possibile ottenere la giacenza con gli imballi", MsgBoxStyle.Exclamation, "Errore")


            Else
                ' An fkimballo above zero clears fk_articolo and the cmbprodotti text before
                ' chkimballi is checked, so both are cleared even when the handler then exits with
                ' the error.
                If infmagacerca.fkimballo > 0 Then

                    infmagacerca.fk_articolo = 0

                    cmbprodotti.Text = ""
                    If chkimballi.Checked = False Then
                        MsgBox("Spuntare la casella imballi", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If


                End If


                ' The list is refreshed only when chktrac is checked. With it unchecked, the
                ' handler ends right after the save.
                If chktrac.Checked = True Then

                    filtra_movimenti()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens view_scarica_operazione_generale for the selected row, non-modally through Show,
    ''' passing the values of columns 0, 23, 32 and 33 in that order.
    ''' </summary>
    Private Sub ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem.Click
        ' With no current cell there is no row to read, and CurrentCell.RowIndex would throw.
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' The form opens only when column 27 (the column saved as id_operazione_precedente) is 0
        ' and column 18 is an empty string. VB's And evaluates both sides. Any other row does
        ' nothing and shows no message.
        If dtgrid.Item(27, dtgrid.CurrentCell.RowIndex).Value = 0 And dtgrid.Item(18, dtgrid.CurrentCell.RowIndex).Value = "" Then
            Dim scarica_op As New view_scarica_operazione_generale(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(32, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(33, dtgrid.CurrentCell.RowIndex).Value)
            scarica_op.Show()
        End If
    End Sub

End Class
