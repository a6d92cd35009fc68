' Takes a snapshot of the application's My.Settings values and writes it to an XML file by
' building a DataSet that lives only for the call, holding one table named "configura", and
' serializing that DataSet. The single method walks a fixed list of settings in a fixed order. For
' each setting it grows the table by one column and adds one row, so row N carries only the value
' of column N and every other cell in that row is DBNull. No state survives between calls, and the
' file on disk is the only result. A setting changed in memory after a call reaches the file only
' when the method runs again.
Imports System.IO

Partial Module Module1
#Region "FUNZIONI MODULO"
    ''' <summary>
    ''' Writes every listed My.Settings value into C:\dratezo_basedati\configura.xml, replacing the
    ''' previous file. The values are stored one per row of a single table, and each block below
    ''' keeps the same three steps: add the column, create a row, set that column and add the row.
    ''' </summary>
    Public Sub salva_parametri_xml1()
        ' File.Exists returns False when the C:\dratezo_basedati folder itself is missing, so the
        ' delete is skipped. The folder must already exist, or WriteXml at the end throws
        ' DirectoryNotFoundException.
        If File.Exists("C:\dratezo_basedati\configura.xml") = True Then
            ' The old file is removed before anything else runs, so an exception in any later step
            ' leaves no configura.xml on disk at all. Such a step can be a failed conversion, a
            ' duplicate column name or an I/O error in WriteXml.
            File.Delete("C:\dratezo_basedati\configura.xml")
        End If
        ' The DataSet keeps its default name, so WriteXml uses NewDataSet as the root element and
        ' writes each row as a configura element beneath it.
        Dim Ds_configura As New DataSet
        ' Once the table is added below, Dt_configura and Ds_configura.Tables("configura") refer
        ' to the same table. The blocks use both forms, and the second one looks the table up by
        ' name on every use.
        Dim Dt_configura As New DataTable("configura")
        ' Every block reuses Dr. Each NewRow call replaces it with a fresh detached row, which
        ' joins the table only at Rows.Add.
        Dim Dr As DataRow
        Ds_configura.Tables.Add(Dt_configura)
        Dim col As DataColumn
        ' Each block must add its column before it writes Dr(name), because the row indexer looks
        ' the column up by name and throws ArgumentException for a name the table does not have.
        ' Column names must also be unique, since adding a name already in the collection throws
        ' DuplicateNameException.
        col = Dt_configura.Columns.Add("cerca_anagrafica_per_codice", GetType(Boolean))
        ' When a column is added to a table that already has rows, those rows get DBNull in it,
        ' and a new row starts with DBNull everywhere until one cell is set. After the second
        ' block, for example, row 0 holds (cerca_anagrafica_per_codice value, DBNull) and row 1
        ' holds (DBNull, cerca_anagrafica_per_denominazione value). WriteXml leaves DBNull cells
        ' out, so each configura element carries at most one child element.
        Dr = Ds_configura.Tables("configura").NewRow
        ' The row indexer converts the setting value to the column's declared type, here Boolean.
        ' A value that cannot be stored in that type makes the indexer throw ArgumentException.
        Dr("cerca_anagrafica_per_codice") = My.Settings.cerca_anagrafica_per_codice
        ' Rows.Add appends, so elements appear in the file in block order. Code that reads the
        ' file by position instead of by element name depends on that order staying the same.
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_anagrafica_per_denominazione", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_anagrafica_per_denominazione") = My.Settings.cerca_anagrafica_per_denominazione
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_anagrafica_per_citta", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_anagrafica_per_citta") = My.Settings.cerca_anagrafica_per_citta
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The three voci_anagrafica flags are separate Boolean columns, each with its own row. The
        ' file keeps whatever combination of values the settings hold at the time of the call.
        col = Dt_configura.Columns.Add("voci_anagrafica_che_iniziano", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_anagrafica_che_iniziano") = My.Settings.voci_anagrafica_che_iniziano
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_anagrafica_che_contengono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_anagrafica_che_contengono") = My.Settings.voci_anagrafica_che_contengono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_anagrafica_che_finiscono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_anagrafica_che_finiscono") = My.Settings.voci_anagrafica_che_finiscono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' clienti, fornitori and entrambi are likewise three independent Boolean rows, and no
        ' combination of them is rejected here.
        col = Dt_configura.Columns.Add("clienti", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clienti") = My.Settings.clienti
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("fornitori", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("fornitori") = My.Settings.fornitori
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("entrambi", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("entrambi") = My.Settings.entrambi
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The cerca_articolo blocks follow the anagrafica pattern exactly. WriteXml writes Boolean
        ' cells as the lowercase text true or false.
        col = Dt_configura.Columns.Add("cerca_articolo_per_codice", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_articolo_per_codice") = My.Settings.cerca_articolo_per_codice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_articolo_per_descrizione", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_articolo_per_descrizione") = My.Settings.cerca_articolo_per_descrizione
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_articolo_per_barcode", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_articolo_per_barcode") = My.Settings.cerca_articolo_per_barcode
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_articolo_che_iniziano", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_articolo_che_iniziano") = My.Settings.voci_articolo_che_iniziano
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_articolo_che_contengono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_articolo_che_contengono") = My.Settings.voci_articolo_che_contengono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_articolo_finiscono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_articolo_finiscono") = My.Settings.voci_articolo_finiscono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' This is the first non-Boolean column, an Integer written as plain digits. The file does
        ' not record that the element is an Integer, because no schema is written. A reader gets
        ' text unless it supplies its own schema or converts the value.
        col = Dt_configura.Columns.Add("anno_esercizio_incorso", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("anno_esercizio_incorso") = My.Settings.anno_esercizio_incorso
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The three voci_lotti columns return to the Boolean pattern, one value per row.
        col = Dt_configura.Columns.Add("voci_lotti_iniziano", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_lotti_iniziano") = My.Settings.voci_lotti_iniziano
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_lotti_contengono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_lotti_contengono") = My.Settings.voci_lotti_contengono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_lotti_finiscono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_lotti_finiscono") = My.Settings.voci_lotti_finiscono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' path_db is a String column. The XML writer escapes characters such as &, < and > in
        ' element content, so a path containing them still produces well-formed XML.
        col = Dt_configura.Columns.Add("path_db", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("path_db") = My.Settings.path_db
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("trasportatori", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("trasportatori") = My.Settings.trasportatori
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The cerca_citta_com and voci_citta_com columns are six more Booleans in the same
        ' one-column, one-row shape.
        col = Dt_configura.Columns.Add("cerca_citta_com_cap", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_citta_com_cap") = My.Settings.cerca_citta_com_cap
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_citta_com_citta", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_citta_com_citta") = My.Settings.cerca_citta_com_citta
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_citta_com_prov", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_citta_com_prov") = My.Settings.cerca_citta_com_prov
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_citta_com_iniziano", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_citta_com_iniziano") = My.Settings.voci_citta_com_iniziano
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_citta_com_contengono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_citta_com_contengono") = My.Settings.voci_citta_com_contengono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("voci_citta_com_finiscono", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("voci_citta_com_finiscono") = My.Settings.voci_citta_com_finiscono
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' cerca_anagrafica_per_piva and cerca_anagrafica_per_cf sit here in the sequence, away
        ' from the other cerca_anagrafica columns. Their rows therefore appear at this position in
        ' the file, not beside the earlier ones.
        col = Dt_configura.Columns.Add("cerca_anagrafica_per_piva", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_anagrafica_per_piva") = My.Settings.cerca_anagrafica_per_piva
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cerca_anagrafica_per_cf", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cerca_anagrafica_per_cf") = My.Settings.cerca_anagrafica_per_cf
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' path is a String column separate from path_db above. Both exist side by side in the
        ' table, and each gets its own row and element.
        col = Dt_configura.Columns.Add("path", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("path") = My.Settings.path
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The ns_ columns from here through ns_climbdoc are all Boolean, each using the same
        ' add-column, new-row, set and add-row steps. A new setting is added by writing another
        ' four-line block in the same shape with a name not yet used.
        col = Dt_configura.Columns.Add("ns_clnop", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clnop") = My.Settings.ns_clnop
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_cltpdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_cltpdoc") = My.Settings.ns_cltpdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clmagdst", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clmagdst") = My.Settings.ns_clmagdst
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clcomm", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clcomm") = My.Settings.ns_clcomm
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_cltp", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_cltp") = My.Settings.ns_cltp
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clannt", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clannt") = My.Settings.ns_clannt
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clrec", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clrec") = My.Settings.ns_clrec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_cllt", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_cllt") = My.Settings.ns_cllt
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clgcp", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clgcp") = My.Settings.ns_clgcp
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clgcd", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clgcd") = My.Settings.ns_clgcd
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clum", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clum") = My.Settings.ns_clum
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clnt", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clnt") = My.Settings.ns_clnt
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clltdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clltdoc") = My.Settings.ns_clltdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clrecdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clrecdoc") = My.Settings.ns_clrecdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_cllrddoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_cllrddoc") = My.Settings.ns_cllrddoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clantdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clantdoc") = My.Settings.ns_clantdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clcausdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clcausdoc") = My.Settings.ns_clcausdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_climbdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_climbdoc") = My.Settings.ns_climbdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' pred_um_lotto and pred_um_rec interrupt the Boolean run with two String columns, and the
        ' ns_ Booleans resume after them.
        col = Dt_configura.Columns.Add("pred_um_lotto", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("pred_um_lotto") = My.Settings.pred_um_lotto
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("pred_um_rec", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("pred_um_rec") = My.Settings.pred_um_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clnopg", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clnopg") = My.Settings.ns_clnopg
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clpz", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clpz") = My.Settings.ns_clpz
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clpspr", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clpspr") = My.Settings.ns_clpspr
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clef", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clef") = My.Settings.ns_clef
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clbio", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clbio") = My.Settings.ns_clbio
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clctz", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clctz") = My.Settings.ns_clctz
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clincv", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clincv") = My.Settings.ns_clincv
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clreg", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clreg") = My.Settings.ns_clreg
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_cltipo", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_cltipo") = My.Settings.ns_cltipo
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("ns_clpedane", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ns_clpedane") = My.Settings.ns_clpedane
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' dimensione_font is an Integer column. Like the other Integer cells, it is written in
        ' invariant-culture digits with no grouping separators.
        col = Dt_configura.Columns.Add("dimensione_font", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("dimensione_font") = My.Settings.dimensione_font
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' nome_etichettatrice is stored as String, so its text goes into the element unchanged
        ' apart from XML escaping.
        col = Dt_configura.Columns.Add("nome_etichettatrice", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nome_etichettatrice") = My.Settings.nome_etichettatrice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("dimfont_etichettatrice", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("dimfont_etichettatrice") = My.Settings.dimfont_etichettatrice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' margine_sx_etichettatrice and top_etichettatrice are Double columns. WriteXml formats
        ' them with XmlConvert, so the decimal separator in the file is a dot whatever the
        ' machine's regional settings: 2.5, not 2,5.
        col = Dt_configura.Columns.Add("margine_sx_etichettatrice", GetType(Double))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("margine_sx_etichettatrice") = My.Settings.margine_sx_etichettatrice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("top_etichettatrice", GetType(Double))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("top_etichettatrice") = My.Settings.top_etichettatrice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' interlinea_etichettatrice and dimfont_etichettatrice are Integer columns, unlike the two
        ' Double columns between them.
        col = Dt_configura.Columns.Add("interlinea_etichettatrice", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("interlinea_etichettatrice") = My.Settings.interlinea_etichettatrice
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' dsscdoc is a String column stored as plain text.
        col = Dt_configura.Columns.Add("dsscdoc", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("dsscdoc") = My.Settings.dsscdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The eleven *_rec columns from clrec_rec to clpos_rec are all Integer, each again in its
        ' own row.
        col = Dt_configura.Columns.Add("clrec_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clrec_rec") = My.Settings.clrec_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clarticolo_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clarticolo_rec") = My.Settings.clarticolo_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cltipologia_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cltipologia_rec") = My.Settings.cltipologia_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clannata_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clannata_rec") = My.Settings.clannata_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clcapacita_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clcapacita_rec") = My.Settings.clcapacita_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cldisp_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cldisp_rec") = My.Settings.cldisp_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("cluop_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("cluop_rec") = My.Settings.cluop_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clgiac_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clgiac_rec") = My.Settings.clgiac_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clum_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clum_rec") = My.Settings.clum_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clerrore_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clerrore_rec") = My.Settings.clerrore_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("clpos_rec", GetType(Integer))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("clpos_rec") = My.Settings.clpos_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The six nscl_ columns, with an underscore, are Boolean. They are distinct from the
        ' nsclcausale-style columns further down, whose names have no underscore, and the file
        ' keeps both groups as separate elements.
        col = Dt_configura.Columns.Add("nscl_pza", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_pza") = My.Settings.nscl_pza
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscl_pzord", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_pzord") = My.Settings.nscl_pzord
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscl_pzut", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_pzut") = My.Settings.nscl_pzut
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscl_nt", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_nt") = My.Settings.nscl_nt
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscl_colli", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_colli") = My.Settings.nscl_colli
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscl_utperc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscl_utperc") = My.Settings.nscl_utperc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' These two visualizza Booleans are followed by a String column with a similar name, so
        ' the three do not share one type.
        col = Dt_configura.Columns.Add("visualizza_movimenti_rec", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("visualizza_movimenti_rec") = My.Settings.visualizza_movimenti_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("visualizza_giacenza_movimenti_rec", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("visualizza_giacenza_movimenti_rec") = My.Settings.visualizza_giacenza_movimenti_rec
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The column is String, so the setting is stored as text and this method does no parsing
        ' or formatting of it.
        col = Dt_configura.Columns.Add("visualizza_movimenti_dal", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("visualizza_movimenti_dal") = My.Settings.visualizza_movimenti_dal
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' nsclcausale through nsclposz are six more Boolean columns, each in its own row.
        col = Dt_configura.Columns.Add("nsclcausale", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nsclcausale") = My.Settings.nsclcausale
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nsclpos", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nsclpos") = My.Settings.nsclpos
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nsclcolli", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nsclcolli") = My.Settings.nsclcolli
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscltarga", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscltarga") = My.Settings.nscltarga
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nsclntrg", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nsclntrg") = My.Settings.nsclntrg
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nsclposz", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nsclposz") = My.Settings.nsclposz
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' versione is a String column, written like the other text values.
        col = Dt_configura.Columns.Add("versione", GetType(String))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("versione") = My.Settings.versione
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' Column name and setting name differ here. The column is ordperanno, but the value comes
        ' from My.Settings.orperanno, so code reading the file must look for the element
        ' ordperanno.
        col = Dt_configura.Columns.Add("ordperanno", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("ordperanno") = My.Settings.orperanno
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The names differ here too: the element is nscltot, while the value comes from
        ' My.Settings.nscltotale.
        col = Dt_configura.Columns.Add("nscltot", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscltot") = My.Settings.nscltotale
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nscltotsaldo", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nscltotsaldo") = My.Settings.nscltotsaldo
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("accorciaang", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("accorciaang") = My.Settings.accorciaang
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("accorcianom", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("accorcianom") = My.Settings.accorcianom
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' The nasc columns through nasccodcollidoc are the last four Booleans. A block added after
        ' them must still come before WriteXml below, because nothing added after the write
        ' reaches the file.
        col = Dt_configura.Columns.Add("nasccolpagprod", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nasccolpagprod") = My.Settings.nasccolpagprod
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nasccoddoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nasccoddoc") = My.Settings.nasccoddoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nasccodumdoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nasccodumdoc") = My.Settings.nasccodumdoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        col = Dt_configura.Columns.Add("nasccodcollidoc", GetType(Boolean))
        Dr = Ds_configura.Tables("configura").NewRow
        Dr("nasccodcollidoc") = My.Settings.nasccodcollidoc
        Ds_configura.Tables("configura").Rows.Add(Dr)
        ' At this point the table holds 103 columns and 103 rows, one of each per block.
        ' WriteXml(String) uses XmlWriteMode.IgnoreSchema, so only the data goes into the file,
        ' not the column types. It creates or overwrites the file and closes it before returning.
        Ds_configura.WriteXml("C:\dratezo_basedati\configura.xml")
        ' The file is already closed here. Clearing the variable only drops the local reference to
        ' the DataSet, which goes out of scope at End Sub anyway.
        Ds_configura = Nothing
    End Sub

#End Region

End Module
