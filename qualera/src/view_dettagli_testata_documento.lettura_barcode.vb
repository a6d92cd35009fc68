' Turns a code typed or scanned into txtbarcode into a new line of the document grid. When Enter
' is pressed, the code is looked up as a colour/size variant if chkvarianti is ticked, otherwise
' as a plain article. A new row is appended to DataGridView1 and filled with description, codes,
' VAT data, discount and prices, then salva_rigo stores it. With chklotti ticked instead, Enter
' hands off to carica_lotti for the rows already present. Prices depend on the shared state
' info_testata, info_tipodoc and infop. Every cell write targets
' DataGridView1.CurrentCell.RowIndex, so the new row must be made current before any cell is set.
Imports ixtelio

Partial Public Class view_dettagli_testata_documento
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Runs on every key press in the barcode box. Only Enter does any lookup, but the refresh
  ''' through ricarica_per_colore at the end runs for other keys too. Any exception raised anywhere
  ''' inside, whether from a manager lookup or a conversion, ends in the same not-found message box
  ''' and an emptied text box.
  ''' </summary>
  Private Sub txtbarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbarcode.KeyDown
    ' Validates the form before reading txtbarcode.Text, so pending edits in the control that has
    ' focus are committed first; this happens on every key, not only Enter.
    Me.Validate()

    Try
      ' Keys other than Enter skip the whole lookup block and go straight to the refresh and focus
      ' steps after it.
      If e.KeyCode = Keys.Enter Then


        ' Variant branch: the code is treated as the barcode of a colour/size record, and the
        ' article is reached through that record's fk_articolo.
        If (Me.chkvarianti.Checked) Then
          ' The new instance only carries the scanned text as the lookup key; it is replaced by
          ' whatever dettagli_record returns.
          Dim tt As New tabella_taglie_colori
          tt.barcode = txtbarcode.Text
          Dim mtt As New manager_tabella_taglie_colori(stringa_di_connesione)

          ' A Nothing result means the code is unknown and leads to the "Plu non trovato" message
          ' in the Else branch below.
          tt = mtt.dettagli_record(tt.barcode)
          ' The box is emptied right after the lookup, so the next scan starts clean whether or
          ' not a record was found.
          txtbarcode.Text = ""
          mtt = Nothing
          If Not (IsNothing(tt)) Then
            ' Rows.Add appends at the end, so the new row is always Rows.Count - 1.
            DataGridView1.Rows.Add()


            ' Selecting the last row and making its column 1 cell current is required first,
            ' because every following write uses CurrentCell.RowIndex to find its row.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)


            ' Column 28 starts as False for each new row.
            DataGridView1(28, DataGridView1.CurrentCell.RowIndex).Value = False

            Dim ar As New tabella_articoli
            Dim mar As New manager_tabella_articoli(stringa_di_connesione)

            ar.id_prodotto = tt.fk_articolo
            ' The article record is loaded by the id taken from the variant, so article data such
            ' as prices and VAT come from the parent article, not from the variant.
            ar = mar.dettagli_record(ar)
            ' The description is built by adding extra lines. For example, descrizione "Rosa",
            ' cultivar "Alba", empty annotazione and colore "Rosso" with taglia "M" give "Rosa",
            ' then "VARIETA' Alba", then "Rosso - M". The colour line depends only on colore, so
            ' an empty taglia still yields "Rosso - ".
            Dim t As String = ar.descrizione
            If Not (ar.descrizione_cultivar = "") Then
              t = t & vbNewLine & "VARIETA' " & ar.descrizione_cultivar
            End If
            If Not (ar.annotazione = "") Then
              t = t & vbNewLine & ar.annotazione
            End If
            If Not (tt.colore = "") Then
              t = t & vbNewLine & tt.colore & " - " & tt.taglia
            End If

            ' Column 9 gets the multi-line text, columns 10 to 12 get unit description, article id
            ' and fkregistro, and columns 1 and 2 get the article code and the variant barcode.
            DataGridView1(9, DataGridView1.CurrentCell.RowIndex).Value = t
            DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value = ar.id_prodotto
            DataGridView1(10, DataGridView1.CurrentCell.RowIndex).Value = ar.descrizione_um
            DataGridView1(12, DataGridView1.CurrentCell.RowIndex).Value = ar.fkregistro
            DataGridView1(1, DataGridView1.CurrentCell.RowIndex).Value = ar.codice
            DataGridView1(2, DataGridView1.CurrentCell.RowIndex).Value = tt.barcode
            ' Column 32 starts with the article's net purchase price. A positive purchase price on
            ' a matching opportunity row can overwrite it further down.
            DataGridView1(32, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo_acquistonetto   'prezzo acquisto

            Dim mc As New manager_tabella_anagrafica(stringa_di_connesione)


            Dim tc As New tabella_anagrafica
            ' The party record is the one referenced by the current document header, so its VAT
            ' and discount apply to every row scanned into this document.
            tc.id_anagrafica = info_testata.fk_anagrafica

            tc = mc.dettagli_record(tc)

            ' VAT precedence: if the party has its own VAT rate (fk_iva > 0), that rate's code,
            ' id, percentage and description fill columns 23 to 26. Otherwise the article's own
            ' VAT fields are used.
            If tc.fk_iva > 0 Then
              Dim ti As New tabella_aliquote_iva
              Dim mi As New manager_tabella_aliquoteiva(stringa_di_connesione)
              ti.id_iva = tc.fk_iva
              ti = mi.dettagli_record(ti)

              DataGridView1(23, DataGridView1.CurrentCell.RowIndex).Value = ti.codice_iva
              DataGridView1(24, DataGridView1.CurrentCell.RowIndex).Value = ti.id_iva
              DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = ti.iva
              DataGridView1(26, DataGridView1.CurrentCell.RowIndex).Value = ti.descrizione_iva
            Else
              DataGridView1(23, DataGridView1.CurrentCell.RowIndex).Value = ar.cod_iva
              DataGridView1(24, DataGridView1.CurrentCell.RowIndex).Value = ar.fk_idiva
              DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = ar.iva
              DataGridView1(26, DataGridView1.CurrentCell.RowIndex).Value = ar.descrizione_iva
            End If

            ' Column 21 gets the party's discount. In the scarico branch the same value is written
            ' again.
            DataGridView1(21, DataGridView1.CurrentCell.RowIndex).Value = tc.sconto

            'colore
            DataGridView1(49, DataGridView1.CurrentCell.RowIndex).Value = tt.colore
            DataGridView1(50, DataGridView1.CurrentCell.RowIndex).Value = tt.taglia

            If Not (IsNumeric(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)) Then
              DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = 0
            End If

            ' When the document type has scarico set, prices come from the header's price list and
            ' possibly from an opportunity. Otherwise column 19 just gets the net purchase price.
            If info_tipodoc.scarico Then

              Dim ta As New tabella_azienda
              ' Company record 1 is read only for its decimali setting, which sets the rounding
              ' used when a gross price is turned back into a net one.
              ta.id_azienda = 1
              Dim ma As New manager_tabella_azienda(stringa_di_connesione)
              ta = ma.dettagli_record(ta)


              ' A header without a price list (fk_listino 0 or less) skips the price selection. A
              ' value above 9 matches no Case, and columns 19 and 20 stay empty unless an
              ' opportunity fills them.
              If info_testata.fk_listino > 0 Then


                ' Every Case follows the same pattern and differs only in which prezzoN and
                ' ivato_N pair it reads. Column 19 holds the net price, column 20 the gross price,
                ' and ivato_N tells which of the two prezzoN already is.
                Select Case info_testata.fk_listino
                  Case 1


                    ' Net list price: the price goes to column 19 and the gross price is derived
                    ' from it. For example, 10 at 22 percent gives 10 * 22 / 100 = 2.2, so column
                    ' 20 becomes 12.2.
                    If ar.ivato_1 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo1
                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      ' Column 20 is filled only if the value just written to column 19 is
                      ' numeric. For instance, a Nothing price leaves the gross cell untouched.
                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        ' The VAT amount is always rounded to 2 decimals, away from zero,
                        ' independent of the company's decimali setting. For example, 10.05 at 22
                        ' percent gives 2.211, which rounds to 2.21.
                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If

                    Else
                      ' Gross list price: the price goes to column 20 and the net price is derived
                      ' by dividing by (100 + rate) / 100. For example, 12.2 at 22 percent is 12.2
                      ' / 1.22 = 10.
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo1
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo1 / iva
                      ' Here the rounding uses ta.decimali from the company record instead of a
                      ' fixed 2. With decimali 2, 12.3 / 1.22 = 10.0819... becomes 10.08.
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If
                  ' Price list 2: same net/gross conversion as list 1, using prezzo2 and ivato_2.
                  Case 2

                    If ar.ivato_2 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo2

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo2
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo2 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If

                  ' Price list 3: same conversion, using prezzo3 and ivato_3.
                  Case 3

                    If ar.ivato_3 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo3

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo3
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo3 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If
                  ' Price list 4: same conversion, using prezzo4 and ivato_4.
                  Case 4

                    If ar.ivato_4 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo4

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo4
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo4 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If


                  ' Price list 5: same conversion, using prezzo5 and ivato_5.
                  Case 5

                    If ar.ivato_5 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo5

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo5
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo5 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If
                  ' Price list 6: same conversion, using prezzo6 and ivato_6.
                  Case 6

                    If ar.ivato_6 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo6

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo6
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo6 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If


                  ' Price list 7: same conversion, using prezzo7 and ivato_7.
                  Case 7

                    If ar.ivato_7 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo7

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo7
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo7 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If

                  ' Price list 8: same conversion, using prezzo8 and ivato_8.
                  Case 8

                    If ar.ivato_8 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo8

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo8
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo8 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If

                  ' Price list 9: same conversion, using prezzo9 and ivato_9.
                  Case 9

                    If ar.ivato_9 = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo9

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo9
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = ar.prezzo9 / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If
                End Select

              End If

              DataGridView1(21, DataGridView1.CurrentCell.RowIndex).Value = tc.sconto
              ' Column 36 records the article's tipo_listino. It is replaced by "OP" when an
              ' opportunity price is applied below.
              DataGridView1(36, DataGridView1.CurrentCell.RowIndex).Value = ar.tipo_listino

              ' An opportunity price is looked for only when infop holds a positive id and year
              ' and chkopp is ticked. VB's And evaluates all three operands.
              If infop.id > 0 And infop.anno > 0 And chkopp.Checked Then
                Dim lo As New List(Of tabella_righe_opportunita)
                Dim mro As New manager_tabella_righe_opportunita(stringa_di_connesione)
                Dim ro As New tabella_righe_opportunita
                ro.fktestata_opportunita = infop.id
                ro.annorg = infop.anno
                ro.fkarticolo = ar.id_prodotto
                ro.colore = tt.colore
                ro.taglia = tt.taglia
                ' The filter record narrows the opportunity rows to this header, year, article,
                ' colour and size, so different variants of one article can have different
                ' opportunity prices.
                lo = mro.elenco_record(ro)
                ro = Nothing
                mro = Nothing

                ' Only a Nothing result is tested here. The first element of the returned list is
                ' the one whose prices are used.
                If Not (IsNothing(lo)) Then
                  ' The opportunity purchase price replaces column 32 only when it is positive. A
                  ' zero keeps the article's net purchase price.
                  If lo(0).prezzo_acquisto > 0 Then
                    DataGridView1(32, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo_acquisto
                  End If

                  ' The opportunity price goes through the same net/gross conversion as the list
                  ' prices, driven by its own ivato flag. It overwrites whatever the price list
                  ' put in columns 19 and 20.
                  If lo(0).ivato = False Then
                    DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo

                    Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)

                    If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                      Dim result1 As Double
                      Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                      result1 = value * iva / 100

                      result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                      value = value + result1
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                    End If
                  Else
                    DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo
                    Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                    iva = iva / 100
                    Dim result1 As Double = lo(0).prezzo / iva
                    result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                    DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                  End If

                  lo = Nothing
                  ' Column 36 is set to "OP" to mark that this row's price came from an
                  ' opportunity.
                  DataGridView1(36, DataGridView1.CurrentCell.RowIndex).Value = "OP"
                End If
              End If

            Else
              ' Outside scarico documents the row is priced at the article's net purchase price in
              ' column 19, and column 20 is not computed.
              DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = ar.prezzo_acquistonetto   'prezzo acquisto
            End If

            ' Each scan writes 1 to column 18, so scanning the same code twice produces two
            ' separate rows rather than one row with a larger value.
            DataGridView1(18, DataGridView1.CurrentCell.RowIndex).Value = 1

            ' salva_rigo is called only after every cell has been filled, so it sees the complete
            ' row.
            salva_rigo()


            ' Clearing the reference here has no effect on the row already written to the grid.
            tt = Nothing

            txtbarcode.Focus()

          Else
            ' Unknown variant code: a message box is shown and no row is added.
            MsgBox("Plu non trovato", MsgBoxStyle.Critical, "DrateZo")

            txtbarcode.Text = ""
            txtbarcode.Focus()
          End If


          ' The variant branch runs the colour refresh itself and leaves with Exit Sub, so the
          ' clearing and refresh steps after the If blocks do not run a second time for it.
          ricarica_per_colore()
          Exit Sub
        Else
          ' Plain-article branch, taken when neither chkvarianti nor chklotti is ticked.
          If Not (chklotti.Checked) Then

            Dim ar As New tabella_articoli
            Dim art As New tabella_articoli
            Dim mar As New manager_tabella_articoli(stringa_di_connesione)

            ' The search record carries id 0 together with the scanned barcode, so the barcode is
            ' the only meaningful key passed to dettagli_record.
            ar.id_prodotto = 0
            ar.barcode = txtbarcode.Text


            ' The result goes into a separate variable, art. The search record ar is dropped right
            ' after.
            art = mar.dettagli_record(ar)

            txtbarcode.Text = ""
            ar = Nothing

            If Not (IsNothing(art)) Then


              ' Same row setup as the variant branch: append, select, and make the last row
              ' current before any cell write.
              DataGridView1.Rows.Add()
              DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
              DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)

              DataGridView1(28, DataGridView1.CurrentCell.RowIndex).Value = False



              ' Same description rules as the variant branch, but without the colour/size line.
              Dim t As String = art.descrizione
              If Not (art.descrizione_cultivar = "") Then
                t = t & vbNewLine & "VARIETA' " & art.descrizione_cultivar
              End If
              If Not (art.annotazione = "") Then
                t = t & vbNewLine & art.annotazione
              End If
              DataGridView1(9, DataGridView1.CurrentCell.RowIndex).Value = t
              DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value = art.id_prodotto
              DataGridView1(10, DataGridView1.CurrentCell.RowIndex).Value = art.descrizione_um
              DataGridView1(12, DataGridView1.CurrentCell.RowIndex).Value = art.fkregistro
              DataGridView1(1, DataGridView1.CurrentCell.RowIndex).Value = art.codice
              ' Column 2 takes the barcode stored on the article record returned by the lookup,
              ' not the raw text typed into the box.
              DataGridView1(2, DataGridView1.CurrentCell.RowIndex).Value = art.barcode
              ' Column 32 starts with the article's net purchase price, and can be replaced by a
              ' positive opportunity purchase price further down.
              DataGridView1(32, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo_acquistonetto

              Dim mc As New manager_tabella_anagrafica(stringa_di_connesione)


              Dim tc As New tabella_anagrafica
              tc.id_anagrafica = info_testata.fk_anagrafica

              tc = mc.dettagli_record(tc)

              ' Same VAT precedence as the variant branch: the party's rate when fk_iva > 0,
              ' otherwise the article's.
              If tc.fk_iva > 0 Then
                Dim ti As New tabella_aliquote_iva
                Dim mi As New manager_tabella_aliquoteiva(stringa_di_connesione)
                ti.id_iva = tc.fk_iva
                ti = mi.dettagli_record(ti)

                DataGridView1(23, DataGridView1.CurrentCell.RowIndex).Value = ti.codice_iva
                DataGridView1(24, DataGridView1.CurrentCell.RowIndex).Value = ti.id_iva
                DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = ti.iva
                DataGridView1(26, DataGridView1.CurrentCell.RowIndex).Value = ti.descrizione_iva
              Else
                DataGridView1(23, DataGridView1.CurrentCell.RowIndex).Value = art.cod_iva
                DataGridView1(24, DataGridView1.CurrentCell.RowIndex).Value = art.fk_idiva
                DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = art.iva
                DataGridView1(26, DataGridView1.CurrentCell.RowIndex).Value = art.descrizione_iva
              End If

              DataGridView1(21, DataGridView1.CurrentCell.RowIndex).Value = tc.sconto



              If Not (IsNumeric(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)) Then
                DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value = 0
              End If

              ' Same split as the variant branch: price list and opportunity for scarico
              ' documents, a fixed value otherwise.
              If info_tipodoc.scarico Then


                Dim ta As New tabella_azienda
                ' Company record 1 again provides decimali for the gross-to-net rounding.
                ta.id_azienda = 1
                Dim ma As New manager_tabella_azienda(stringa_di_connesione)
                ta = ma.dettagli_record(ta)


                ' Without a price list the Select Case is skipped. A list number above 9 matches
                ' no Case.
                If info_testata.fk_listino > 0 Then


                  ' The nine Cases mirror the variant branch exactly, reading art.prezzoN and
                  ' art.ivato_N.
                  Select Case info_testata.fk_listino
                    Case 1


                      ' Net price: for example, 8 at 10 percent gives VAT 0.8, so the gross price
                      ' in column 20 is 8.8.
                      If art.ivato_1 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo1
                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If

                      Else
                        ' Gross price: for example, 8.8 at 10 percent is 8.8 / 1.1 = 8, rounded to
                        ' ta.decimali.
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo1
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo1 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If
                    ' Price list 2, same conversion.
                    Case 2

                      If art.ivato_2 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo2

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo2
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo2 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If

                    ' Price list 3, same conversion.
                    Case 3

                      If art.ivato_3 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo3

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo3
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo3 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If
                    ' Price list 4, same conversion.
                    Case 4

                      If art.ivato_4 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo4

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo4
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo4 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If


                    ' Price list 5, same conversion.
                    Case 5

                      If art.ivato_5 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo5

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo5
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo5 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If
                    ' Price list 6, same conversion.
                    Case 6

                      If art.ivato_6 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo6

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo6
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo6 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If


                    ' Price list 7, same conversion.
                    Case 7

                      If art.ivato_7 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo7

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo7
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo7 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If

                    ' Price list 8, same conversion.
                    Case 8

                      If art.ivato_8 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo8

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo8
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo8 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If

                    ' Price list 9, same conversion.
                    Case 9

                      If art.ivato_9 = False Then
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo9

                        Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)


                        If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                          Dim result1 As Double
                          Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                          result1 = value * iva / 100

                          result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                          value = value + result1
                          DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                        End If
                      Else
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = art.prezzo9
                        Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                        iva = iva / 100
                        Dim result1 As Double = art.prezzo9 / iva
                        result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                        DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                      End If
                  End Select

                End If

                DataGridView1(21, DataGridView1.CurrentCell.RowIndex).Value = tc.sconto
                ' The article's tipo_listino goes to column 36 unless an opportunity price later
                ' marks the row "OP".
                DataGridView1(36, DataGridView1.CurrentCell.RowIndex).Value = art.tipo_listino

                ' Same three conditions as in the variant branch for trying an opportunity price.
                If infop.id > 0 And infop.anno > 0 And chkopp.Checked Then
                  Dim lo As New List(Of tabella_righe_opportunita)
                  Dim mro As New manager_tabella_righe_opportunita(stringa_di_connesione)
                  Dim ro As New tabella_righe_opportunita
                  ro.fktestata_opportunita = infop.id
                  ro.annorg = infop.anno
                  ro.fkarticolo = art.id_prodotto
                  ' Unlike the variant branch, the filter sets no colour or size, so the match is
                  ' by header, year and article only.
                  lo = mro.elenco_record(ro)
                  ro = Nothing
                  mro = Nothing

                  ' When a list is returned, its first element supplies the purchase price (if
                  ' positive) and the sale price.
                  If Not (IsNothing(lo)) Then
                    If lo(0).prezzo_acquisto > 0 Then
                      DataGridView1(32, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo_acquisto
                    End If

                    ' Same net/gross handling as the price lists, using the opportunity row's own
                    ' ivato flag.
                    If lo(0).ivato = False Then
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo

                      Dim iva As Double = Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)

                      If IsNumeric(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                        Dim result1 As Double
                        Dim value As Double = Convert.ToDouble(DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value)
                        result1 = value * iva / 100

                        result1 = Math.Round(result1, 2, MidpointRounding.AwayFromZero)
                        value = value + result1
                        DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = value

                      End If
                    Else
                      DataGridView1(20, DataGridView1.CurrentCell.RowIndex).Value = lo(0).prezzo
                      Dim iva As Double = 100 + Convert.ToDouble(DataGridView1(25, DataGridView1.CurrentCell.RowIndex).Value)
                      iva = iva / 100
                      Dim result1 As Double = lo(0).prezzo / iva
                      result1 = Math.Round(result1, ta.decimali, MidpointRounding.AwayFromZero)
                      DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = result1
                    End If

                    lo = Nothing
                    ' Marks the row as priced from an opportunity.
                    DataGridView1(36, DataGridView1.CurrentCell.RowIndex).Value = "OP"
                  End If
                End If

              Else
                ' Outside scarico documents this branch writes 0 to column 19, whereas the variant
                ' branch writes the net purchase price there.
                DataGridView1(19, DataGridView1.CurrentCell.RowIndex).Value = 0
              End If

              ' Column 18 is 1 for every scanned article row.
              DataGridView1(18, DataGridView1.CurrentCell.RowIndex).Value = 1

              ' Stores the completed row through salva_rigo once all its cells are set.
              salva_rigo()


              art = Nothing

              txtbarcode.Focus()

            Else
              ' Unknown article barcode: a message box is shown and no row is added.
              MsgBox("Articolo non trovato", MsgBoxStyle.Critical, "DrateZo")

              txtbarcode.Text = ""
              txtbarcode.Focus()
            End If
          Else
            ' Lot mode: no lookup of the typed code happens here. carica_lotti runs only when the
            ' grid already has at least one row, otherwise the user is asked to add a row first.
            If (DataGridView1.RowCount > 0) Then
              carica_lotti()
            Else
              MsgBox("Aggiungere prima il rigo", MsgBoxStyle.Exclamation, "DrateZo")

            End If

          End If
        End If
        ' Empties the box after the plain-article and lot branches. The variant branch has already
        ' left with Exit Sub.
        txtbarcode.Text = ""

      End If

      ' Runs for every key press, Enter or not, so colour-related display is refreshed on each
      ' keystroke in the box.
      Me.ricarica_per_colore()
      txtbarcode.Focus()
    Catch ex As Exception
      ' Every failure is reported with the article-not-found text. A row appended before the
      ' failure stays in the grid, and salva_rigo is not reached for it.
      MsgBox("Articolo non trovato", MsgBoxStyle.Critical, "DrateZo")

      txtbarcode.Text = ""
    End Try

  End Sub

End Class
