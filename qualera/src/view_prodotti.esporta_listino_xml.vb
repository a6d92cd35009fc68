' Exports the product price list and its lookup tables from the OleDb database into one XML file,
' and wires several small form handlers. esporta_listino_xml opens a connection, asks for a
' folder, fills a DataSet with ten tables in a fixed order, then walks each table by position and
' writes every row as an element under a single listino root. Menu items route to this export and
' to two import routines. Toolbar buttons open per-product forms only when a product id is set.
' The remaining handlers turn typed dots into commas, clear a radio button group and build a
' zero-padded barcode from the product code.
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Xml

Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds listino1.xml in a folder the user picks. Every row of articoli, unita_misura,
    ''' categorie_sian, aliquote_iva, origine_sian, origine_specifica_sian, cultivar,
    ''' registro_movimenti, taglie_colori and scalarino becomes one element, in that table order,
    ''' directly under &lt;listino&gt;. On any error the partly written file is deleted and the
    ''' message is shown in a box.
    ''' </summary>
    Private Sub esporta_listino_xml()

        ' The connection is opened before the Try, so a failure in Open reaches the caller
        ' directly, without the message box and cleanup below.
        Dim conn_listino As New OleDb.OleDbConnection(stringa_di_connesione)
        conn_listino.Open()

        ' One query string is reused for each table in turn.
        Dim sql As String
        ' Declared outside the Try so the Catch can tell whether a file was already created.
        ' Nothing means no file exists yet, so there is nothing to delete.
        Dim xml_writer As XmlTextWriter = Nothing
        Dim xml_path As String = Nothing

        Try


            ' If the user cancels, no data is read and no file is written, but the connection is
            ' still closed further down.
            Dim dlg_path As New FolderBrowserDialog

            If dlg_path.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim dataset_listino As New DataSet
                ' The name never reaches the file, because the XML below is written element by
                ' element and not through DataSet.WriteXml.
                dataset_listino.DataSetName = "listino"


                ' The order of these Fill calls fixes each table's index in
                ' dataset_listino.Tables: articoli is Tables(0) and scalarino, filled tenth, is
                ' Tables(9). Moving or inserting a Fill shifts every later index used by the write
                ' loops.
                sql = "SELECT * FROM articoli"
                Dim da_articoli As New OleDbDataAdapter(sql, conn_listino)
                Dim dt_articoli As New DataTable("articoli")
                ' Fill adds a table named articoli to the DataSet. The connection is already open,
                ' so it stays open for the following adapters.
                da_articoli.Fill(dataset_listino, "articoli")

                sql = "SELECT * FROM unita_misura"
                Dim da_um As New OleDbDataAdapter(sql, conn_listino)
                da_um.Fill(dataset_listino, "unita_misura")

                sql = "SELECT * FROM categorie_sian"
                Dim da_catsian As New OleDbDataAdapter(sql, conn_listino)
                da_catsian.Fill(dataset_listino, "categorie_sian")

                sql = "SELECT * FROM aliquote_iva"
                Dim da_iva As New OleDbDataAdapter(sql, conn_listino)
                da_iva.Fill(dataset_listino, "aliquote_iva")

                sql = "SELECT * FROM origine_sian"
                Dim da_orsian As New OleDbDataAdapter(sql, conn_listino)
                da_orsian.Fill(dataset_listino, "origine_sian")

                sql = "SELECT * FROM origine_specifica_sian"
                Dim da_orsps As New OleDbDataAdapter(sql, conn_listino)
                da_orsps.Fill(dataset_listino, "origine_specifica_sian")

                sql = "SELECT * FROM cultivar"
                Dim da_cultivar As New OleDbDataAdapter(sql, conn_listino)
                da_cultivar.Fill(dataset_listino, "cultivar")

                ' registro_movimenti lands at Tables(7), which the registro loop reads.
                sql = "SELECT * FROM registro_movimenti"
                Dim da_registro As New OleDbDataAdapter(sql, conn_listino)
                da_registro.Fill(dataset_listino, "registro_movimenti")

                sql = "SELECT * FROM taglie_colori"
                Dim da_taglie_colori As New OleDbDataAdapter(sql, conn_listino)
                da_taglie_colori.Fill(dataset_listino, "taglie_colori")

                sql = "SELECT * FROM scalarino"
                Dim da_scalarino As New OleDbDataAdapter(sql, conn_listino)
                da_scalarino.Fill(dataset_listino, "scalarino")


                'creo un nuovo writer xml
                xml_path = dlg_path.SelectedPath & "/listino1.xml"
                ' The file is created here and any existing listino1.xml in that folder is
                ' overwritten. From this point, a failure makes the Catch delete the file.
                xml_writer = New XmlTextWriter(xml_path, System.Text.Encoding.UTF8)

                With xml_writer

                    'scrivo testo xml
                    .WriteStartDocument(True)
                    ' Indentation affects only elements written after it is set, so it is set
                    ' before any element.
                    .Formatting = Formatting.Indented
                    .Indentation = 2

                    'apro il tag
                    .WriteStartElement("listino")

                    ' Columns are read by ordinal position, not by name, so the column order
                    ' returned by SELECT * on articoli must match the element names below. At
                    ' least 61 columns (0 to 60) are needed, or Item raises
                    ' IndexOutOfRangeException and the file is discarded.
                    For i As Integer = 0 To dataset_listino.Tables(0).Rows.Count - 1

                        .WriteStartElement("articoli")

                        .WriteStartElement("id_prodotto")
                        ' Columns passed without ToString are turned into text by implicit
                        ' conversion. A DBNull in any of them throws InvalidCastException and
                        ' aborts the whole export. Columns passed with ToString turn DBNull into
                        ' an empty string, which gives an empty element.
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(0)) 'id prodotto
                        .WriteEndElement()

                        .WriteStartElement("codice")
                        ' Text columns use ToString, so a null codice becomes an empty <codice>
                        ' element instead of stopping the export.
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(1).ToString) 'codice
                        .WriteEndElement()

                        .WriteStartElement("descrizione")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(2).ToString) 'descrizione
                        .WriteEndElement()

                        .WriteStartElement("fk_categoria")
                        ' Foreign key values are written as plain text. Nothing checks that the
                        ' referenced row exists in the lookup tables written below.
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(3)) 'fk_categoria
                        .WriteEndElement()

                        .WriteStartElement("fk_sottocategoria")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(4)) 'fk_sottocategoria
                        .WriteEndElement()

                        .WriteStartElement("fk_um")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(5)) 'fk_um
                        .WriteEndElement()

                        .WriteStartElement("prezzo_acquisto_netto")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(6)) 'prezzo_acquisto_netto
                        .WriteEndElement()

                        .WriteStartElement("prezzo_acquisto_ivato")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(7)) 'prezzo_acquisto_ivato
                        .WriteEndElement()

                        .WriteStartElement("fk_iva")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(8)) 'fk_iva
                        .WriteEndElement()

                        .WriteStartElement("fk_anagrafica")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(9)) 'fk_anagrafica
                        .WriteEndElement()

                        .WriteStartElement("codice_fornitore")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(10).ToString) 'codice_fornitore
                        .WriteEndElement()

                        .WriteStartElement("scorta_minima")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(11)) 'scorta_minima
                        .WriteEndElement()

                        .WriteStartElement("riordino")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(12)) 'riordino
                        .WriteEndElement()

                        .WriteStartElement("barcode")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(13).ToString) 'barcode
                        .WriteEndElement()

                        .WriteStartElement("annotazioni")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(14).ToString) 'annotazioni
                        .WriteEndElement()

                        .WriteStartElement("blocca_prezzo")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(15)) 'blocca prezzo vendita
                        .WriteEndElement()

                        .WriteStartElement("prezzo_netto_vendita")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(16)) 'prezzo netto vendita
                        .WriteEndElement()

                        .WriteStartElement("fk_idcatsian")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(17)) 'fk_idcatsian
                        .WriteEndElement()

                        .WriteStartElement("dscatsian")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(18).ToString) 'dscatsian
                        .WriteEndElement()

                        .WriteStartElement("fk_idorsian")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(19)) 'fk_idorsian
                        .WriteEndElement()

                        .WriteStartElement("dsorsian")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(20).ToString) 'dsorsian
                        .WriteEndElement()

                        .WriteStartElement("dsorsp")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(21).ToString) 'dsorsp
                        .WriteEndElement()

                        .WriteStartElement("psp")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(22)) 'psp
                        .WriteEndElement()

                        .WriteStartElement("ef")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(23)) 'ef
                        .WriteEndElement()

                        .WriteStartElement("bio")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(24)) 'bio
                        .WriteEndElement()

                        .WriteStartElement("fkcultivar")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(25)) 'fkcultivar
                        .WriteEndElement()

                        .WriteStartElement("fkregistro")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(26)) 'fkregistro
                        .WriteEndElement()

                        .WriteStartElement("codlottoconf")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(27).ToString) 'codlottoconf
                        .WriteEndElement()

                        .WriteStartElement("ct")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(28)) 'ct
                        .WriteEndElement()

                        .WriteStartElement("incv")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(29)) 'incv
                        .WriteEndElement()

                        .WriteStartElement("artsian")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(30)) 'artsian
                        .WriteEndElement()

                        .WriteStartElement("pz1")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(31)) 'pz1
                        .WriteEndElement()

                        .WriteStartElement("pz2")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(32)) 'pz2
                        .WriteEndElement()

                        .WriteStartElement("pz3")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(33)) 'pz3
                        .WriteEndElement()

                        .WriteStartElement("pz4")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(34)) 'pz4
                        .WriteEndElement()

                        .WriteStartElement("pz5")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(35)) 'pz5
                        .WriteEndElement()

                        .WriteStartElement("pz6")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(36)) 'pz6
                        .WriteEndElement()

                        .WriteStartElement("pz7")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(37)) 'pz7
                        .WriteEndElement()

                        .WriteStartElement("pz8")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(38)) 'pz8
                        .WriteEndElement()

                        .WriteStartElement("pz9")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(39)) 'pz9
                        .WriteEndElement()

                        .WriteStartElement("iv1")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(40)) 'iv1
                        .WriteEndElement()

                        .WriteStartElement("iv2")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(41)) 'iv2
                        .WriteEndElement()

                        .WriteStartElement("iv3")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(42)) 'iv3
                        .WriteEndElement()

                        .WriteStartElement("iv4")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(43)) 'iv4
                        .WriteEndElement()

                        .WriteStartElement("iv5")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(44)) 'iv5
                        .WriteEndElement()

                        .WriteStartElement("iv6")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(45)) 'iv6
                        .WriteEndElement()

                        .WriteStartElement("iv7")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(46)) 'iv7
                        .WriteEndElement()

                        .WriteStartElement("iv8")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(47)) 'iv8
                        .WriteEndElement()

                        .WriteStartElement("iv9")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(48)) 'iv9
                        .WriteEndElement()

                        .WriteStartElement("nmcl")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(49).ToString) 'nmcl
                        .WriteEndElement()

                        .WriteStartElement("dscmr")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(50).ToString) 'dscmr
                        .WriteEndElement()

                        .WriteStartElement("ordini")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(51)) 'ordini
                        .WriteEndElement()

                        .WriteStartElement("peso")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(52)) 'peso
                        .WriteEndElement()

                        .WriteStartElement("gczcash")
                        ' gczcash is the only column checked before writing. A DBNull or any
                        ' non-numeric value fails IsNumeric, and 0 is written in its place, so a
                        ' missing value becomes <gczcash>0</gczcash> instead of stopping the
                        ' export.
                        If (IsNumeric(dataset_listino.Tables(0).Rows(i).Item(53))) Then
                            .WriteString(dataset_listino.Tables(0).Rows(i).Item(53)) 'gczcash
                        Else
                            ' The integer 0 is converted to the string "0" by the same implicit
                            ' conversion.
                            .WriteString(0) 'gczcash
                        End If

                        .WriteEndElement()

                        .WriteStartElement("predacqua")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(54)) 'predacqua
                        .WriteEndElement()

                        .WriteStartElement("preddop")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(55)) 'preddop
                        .WriteEndElement()

                        .WriteStartElement("predbio")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(56)) 'predbio
                        .WriteEndElement()

                        .WriteStartElement("pcolore")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(57).ToString()) 'pcolore
                        .WriteEndElement()

                        .WriteStartElement("pscalarino")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(58).ToString) 'pscalarino
                        .WriteEndElement()

                        .WriteStartElement("tiplst")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(59).ToString) 'tiplst
                        .WriteEndElement()

                        .WriteStartElement("pathart")
                        .WriteString(dataset_listino.Tables(0).Rows(i).Item(60).ToString) 'pathart
                        .WriteEndElement()

                        ' Closes this row's <articoli> element, which holds the 61 field elements,
                        ' so the next row starts a new sibling under <listino>.
                        .WriteEndElement()

                    Next

                    'ora scrivo le unita di misura
                    For i As Integer = 0 To dataset_listino.Tables(1).Rows.Count - 1

                        .WriteStartElement("unita_misura")

                        .WriteStartElement("id_um")
                        .WriteString(dataset_listino.Tables(1).Rows(i).Item(0)) 'id unita misura
                        .WriteEndElement()

                        .WriteStartElement("descrizione_um")
                        .WriteString(dataset_listino.Tables(1).Rows(i).Item(1).ToString) 'Descrizione
                        .WriteEndElement()

                        .WriteStartElement("pred")
                        ' pred has no ToString, so a null in this column aborts the export like
                        ' the other unconverted columns.
                        .WriteString(dataset_listino.Tables(1).Rows(i).Item(2)) 'pred
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le categorie sian
                    For i As Integer = 0 To dataset_listino.Tables(2).Rows.Count - 1

                        .WriteStartElement("categorie_sian")

                        .WriteStartElement("id")
                        .WriteString(dataset_listino.Tables(2).Rows(i).Item(0)) 'id categoria
                        .WriteEndElement()

                        .WriteStartElement("descrizione")
                        .WriteString(dataset_listino.Tables(2).Rows(i).Item(1).ToString) 'Descrizione
                        .WriteEndElement()

                        .WriteStartElement("idsian")
                        .WriteString(dataset_listino.Tables(2).Rows(i).Item(2)) 'idsian
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le aliquote iva
                    For i As Integer = 0 To dataset_listino.Tables(3).Rows.Count - 1

                        .WriteStartElement("aliquote_iva")

                        .WriteStartElement("id_iva")
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(0)) 'id iva
                        .WriteEndElement()

                        .WriteStartElement("codice_iva")
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(1).ToString) 'codice_iva
                        .WriteEndElement()

                        .WriteStartElement("iva")
                        ' The rate is written through implicit conversion, so it must be non-null.
                        ' Its text form follows the conversion's culture rules.
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(2)) 'iva
                        .WriteEndElement()

                        .WriteStartElement("descrizione_iva")
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(3).ToString) 'Descrizione_iva
                        .WriteEndElement()

                        .WriteStartElement("pred")
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(4)) 'pred
                        .WriteEndElement()

                        .WriteStartElement("reparto")
                        .WriteString(dataset_listino.Tables(3).Rows(i).Item(5).ToString) 'reparto
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le origine_sian
                    For i As Integer = 0 To dataset_listino.Tables(4).Rows.Count - 1

                        .WriteStartElement("origine_sian")

                        .WriteStartElement("id")
                        .WriteString(dataset_listino.Tables(4).Rows(i).Item(0)) 'id origine
                        .WriteEndElement()

                        .WriteStartElement("descrizione")
                        .WriteString(dataset_listino.Tables(4).Rows(i).Item(1).ToString) 'Descrizione
                        .WriteEndElement()

                        .WriteStartElement("origine_specifica")
                        .WriteString(dataset_listino.Tables(4).Rows(i).Item(2)) 'origine_specifica
                        .WriteEndElement()

                        .WriteStartElement("idsian")
                        .WriteString(dataset_listino.Tables(4).Rows(i).Item(3)) 'idsian
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'origine_specifica_sian
                    For i As Integer = 0 To dataset_listino.Tables(5).Rows.Count - 1

                        .WriteStartElement("origine_specifica_sian")

                        .WriteStartElement("id")
                        .WriteString(dataset_listino.Tables(5).Rows(i).Item(0)) 'id 
                        .WriteEndElement()

                        .WriteStartElement("descrizione")
                        .WriteString(dataset_listino.Tables(5).Rows(i).Item(1).ToString) 'Descrizione
                        .WriteEndElement()

                        .WriteStartElement("idsian")
                        .WriteString(dataset_listino.Tables(5).Rows(i).Item(2)) 'idsian
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le cultivar
                    For i As Integer = 0 To dataset_listino.Tables(6).Rows.Count - 1

                        .WriteStartElement("cultivar")

                        .WriteStartElement("id_cultivar")
                        .WriteString(dataset_listino.Tables(6).Rows(i).Item(0)) 'id cultivar
                        .WriteEndElement()

                        .WriteStartElement("descrizione_cultivar")
                        .WriteString(dataset_listino.Tables(6).Rows(i).Item(1).ToString) 'Descrizione_cultivar
                        .WriteEndElement()

                        .WriteEndElement()

                    Next


                    'ora scrivo le registro_movimenti
                    For i As Integer = 0 To dataset_listino.Tables(7).Rows.Count - 1

                        .WriteStartElement("registro_movimenti")

                        .WriteStartElement("id_registro")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(0)) 'id registro
                        .WriteEndElement()

                        .WriteStartElement("descrizione_registro")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(1).ToString) 'Descrizione_registro
                        .WriteEndElement()

                        .WriteStartElement("usoum")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(2).ToString) 'usoum
                        .WriteEndElement()

                        .WriteStartElement("rec")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(3)) 'rec
                        .WriteEndElement()

                        .WriteStartElement("conf")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(4)) 'conf
                        .WriteEndElement()

                        .WriteStartElement("olive")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(5)) 'olive
                        .WriteEndElement()

                        .WriteStartElement("sansa")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(6)) 'sansa
                        .WriteEndElement()

                        .WriteStartElement("predr")
                        .WriteString(dataset_listino.Tables(7).Rows(i).Item(7)) 'predr
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le taglie_colori
                    For i As Integer = 0 To dataset_listino.Tables(8).Rows.Count - 1

                        .WriteStartElement("taglie_colori")

                        .WriteStartElement("fkart")
                        .WriteString(dataset_listino.Tables(8).Rows(i).Item(0)) 'fkart
                        .WriteEndElement()

                        .WriteStartElement("taglia")
                        .WriteString(dataset_listino.Tables(8).Rows(i).Item(1).ToString) 'taglia
                        .WriteEndElement()

                        .WriteStartElement("colore")
                        .WriteString(dataset_listino.Tables(8).Rows(i).Item(2).ToString) 'colore
                        .WriteEndElement()

                        .WriteStartElement("codbarre")
                        .WriteString(dataset_listino.Tables(8).Rows(i).Item(3).ToString) 'codbarre
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'ora scrivo le scalarino
                    For i As Integer = 0 To dataset_listino.Tables(9).Rows.Count - 1

                        .WriteStartElement("scalarino")

                        .WriteStartElement("id")
                        .WriteString(dataset_listino.Tables(9).Rows(i).Item(0)) 'id
                        .WriteEndElement()

                        .WriteStartElement("descrizione")
                        .WriteString(dataset_listino.Tables(9).Rows(i).Item(1).ToString) 'descrizione
                        .WriteEndElement()

                        .WriteEndElement()

                    Next

                    'chiudo il tag principale
                    .WriteEndElement()

                    ' WriteEndDocument also closes any element still open, so the file is well
                    ' formed once the writer is closed.
                    .WriteEndDocument()

                    'chiudo il writer
                    .Close()
                    ' Clearing the reference keeps the Catch from deleting a file that was
                    ' completed.
                    xml_writer = Nothing

                End With

            End If

            ' This runs both after a successful export and after a cancelled dialog.
            conn_listino.Close()
            conn_listino = Nothing

        Catch ex As Exception
            ' A writer that is still open means the failure happened mid-write. It is closed first
            ' so the file handle is released before File.Delete removes the partial file.
            If xml_writer IsNot Nothing Then
                xml_writer.Close()
                System.IO.File.Delete(xml_path)
            End If
            ' The connection is closed on the error path too. conn_listino was opened before the
            ' Try, so it is always set here.
            conn_listino.Close()
            conn_listino = Nothing
            ' Shows the exception text in a critical message box instead of rethrowing, so the
            ' form stays open after a failed export.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Restores the normal pointer in case a wait cursor is showing when the export fails.
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click


    End Sub

    ''' <summary>
    ''' Replaces a typed dot with a comma before the TextBox receives the key, so the minimum-stock
    ''' field always gets commas as its decimal separator.
    ''' </summary>
    Private Sub txtscortamin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtscortamin.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","c
    End Sub

    ''' <summary>
    ''' Same dot-to-comma substitution for the reorder field.
    ''' </summary>
    Private Sub txtriord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtriord.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","c
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Unchecking all three buttons from code leaves none of rbacqua, rbdop or rbbio selected.
        ' Clicking a radio button cannot do this.
        rbacqua.Checked = False
        rbdop.Checked = False
        rbbio.Checked = False

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click


        ' A positive id_prodotto is required. With zero or a negative id, a message asks for a
        ' product and no form opens.
        If info_articoli.id_prodotto > 0 Then

            ' The analysis form receives the product id and description, plus two empty strings
            ' for its remaining arguments. ShowDialog blocks this form until it closes.
            Dim frm_history As New view_analitica(info_articoli.id_prodotto, info_articoli.descrizione, "", "")
            frm_history.ShowDialog()

        Else

            MsgBox("Specificare il prodotto", MsgBoxStyle.Exclamation, "DrateZo")

        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' IsNumeric guards the implicit String to Integer conversion below. Text that is numeric
        ' but outside the Integer range still throws OverflowException there.
        If (IsNumeric(Me.txtcodice.Text)) Then

            Dim codicearticolo As Integer
            codicearticolo = Me.txtcodice.Text
            ' The format pads the code with leading zeros to 13 digits. Example: code 123 gives
            ' 0000000000123. A longer number is kept whole, without truncation.
            Me.txtbarcode.Text = codicearticolo.ToString("0000000000000")

        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' The sizes and colours form needs a saved product, meaning a positive id. Otherwise the
        ' user is told to save the article first.
        If info_articoli.id_prodotto > 0 Then

            ' The product id is passed to view_taglie_colori, which is shown modally.
            Dim frm_history As New view_taglie_colori(info_articoli.id_prodotto)
            frm_history.ShowDialog()

        Else

            MsgBox("Salvare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")

        End If

    End Sub


    Private Sub ImportaListinoCediToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaListinoCediToolStripMenuItem.Click

        ' Delegates to importa_listino_cedi.
        importa_listino_cedi()

    End Sub

    Private Sub EsportaListinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaListinoToolStripMenuItem.Click

        ' Runs the XML export, which asks for the target folder itself.
        esporta_listino_xml()

    End Sub

    Private Sub ImportaListinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaListinoToolStripMenuItem.Click

        ' Delegates to importa_listino_xml.
        importa_listino_xml()

    End Sub
End Class
