' Exports the sales price list and its lookup tables from the open OleDb connection to one XML
' file in a folder the user picks. The method loads ten tables into a DataSet with SELECT *, then
' walks each table by ordinal index and writes every row as an element named after the table, with
' one child element per column, under a single listino root. Columns are read by position, so the
' XML layout depends on each table's column order. The grid passed in only decides which of the
' nine pz price columns are exported and which are forced to 0.
Imports System.Data.OleDb
Imports System.Xml
Imports Ionic.Zip
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class manager_bancadati
    Inherits Database
    ''
    '' esporta_listino_vendite_xml
    '' 
    Public Function esporta_listino_vendite_xml(dtgrid As DataGridView) As Boolean
        ' Becomes True only after the whole document has been written and the file closed; every
        ' other path returns False, including a cancelled folder dialog, which shows no message.
        Dim risultato As Boolean = False
        ' Declared outside the Try so the Catch block can close a half-written file and release
        ' its handle.
        Dim writer As XmlTextWriter = Nothing
        Try
            ' The export needs the shared connection objcn to be open already; this method never
            ' opens it, so a closed connection goes straight to the error message below.
            If objcn.State = ConnectionState.Open Then
                Dim FD As New FolderBrowserDialog
                ' Nothing is read or written unless the user confirms a folder, so cancelling
                ' costs no database work.
                If FD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The DataSet name is not used when writing; the root element is written by
                    ' hand as listino further down.
                    Dim ds As New DataSet
                    ds.DataSetName = "listino"
                    ' Tables are added in fill order, and the writing loops reach them by index,
                    ' so the order of these Fill calls is a rule: articoli 0, unita_misura 1,
                    ' categorie_sian 2, aliquote_iva 3, origine_sian 4, origine_specifica_sian 5,
                    ' cultivar 6, registro_movimenti 7, taglie_colori 8, scalarino 9. Adding or
                    ' moving a Fill shifts every later Tables(n).
                    Dim sel As String = "SELECT * FROM articoli"
                    Dim adapter1 As New OleDbDataAdapter(sel, objcn)
                    adapter1.Fill(ds, "articoli")
                    adapter1 = Nothing

                    ' Table index 1, written later as unita_misura elements.
                    sel = "SELECT * FROM unita_misura"
                    Dim adapter11 As New OleDbDataAdapter(sel, objcn)
                    adapter11.Fill(ds, "unita_misura")
                    adapter11 = Nothing
                    ' Table index 2, written as categorie_sian elements.
                    sel = "SELECT * FROM categorie_sian"
                    Dim adapter5 As New OleDbDataAdapter(sel, objcn)
                    adapter5.Fill(ds, "categorie_sian")
                    ' Table index 3, written as aliquote_iva elements.
                    sel = "SELECT * FROM aliquote_iva"
                    Dim adapter6 As New OleDbDataAdapter(sel, objcn)
                    adapter6.Fill(ds, "aliquote_iva")
                    adapter6 = Nothing
                    ' Table index 4, written as origine_sian elements.
                    sel = "SELECT * FROM origine_sian"
                    Dim adapter7 As New OleDbDataAdapter(sel, objcn)
                    adapter7.Fill(ds, "origine_sian")
                    adapter7 = Nothing
                    ' Table index 5, written as origine_specifica_sian elements.
                    sel = "SELECT * FROM origine_specifica_sian"
                    Dim adapter8 As New OleDbDataAdapter(sel, objcn)
                    adapter8.Fill(ds, "origine_specifica_sian")
                    adapter8 = Nothing
                    ' Table index 6, written as cultivar elements.
                    sel = "SELECT * FROM cultivar"
                    Dim adapter4 As New OleDbDataAdapter(sel, objcn)
                    adapter4.Fill(ds, "cultivar")
                    adapter4 = Nothing

                    ' Table index 7, written as registro_movimenti elements.
                    sel = "SELECT * FROM registro_movimenti"
                    Dim adapter15 As New OleDbDataAdapter(sel, objcn)
                    adapter15.Fill(ds, "registro_movimenti")
                    adapter15 = Nothing
                    ' Table index 8, written as taglie_colori elements.
                    sel = "SELECT * FROM taglie_colori"
                    Dim adapter10 As New OleDbDataAdapter(sel, objcn)
                    adapter10.Fill(ds, "taglie_colori")
                    adapter10 = Nothing
                    ' Table index 9 and the last one read, written as scalarino elements.
                    sel = "SELECT * FROM scalarino"
                    Dim adapter9 As New OleDbDataAdapter(sel, objcn)
                    adapter9.Fill(ds, "scalarino")
                    adapter9 = Nothing
                    ' The file name is fixed, so a listino1.xml already in the chosen folder is
                    ' overwritten. The UTF-8 encoding is also what the XML declaration reports.
                    writer = New XmlTextWriter(FD.SelectedPath & "/listino1.xml", System.Text.Encoding.UTF8)
                    With writer
                        ' Passing True makes the declaration carry standalone="yes".
                        .WriteStartDocument(True)
                        ' Indentation only changes whitespace between elements, not the exported
                        ' values.
                        .Formatting = Formatting.Indented
                        .Indentation = 2
                        ' Single root element; every table's rows become its direct children, one
                        ' table after another, in the order of the loops below.
                        .WriteStartElement("listino")
                        ' Each article row becomes one articoli element, with child elements taken
                        ' from column ordinals 0 to 60. The table must therefore have at least 61
                        ' columns in this order; fewer columns raise an exception and end in the
                        ' Catch with no result.
                        For a = 0 To ds.Tables(0).Rows.Count - 1
                            .WriteStartElement("articoli")
                            .WriteStartElement("id_prodotto")
                            ' Values written without ToString are converted to String implicitly.
                            ' A DBNull in such a column cannot be converted and aborts the export
                            ' through the Catch, so these columns must be filled. Numbers convert
                            ' with the current culture, so 12.5 may appear as "12,5".
                            .WriteString(ds.Tables(0).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("codice")
                            ' ToString turns a DBNull into an empty string, so nullable text
                            ' columns produce empty elements instead of failing.
                            .WriteString(ds.Tables(0).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("descrizione")
                            .WriteString(ds.Tables(0).Rows(a).Item(2).ToString)
                            .WriteEndElement()
                            .WriteStartElement("fk_categoria")
                            .WriteString(ds.Tables(0).Rows(a).Item(3))
                            .WriteEndElement()
                            .WriteStartElement("fk_sottocategoria")
                            .WriteString(ds.Tables(0).Rows(a).Item(4))
                            .WriteEndElement()
                            .WriteStartElement("fk_um")
                            .WriteString(ds.Tables(0).Rows(a).Item(5))
                            .WriteEndElement()
                            .WriteStartElement("prezzo_acquisto_netto")
                            .WriteString(ds.Tables(0).Rows(a).Item(6))
                            .WriteEndElement()
                            .WriteStartElement("prezzo_acquisto_ivato")
                            .WriteString(ds.Tables(0).Rows(a).Item(7))
                            .WriteEndElement()
                            .WriteStartElement("fk_iva")
                            .WriteString(ds.Tables(0).Rows(a).Item(8))
                            .WriteEndElement()
                            .WriteStartElement("fk_anagrafica")
                            .WriteString(ds.Tables(0).Rows(a).Item(9))
                            .WriteEndElement()
                            .WriteStartElement("codice_fornitore")
                            .WriteString(ds.Tables(0).Rows(a).Item(10).ToString)
                            .WriteEndElement()
                            .WriteStartElement("scorta_minima")
                            .WriteString(ds.Tables(0).Rows(a).Item(11))
                            .WriteEndElement()
                            .WriteStartElement("riordino")
                            .WriteString(ds.Tables(0).Rows(a).Item(12))
                            .WriteEndElement()
                            .WriteStartElement("barcode")
                            .WriteString(ds.Tables(0).Rows(a).Item(13).ToString)
                            .WriteEndElement()
                            .WriteStartElement("annotazioni")
                            .WriteString(ds.Tables(0).Rows(a).Item(14).ToString)
                            .WriteEndElement()
                            .WriteStartElement("blocca_prezzo")
                            ' A Boolean column converts to the text "True" or "False".
                            .WriteString(ds.Tables(0).Rows(a).Item(15))
                            .WriteEndElement()
                            .WriteStartElement("prezzo_netto_vendita")
                            .WriteString(ds.Tables(0).Rows(a).Item(16))
                            .WriteEndElement()
                            .WriteStartElement("fk_idcatsian")
                            .WriteString(ds.Tables(0).Rows(a).Item(17))
                            .WriteEndElement()
                            .WriteStartElement("dscatsian")
                            .WriteString(ds.Tables(0).Rows(a).Item(18).ToString)
                            .WriteEndElement()
                            .WriteStartElement("fk_idorsian")
                            .WriteString(ds.Tables(0).Rows(a).Item(19))
                            .WriteEndElement()
                            .WriteStartElement("dsorsian")
                            .WriteString(ds.Tables(0).Rows(a).Item(20).ToString)
                            .WriteEndElement()
                            .WriteStartElement("dsorsp")
                            .WriteString(ds.Tables(0).Rows(a).Item(21).ToString)
                            .WriteEndElement()
                            .WriteStartElement("psp")
                            .WriteString(ds.Tables(0).Rows(a).Item(22))
                            .WriteEndElement()
                            .WriteStartElement("ef")
                            .WriteString(ds.Tables(0).Rows(a).Item(23))
                            .WriteEndElement()
                            .WriteStartElement("bio")
                            .WriteString(ds.Tables(0).Rows(a).Item(24))
                            .WriteEndElement()
                            .WriteStartElement("fkcultivar")
                            .WriteString(ds.Tables(0).Rows(a).Item(25))
                            .WriteEndElement()
                            .WriteStartElement("fkregistro")
                            .WriteString(ds.Tables(0).Rows(a).Item(26))
                            .WriteEndElement()
                            .WriteStartElement("codlottoconf")
                            .WriteString(ds.Tables(0).Rows(a).Item(27).ToString)
                            .WriteEndElement()
                            .WriteStartElement("ct")
                            .WriteString(ds.Tables(0).Rows(a).Item(28))
                            .WriteEndElement()
                            .WriteStartElement("incv")
                            .WriteString(ds.Tables(0).Rows(a).Item(29))
                            .WriteEndElement()
                            .WriteStartElement("artsian")
                            .WriteString(ds.Tables(0).Rows(a).Item(30))
                            .WriteEndElement()
                            ' pz1 to pz9 come from article columns 31 to 39. Grid rows 0 to 8,
                            ' column 3, act as switches for them in the same order, so the grid
                            ' must have at least nine rows.
                            .WriteStartElement("pz1")
                            ' A checked grid row exports the price. An unchecked row exports 0 for
                            ' every article, so the receiving side sees that price level as empty.
                            If dtgrid.Item(3, 0).Value = True Then
                                ' IsNumeric is False for DBNull and for non-numeric text, so a
                                ' missing price becomes 0 instead of throwing. For example, with
                                ' row 0 checked and column 31 holding 4.5, pz1 is 4.5 (written in
                                ' the current culture); with column 31 null it is 0.
                                If IsNumeric(ds.Tables(0).Rows(a).Item(31)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(31))
                                Else
                                    ' The Integer 0 is converted to the text "0".
                                    .WriteString(0)
                                End If
                            Else
                                ' Row 0 unchecked: 0 is written whatever column 31 holds.
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz2")
                            ' Same rule for pz2: grid row 1 switches article column 32.
                            If dtgrid.Item(3, 1).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(32)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(32))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz3")
                            ' Grid row 2 switches column 33 for pz3.
                            If dtgrid.Item(3, 2).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(33)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(33))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz4")
                            ' Grid row 3 switches column 34 for pz4.
                            If dtgrid.Item(3, 3).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(34)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(34))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz5")
                            ' Grid row 4 switches column 35 for pz5.
                            If dtgrid.Item(3, 4).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(35)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(35))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz6")
                            ' Grid row 5 switches column 36 for pz6.
                            If dtgrid.Item(3, 5).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(36)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(36))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz7")
                            ' Grid row 6 switches column 37 for pz7.
                            If dtgrid.Item(3, 6).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(37)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(37))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz8")
                            ' Grid row 7 switches column 38 for pz8.
                            If dtgrid.Item(3, 7).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(38)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(38))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("pz9")
                            ' Grid row 8, the last one read from the grid, switches column 39 for
                            ' pz9.
                            If dtgrid.Item(3, 8).Value = True Then
                                If IsNumeric(ds.Tables(0).Rows(a).Item(39)) Then
                                    .WriteString(ds.Tables(0).Rows(a).Item(39))
                                Else
                                    .WriteString(0)
                                End If
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            ' iv1 to iv9 come from columns 40 to 48 with no grid check and no
                            ' numeric guard, so they are exported even when the matching pz value
                            ' was forced to 0, and a null there aborts the export.
                            .WriteStartElement("iv1")
                            .WriteString(ds.Tables(0).Rows(a).Item(40))
                            .WriteEndElement()
                            .WriteStartElement("iv2")
                            .WriteString(ds.Tables(0).Rows(a).Item(41))
                            .WriteEndElement()
                            .WriteStartElement("iv3")
                            .WriteString(ds.Tables(0).Rows(a).Item(42))
                            .WriteEndElement()
                            .WriteStartElement("iv4")
                            .WriteString(ds.Tables(0).Rows(a).Item(43))
                            .WriteEndElement()
                            .WriteStartElement("iv5")
                            .WriteString(ds.Tables(0).Rows(a).Item(44))
                            .WriteEndElement()
                            .WriteStartElement("iv6")
                            .WriteString(ds.Tables(0).Rows(a).Item(45))
                            .WriteEndElement()
                            .WriteStartElement("iv7")
                            .WriteString(ds.Tables(0).Rows(a).Item(46))
                            .WriteEndElement()
                            .WriteStartElement("iv8")
                            .WriteString(ds.Tables(0).Rows(a).Item(47))
                            .WriteEndElement()
                            .WriteStartElement("iv9")
                            .WriteString(ds.Tables(0).Rows(a).Item(48))
                            .WriteEndElement()
                            ' ToString keeps a null here from failing; the element is written
                            ' empty.
                            .WriteStartElement("nmcl")
                            .WriteString(ds.Tables(0).Rows(a).Item(49).ToString)
                            .WriteEndElement()
                            .WriteStartElement("dscmr")
                            .WriteString(ds.Tables(0).Rows(a).Item(50).ToString)
                            .WriteEndElement()
                            .WriteStartElement("ordini")
                            .WriteString(ds.Tables(0).Rows(a).Item(51))
                            .WriteEndElement()
                            ' peso and gczcash use the numeric guard without the grid: a null or
                            ' non-numeric value becomes 0.
                            .WriteStartElement("peso")
                            If IsNumeric(ds.Tables(0).Rows(a).Item(52)) Then
                                .WriteString(ds.Tables(0).Rows(a).Item(52))
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            .WriteStartElement("gczcash")
                            If IsNumeric(ds.Tables(0).Rows(a).Item(53)) Then
                                .WriteString(ds.Tables(0).Rows(a).Item(53))
                            Else
                                .WriteString(0)
                            End If
                            .WriteEndElement()
                            ' The three pred columns are converted directly, so a null in any of
                            ' them aborts the export.
                            .WriteStartElement("predacqua")
                            .WriteString(ds.Tables(0).Rows(a).Item(54))
                            .WriteEndElement()
                            .WriteStartElement("preddop")
                            .WriteString(ds.Tables(0).Rows(a).Item(55))
                            .WriteEndElement()
                            .WriteStartElement("predbio")
                            .WriteString(ds.Tables(0).Rows(a).Item(56))
                            .WriteEndElement()
                            .WriteStartElement("pcolore")
                            .WriteString(ds.Tables(0).Rows(a).Item(57).ToString)
                            .WriteEndElement()
                            .WriteStartElement("pscalarino")
                            .WriteString(ds.Tables(0).Rows(a).Item(58).ToString)
                            .WriteEndElement()
                            .WriteStartElement("tiplst")
                            .WriteString(ds.Tables(0).Rows(a).Item(59).ToString)
                            .WriteEndElement()
                            ' Column 60 is the highest ordinal read from articoli.
                            .WriteStartElement("pathart")
                            .WriteString(ds.Tables(0).Rows(a).Item(60).ToString)
                            .WriteEndElement()
                            ' Closes the articoli element of the current row; each row's children
                            ' must be balanced before the next row starts.
                            .WriteEndElement()

                        Next
                        ' Lookup tables follow the articles as siblings under listino. Each loop
                        ' writes a fixed set of leading columns by ordinal and ignores any further
                        ' columns.
                        For a = 0 To ds.Tables(1).Rows.Count - 1
                            .WriteStartElement("unita_misura")
                            .WriteStartElement("id_um")
                            ' The id column has no ToString, so a null id aborts the export.
                            .WriteString(ds.Tables(1).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione_um")
                            .WriteString(ds.Tables(1).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("pred")
                            ' The pred element name is reused inside aliquote_iva; it is told
                            ' apart only by its parent element.
                            .WriteString(ds.Tables(1).Rows(a).Item(2))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' categorie_sian, origine_sian, origine_specifica_sian and scalarino all
                        ' use id and descrizione as child names; readers must go by the parent
                        ' element.
                        For a = 0 To ds.Tables(2).Rows.Count - 1
                            .WriteStartElement("categorie_sian")
                            .WriteStartElement("id")
                            .WriteString(ds.Tables(2).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione")
                            .WriteString(ds.Tables(2).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("idsian")
                            .WriteString(ds.Tables(2).Rows(a).Item(2))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Six columns per VAT rate row, ordinals 0 to 5.
                        For a = 0 To ds.Tables(3).Rows.Count - 1
                            .WriteStartElement("aliquote_iva")
                            .WriteStartElement("id_iva")
                            .WriteString(ds.Tables(3).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("codice_iva")
                            .WriteString(ds.Tables(3).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("iva")
                            ' The rate is converted with the current culture, so a decimal rate
                            ' uses the local decimal separator.
                            .WriteString(ds.Tables(3).Rows(a).Item(2))
                            .WriteEndElement()
                            .WriteStartElement("descrizione_iva")
                            .WriteString(ds.Tables(3).Rows(a).Item(3).ToString)
                            .WriteEndElement()
                            .WriteStartElement("pred")
                            .WriteString(ds.Tables(3).Rows(a).Item(4))
                            .WriteEndElement()
                            .WriteStartElement("reparto")
                            .WriteString(ds.Tables(3).Rows(a).Item(5).ToString)
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Four columns per row; origine_specifica and idsian cannot be null.
                        For a = 0 To ds.Tables(4).Rows.Count - 1
                            .WriteStartElement("origine_sian")
                            .WriteStartElement("id")
                            .WriteString(ds.Tables(4).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione")
                            .WriteString(ds.Tables(4).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("origine_specifica")
                            .WriteString(ds.Tables(4).Rows(a).Item(2))
                            .WriteEndElement()
                            .WriteStartElement("idsian")
                            .WriteString(ds.Tables(4).Rows(a).Item(3))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Three columns per row, ordinals 0 to 2.
                        For a = 0 To ds.Tables(5).Rows.Count - 1
                            .WriteStartElement("origine_specifica_sian")
                            .WriteStartElement("id")
                            .WriteString(ds.Tables(5).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione")
                            .WriteString(ds.Tables(5).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("idsian")
                            .WriteString(ds.Tables(5).Rows(a).Item(2))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Only id and description are exported for each cultivar row.
                        For a = 0 To ds.Tables(6).Rows.Count - 1
                            .WriteStartElement("cultivar")
                            .WriteStartElement("id_cultivar")
                            .WriteString(ds.Tables(6).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione_cultivar")
                            .WriteString(ds.Tables(6).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Eight columns per register row, ordinals 0 to 7.
                        For a = 0 To ds.Tables(7).Rows.Count - 1
                            .WriteStartElement("registro_movimenti")
                            .WriteStartElement("id_registro")
                            .WriteString(ds.Tables(7).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione_registro")
                            .WriteString(ds.Tables(7).Rows(a).Item(1).ToString)
                            .WriteEndElement()

                            ' usoum allows null and is written empty; rec, conf, olive, sansa and
                            ' predr below have no such guard.
                            .WriteStartElement("usoum")
                            .WriteString(ds.Tables(7).Rows(a).Item(2).ToString)
                            .WriteEndElement()

                            .WriteStartElement("rec")
                            .WriteString(ds.Tables(7).Rows(a).Item(3))
                            .WriteEndElement()
                            .WriteStartElement("conf")
                            .WriteString(ds.Tables(7).Rows(a).Item(4))
                            .WriteEndElement()
                            .WriteStartElement("olive")
                            .WriteString(ds.Tables(7).Rows(a).Item(5))
                            .WriteEndElement()
                            .WriteStartElement("sansa")
                            .WriteString(ds.Tables(7).Rows(a).Item(6))
                            .WriteEndElement()
                            .WriteStartElement("predr")
                            .WriteString(ds.Tables(7).Rows(a).Item(7))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' The first column, fkart, is written directly and must not be null;
                        ' taglia, colore and codbarre may be null and become empty elements.
                        For a = 0 To ds.Tables(8).Rows.Count - 1
                            .WriteStartElement("taglie_colori")
                            .WriteStartElement("fkart")
                            .WriteString(ds.Tables(8).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("taglia")
                            .WriteString(ds.Tables(8).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteStartElement("colore")
                            .WriteString(ds.Tables(8).Rows(a).Item(2).ToString)
                            .WriteEndElement()
                            .WriteStartElement("codbarre")
                            .WriteString(ds.Tables(8).Rows(a).Item(3).ToString)
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Two columns per scalarino row, id and descrizione.
                        For a = 0 To ds.Tables(9).Rows.Count - 1
                            .WriteStartElement("scalarino")
                            .WriteStartElement("id")
                            .WriteString(ds.Tables(9).Rows(a).Item(0))
                            .WriteEndElement()
                            .WriteStartElement("descrizione")
                            .WriteString(ds.Tables(9).Rows(a).Item(1).ToString)
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                        ' Closes the listino root after all ten tables have been written.
                        .WriteEndElement()
                        ' Ends the document; any element still open would be closed here as well.
                        .WriteEndDocument()
                        ' Flushes and closes the file; the result is set to True only after this
                        ' call returns.
                        .Close()
                    End With
                    risultato = True
                End If
            Else
                ' Closed connection: the shared error message is shown, nothing is written, and
                ' the method returns False.
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' A failure part way leaves a partial listino1.xml in the folder; closing it here only
            ' releases the file handle.
            If writer IsNot Nothing Then writer.Close()
            ' The message names the method so the user can tell which export failed; any failure
            ' from filling tables, grid access, value conversion or writing ends up here.
            MsgBox(ex.Message & " - esporta_listino_vendite_xml", MsgBoxStyle.Critical, "DrateZo")
            risultato = False
        End Try
        ' Callers get True only for a completed file; False covers a cancelled dialog, a closed
        ' connection and any exception.
        Return risultato
    End Function
End Class
