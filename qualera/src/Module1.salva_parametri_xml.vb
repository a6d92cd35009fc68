Imports System.Data.OleDb
Imports System.IO
Partial Module Module1
    ''' <summary>
    ''' Writes every preference as one table to C:\dratezo_basedati\configura.xml, after saving the
    ''' previous file as configuraCopia.xml. Each setting gets its own column and its own row, so
    ''' the table ends with as many rows as columns, and each row holds a value only in its own
    ''' column.
    ''' </summary>
    Public Sub salva_parametri_xml()
        ' With no earlier file, the backup is skipped and the existing configuraCopia.xml is left
        ' as it is. If the folder itself is missing, nothing here creates it, and the WriteXml at
        ' the end throws.
        If System.IO.File.Exists("C:\dratezo_basedati\configura.xml") Then
            ' The copy comes before the delete, so a failed copy throws here and the current
            ' configura.xml is kept.
            FileCopy("C:\dratezo_basedati\configura.xml", "C:\dratezo_basedati\configuraCopia.xml")
            ' From here until WriteXml finishes, configura.xml does not exist. If any later step
            ' throws, for example a value that cannot be stored in its column, the earlier
            ' settings survive only in configuraCopia.xml.
            File.Delete("C:\dratezo_basedati\configura.xml")
        End If
        ' The DataSet keeps its default name, so the XML root element is NewDataSet.
        Dim ds As New DataSet()
        ' The table name becomes the element name of every row, and each step below finds the
        ' table again with ds.Tables("configura"). If this name changes and those lookups do not,
        ' they return Nothing and the first NewRow throws.
        Dim dt As DataTable = ds.Tables.Add("configura")
        ' row is reused by every step below. After Rows.Add the table holds the row, so pointing
        ' row at the next NewRow leaves the added one in place. Each step has to call NewRow
        ' again, because adding a DataRow that already belongs to the table throws
        ' ArgumentException.
        Dim row As DataRow

        ' Each step follows the same pattern: add a typed column, create a row, set only that
        ' column, then add the row. Columns.Add throws DuplicateNameException for a name already
        ' in the table, so each key can appear only once.
        Dim column As DataColumn = dt.Columns.Add("cerca_anagrafica_per_codice", Type.GetType("System.Boolean"))
        ' NewRow builds the row with all columns added so far, and every field except the one set
        ' next stays DBNull. For example, after the first three settings the table is 3 rows by 3
        ' columns with values only on the diagonal. WriteXml leaves out DBNull fields, so each
        ' configura element in the file has exactly one child element.
        row = ds.Tables("configura").NewRow()
        ' The row indexer finds the column by the name it is given. A name that no Columns.Add
        ' call has created makes it throw ArgumentException, so within each step the string passed
        ' to Columns.Add and the string passed to the indexer have to be the same key.
        row("cerca_anagrafica_per_codice") = My.Settings.cerca_anagrafica_per_codice
        ' Rows added earlier also gain each new column, with DBNull in it. Adding this row later
        ' would not change what is written.
        ds.Tables("configura").Rows.Add(row)

        ' Each column is added just before the row that carries its value, so a row's position in
        ' the file matches its column's position. This second column goes with the second
        ' configura element, and so on to the last key.
        column = dt.Columns.Add("cerca_anagrafica_per_denominazione", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        ' The value is read from My.Settings at the moment this line runs, so the file records the
        ' in-memory settings as they are when salva_parametri_xml is called.
        row("cerca_anagrafica_per_denominazione") = My.Settings.cerca_anagrafica_per_denominazione
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("cerca_anagrafica_per_citta", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        ' A False flag is still a value, so its row is written with the text false. Only DBNull
        ' fields are left out, which means a flag saved as false and a key absent from the file
        ' can be told apart.
        row("cerca_anagrafica_per_citta") = My.Settings.cerca_anagrafica_per_citta
        ds.Tables("configura").Rows.Add(row)

        ' The three voci_anagrafica flags are saved as three separate Boolean columns. Nothing
        ' here checks how many of them are true, so the file keeps whatever combination the
        ' settings hold, all three false included.
        column = dt.Columns.Add("voci_anagrafica_che_iniziano", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_anagrafica_che_iniziano") = My.Settings.voci_anagrafica_che_iniziano
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("voci_anagrafica_che_contengono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_anagrafica_che_contengono") = My.Settings.voci_anagrafica_che_contengono
        ds.Tables("configura").Rows.Add(row)
        ' For example, with iniziano false, contengono true and finiscono false, the file gets
        ' three consecutive configura elements holding false, true and false, in that order.
        column = dt.Columns.Add("voci_anagrafica_che_finiscono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_anagrafica_che_finiscono") = My.Settings.voci_anagrafica_che_finiscono
        ds.Tables("configura").Rows.Add(row)
        ' clienti, fornitori and entrambi are also written one by one with no check between them.
        ' A combination such as clienti and entrambi both true is saved exactly as the settings
        ' hold it.
        column = dt.Columns.Add("clienti", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("clienti") = My.Settings.clienti
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("fornitori", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("fornitori") = My.Settings.fornitori
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("entrambi", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("entrambi") = My.Settings.entrambi
        ds.Tables("configura").Rows.Add(row)


        '_______________________________________ANAGRAFICA

        '_______________________________________ARTICOLO
        column = dt.Columns.Add("cerca_articolo_per_codice", Type.GetType("System.Boolean"))
        ' The article search flags use the same scheme as the anagrafica ones. Three
        ' cerca_articolo columns come first, then three voci_articolo columns, and each is filled
        ' from the setting of the same name.
        row = ds.Tables("configura").NewRow()
        row("cerca_articolo_per_codice") = My.Settings.cerca_articolo_per_codice
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cerca_articolo_per_descrizione", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_articolo_per_descrizione") = My.Settings.cerca_articolo_per_descrizione
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cerca_articolo_per_barcode", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_articolo_per_barcode") = My.Settings.cerca_articolo_per_barcode
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("voci_articolo_che_iniziano", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_articolo_che_iniziano") = My.Settings.voci_articolo_che_iniziano
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("voci_articolo_che_contengono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_articolo_che_contengono") = My.Settings.voci_articolo_che_contengono
        ds.Tables("configura").Rows.Add(row)
        ' This key is voci_articolo_finiscono, without the che that the two keys before it carry.
        ' The column, the indexer and the setting all use that same spelling, so the written
        ' element does too.
        column = dt.Columns.Add("voci_articolo_finiscono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_articolo_finiscono") = My.Settings.voci_articolo_finiscono
        ds.Tables("configura").Rows.Add(row)

        '_______________________________________ARTICOLO
        column = dt.Columns.Add("anno_esercizio_incorso", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        ' Assigning into a typed column converts the value to the column's type. When that
        ' conversion fails, the assignment throws ArgumentException and WriteXml is never reached.
        row("anno_esercizio_incorso") = My.Settings.anno_esercizio_incorso
        ds.Tables("configura").Rows.Add(row)
        ' voci_lotti_iniziano, voci_lotti_contengono and voci_lotti_finiscono are three more
        ' independent Boolean flags. As with the other groups, none of them is checked against the
        ' others.
        column = dt.Columns.Add("voci_lotti_iniziano", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_lotti_iniziano") = My.Settings.voci_lotti_iniziano
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("voci_lotti_contengono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_lotti_contengono") = My.Settings.voci_lotti_contengono
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("voci_lotti_finiscono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_lotti_finiscono") = My.Settings.voci_lotti_finiscono
        ds.Tables("configura").Rows.Add(row)
        ' String columns are written as element text exactly as the setting holds it. No path in
        ' it is checked or normalised here.
        column = dt.Columns.Add("path_db", Type.GetType("System.String"))
        ' An empty path_db is still saved as an element with no text, so the key stays present in
        ' the file even when the setting is blank.
        row = ds.Tables("configura").NewRow()
        row("path_db") = My.Settings.path_db
        ds.Tables("configura").Rows.Add(row)


        ' trasportatori is a Boolean placed between path_db and the city flags. Counting from the
        ' first key, its row is the 21st configura element in the file.
        column = dt.Columns.Add("trasportatori", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("trasportatori") = My.Settings.trasportatori
        ds.Tables("configura").Rows.Add(row)
        ' The three cerca_citta_com flags are written like the anagrafica and articolo search
        ' flags, each as its own Boolean, with no check on how many are true.
        column = dt.Columns.Add("cerca_citta_com_cap", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_citta_com_cap") = My.Settings.cerca_citta_com_cap
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cerca_citta_com_citta", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_citta_com_citta") = My.Settings.cerca_citta_com_citta
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cerca_citta_com_prov", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_citta_com_prov") = My.Settings.cerca_citta_com_prov
        ds.Tables("configura").Rows.Add(row)

        ' The voci_citta_com flags are the fourth voci trio, after the anagrafica, articolo and
        ' lotti ones. Every trio is written in the same order: iniziano, contengono, finiscono.
        column = dt.Columns.Add("voci_citta_com_iniziano", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_citta_com_iniziano") = My.Settings.voci_citta_com_iniziano
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("voci_citta_com_contengono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_citta_com_contengono") = My.Settings.voci_citta_com_contengono
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("voci_citta_com_finiscono", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("voci_citta_com_finiscono") = My.Settings.voci_citta_com_finiscono
        ds.Tables("configura").Rows.Add(row)

        '_________________________________________
        column = dt.Columns.Add("cerca_anagrafica_per_piva", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_anagrafica_per_piva") = My.Settings.cerca_anagrafica_per_piva
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cerca_anagrafica_per_cf", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("cerca_anagrafica_per_cf") = My.Settings.cerca_anagrafica_per_cf
        ds.Tables("configura").Rows.Add(row)

        ' path is a separate key from path_db. Each is written from its own setting.
        column = dt.Columns.Add("path", Type.GetType("System.String"))
        ' path is a String column whose row is the 30th. Its text is written unchanged, and an
        ' empty value gives an empty element, not a missing one.
        row = ds.Tables("configura").NewRow()
        row("path") = My.Settings.path
        ds.Tables("configura").Rows.Add(row)

        '______________________________________________________________________
        '________________________SEZIONE NS

        '*****************MAGAZZINO
        column = dt.Columns.Add("ns_clnop", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clnop") = My.Settings.ns_clnop
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_cltpdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_cltpdoc") = My.Settings.ns_cltpdoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_clmagdst", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clmagdst") = My.Settings.ns_clmagdst
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_clcomm", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clcomm") = My.Settings.ns_clcomm
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_cltp", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_cltp") = My.Settings.ns_cltp
        ds.Tables("configura").Rows.Add(row)

        ' ns_clrec is a Boolean flag. It is a different column from the Int32 clrec_rec written
        ' further down, and the two never share a row.
        column = dt.Columns.Add("ns_clannt", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clannt") = My.Settings.ns_clannt
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_clrec", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clrec") = My.Settings.ns_clrec
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_cllt", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_cllt") = My.Settings.ns_cllt
        ds.Tables("configura").Rows.Add(row)

        ' ns_clgcp and ns_clgcd differ only in their last letter. Once both columns exist, the
        ' indexer accepts either name. If the next step used ns_clgcp in its indexer, it would
        ' fill the wrong column of its row without raising any error.
        column = dt.Columns.Add("ns_clgcp", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clgcp") = My.Settings.ns_clgcp
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clgcd", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clgcd") = My.Settings.ns_clgcd
        ds.Tables("configura").Rows.Add(row)

        ' ns_clum is a Boolean here. clum_rec further down is an Int32 column, so the two keys
        ' carry different kinds of values even though the names overlap.
        column = dt.Columns.Add("ns_clum", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clum") = My.Settings.ns_clum
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("ns_clnt", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clnt") = My.Settings.ns_clnt
        ds.Tables("configura").Rows.Add(row)



        ' ns_clltdoc starts a run of ns_cl keys ending in doc that continues to ns_climbdoc. Each
        ' is a Boolean column distinct from the shorter names above, such as ns_cllt and ns_clrec.
        column = dt.Columns.Add("ns_clltdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clltdoc") = My.Settings.ns_clltdoc
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("ns_clrecdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clrecdoc") = My.Settings.ns_clrecdoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("ns_cllrddoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_cllrddoc") = My.Settings.ns_cllrddoc
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clantdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clantdoc") = My.Settings.ns_clantdoc
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("ns_clcausdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clcausdoc") = My.Settings.ns_clcausdoc
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_climbdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_climbdoc") = My.Settings.ns_climbdoc
        ds.Tables("configura").Rows.Add(row)

        '*****************MAGAZZINO

        '*****************PRIMANOTA

        '*****************PRIMANOTA
        column = dt.Columns.Add("pred_um_lotto", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("pred_um_lotto") = My.Settings.pred_um_lotto
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("pred_um_rec", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("pred_um_rec") = My.Settings.pred_um_rec
        ds.Tables("configura").Rows.Add(row)

        ' ns_clnopg starts a second ns_ block. It and the nine keys after it, up to ns_clpedane,
        ' make 10 more Boolean columns.
        column = dt.Columns.Add("ns_clnopg", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clnopg") = My.Settings.ns_clnopg
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clpz", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clpz") = My.Settings.ns_clpz
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clpspr", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clpspr") = My.Settings.ns_clpspr
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clef", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clef") = My.Settings.ns_clef
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clbio", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clbio") = My.Settings.ns_clbio
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clctz", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clctz") = My.Settings.ns_clctz
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clincv", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clincv") = My.Settings.ns_clincv
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_clreg", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clreg") = My.Settings.ns_clreg
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("ns_cltipo", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_cltipo") = My.Settings.ns_cltipo
        ds.Tables("configura").Rows.Add(row)

        ' ns_clpedane closes the second ns_ block as the 60th row, so dimensione_font below
        ' becomes the 61st configura element.
        column = dt.Columns.Add("ns_clpedane", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("ns_clpedane") = My.Settings.ns_clpedane
        ds.Tables("configura").Rows.Add(row)



        '*****************PRIMANOTA


        '333333333333333333333333333FINE NS
        column = dt.Columns.Add("dimensione_font", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("dimensione_font") = My.Settings.dimensione_font
        ds.Tables("configura").Rows.Add(row)

        '_________________________________________ETICHETTATRICE
        column = dt.Columns.Add("nome_etichettatrice", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("nome_etichettatrice") = My.Settings.nome_etichettatrice
        ds.Tables("configura").Rows.Add(row)
        ' dimfont_etichettatrice is a separate Int32 key from dimensione_font. Each is filled from
        ' its own setting, so changing one does not change the other in the file.
        column = dt.Columns.Add("dimfont_etichettatrice", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("dimfont_etichettatrice") = My.Settings.dimfont_etichettatrice
        ds.Tables("configura").Rows.Add(row)
        ' WriteXml formats Double with invariant culture, so a margin of 2.5 is written as 2.5 and
        ' never as 2,5, whatever the regional settings of the machine.
        column = dt.Columns.Add("margine_sx_etichettatrice", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("margine_sx_etichettatrice") = My.Settings.margine_sx_etichettatrice
        ds.Tables("configura").Rows.Add(row)
        ' A whole-number Double is written without a decimal point. For example, a
        ' top_etichettatrice of 3 appears in the file as 3, and a value of 3.75 appears as 3.75.
        column = dt.Columns.Add("top_etichettatrice", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("top_etichettatrice") = My.Settings.top_etichettatrice
        ds.Tables("configura").Rows.Add(row)
        ' interlinea_etichettatrice is Int32, while the two margins before it are Double. A value
        ' assigned here is therefore converted to a whole number before it is written.
        column = dt.Columns.Add("interlinea_etichettatrice", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("interlinea_etichettatrice") = My.Settings.interlinea_etichettatrice
        ds.Tables("configura").Rows.Add(row)

        ' dsscdoc is a String column saved between the label-printer keys and the cl..._rec block.
        column = dt.Columns.Add("dsscdoc", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("dsscdoc") = My.Settings.dsscdoc
        ds.Tables("configura").Rows.Add(row)
        '_________________________________________ETICHETTATRICE

        column = dt.Columns.Add("clrec_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clrec_rec") = My.Settings.clrec_rec
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("clarticolo_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clarticolo_rec") = My.Settings.clarticolo_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cltipologia_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("cltipologia_rec") = My.Settings.cltipologia_rec
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("clannata_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clannata_rec") = My.Settings.clannata_rec
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("clcapacita_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clcapacita_rec") = My.Settings.clcapacita_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cldisp_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("cldisp_rec") = My.Settings.cldisp_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("cluop_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("cluop_rec") = My.Settings.cluop_rec
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("clgiac_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clgiac_rec") = My.Settings.clgiac_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("clum_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clum_rec") = My.Settings.clum_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("clerrore_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clerrore_rec") = My.Settings.clerrore_rec
        ds.Tables("configura").Rows.Add(row)
        ' clpos_rec is the last Int32 column of this run. It is distinct from the Boolean nsclpos
        ' written later.
        column = dt.Columns.Add("clpos_rec", Type.GetType("System.Int32"))
        row = ds.Tables("configura").NewRow()
        row("clpos_rec") = My.Settings.clpos_rec
        ds.Tables("configura").Rows.Add(row)

        ' The nscl_ group has six Boolean columns, nscl_pza through nscl_utperc. nscl_colli here
        ' and nsclcolli further down are different keys, and both are written.
        column = dt.Columns.Add("nscl_pza", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_pza") = My.Settings.nscl_pza
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscl_pzord", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_pzord") = My.Settings.nscl_pzord
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscl_pzut", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_pzut") = My.Settings.nscl_pzut
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscl_nt", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_nt") = My.Settings.nscl_nt
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscl_colli", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_colli") = My.Settings.nscl_colli
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscl_utperc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscl_utperc") = My.Settings.nscl_utperc
        ds.Tables("configura").Rows.Add(row)

        ' visualizza_movimenti_rec and visualizza_giacenza_movimenti_rec are Booleans. The related
        ' visualizza_movimenti_dal that follows is stored as text, not as a flag.
        column = dt.Columns.Add("visualizza_movimenti_rec", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("visualizza_movimenti_rec") = My.Settings.visualizza_movimenti_rec
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("visualizza_giacenza_movimenti_rec", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("visualizza_giacenza_movimenti_rec") = My.Settings.visualizza_giacenza_movimenti_rec
        ds.Tables("configura").Rows.Add(row)
        ' This is kept as a String column, so a date is saved in whatever text form the setting
        ' already has. It is not converted to a date format.
        column = dt.Columns.Add("visualizza_movimenti_dal", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("visualizza_movimenti_dal") = My.Settings.visualizza_movimenti_dal
        ds.Tables("configura").Rows.Add(row)

        ' nsclcausale starts a group of six Boolean keys without an underscore, running from
        ' nsclcausale to nsclposz. They are separate columns from the nscl_ keys above, even where
        ' the rest of the name matches.
        column = dt.Columns.Add("nsclcausale", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nsclcausale") = My.Settings.nsclcausale
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nsclpos", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nsclpos") = My.Settings.nsclpos
        ds.Tables("configura").Rows.Add(row)


        column = dt.Columns.Add("nsclcolli", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nsclcolli") = My.Settings.nsclcolli
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscltarga", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscltarga") = My.Settings.nscltarga
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nsclntrg", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nsclntrg") = My.Settings.nsclntrg
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nsclposz", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nsclposz") = My.Settings.nsclposz
        ds.Tables("configura").Rows.Add(row)
        ' versione is saved as free text, like every other String column here.
        column = dt.Columns.Add("versione", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("versione") = My.Settings.versione
        ds.Tables("configura").Rows.Add(row)

        ' The lg* columns are Double, so the same invariant decimal format applies to all of them.
        column = dt.Columns.Add("lgnop", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgnop") = My.Settings.lgnop
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgnopsian", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgnopsian") = My.Settings.lgnopsian
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgdtop", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgdtop") = My.Settings.lgdtop
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgcausale", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgcausale") = My.Settings.lgcausale
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgtipodoc", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgtipodoc") = My.Settings.lgtipodoc
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("lgmagdest", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        ' The column lgmagdest is filled from the setting lgmagdesr, whose name differs in its
        ' last letter. The element written to the file is named lgmagdest, so the file key and the
        ' setting it came from do not share a name.
        row("lgmagdest") = My.Settings.lgmagdesr
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("lgndoc", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgndoc") = My.Settings.lgndoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgndtdoc", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        ' Here too the key and its source differ. The column and element are lgndtdoc, while the
        ' value is read from the setting lgdtdoc.
        row("lgndtdoc") = My.Settings.lgdtdoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgsg", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgsg") = My.Settings.lgsg
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("lgart", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgart") = My.Settings.lgart
        ds.Tables("configura").Rows.Add(row)
        ' lgtp is the last of the 11 Double lg keys, which start at lgnop. The column after it
        ' returns to Boolean.
        column = dt.Columns.Add("lgtp", Type.GetType("System.Double"))
        row = ds.Tables("configura").NewRow()
        row("lgtp") = My.Settings.lgtp
        ds.Tables("configura").Rows.Add(row)
        ' orperanno is a Boolean column placed right after the Double lg keys. Its value is
        ' written as true or false, not as a number.
        column = dt.Columns.Add("orperanno", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("orperanno") = My.Settings.orperanno
        ds.Tables("configura").Rows.Add(row)

        ' Every save writes letterafe as an empty string, whatever any setting holds. Its element
        ' is written empty instead of being left out, because the value is "" and not DBNull.
        column = dt.Columns.Add("letterafe", Type.GetType("System.String"))
        row = ds.Tables("configura").NewRow()
        row("letterafe") = ""
        ds.Tables("configura").Rows.Add(row)

        ' nscltotale and nscltotsaldo are separate Boolean keys. Booleans are written as lowercase
        ' true or false.
        column = dt.Columns.Add("nscltotale", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscltotale") = My.Settings.nscltotale
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nscltotsaldo", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nscltotsaldo") = My.Settings.nscltotsaldo
        ds.Tables("configura").Rows.Add(row)


        ' accorciaang and accorcianom are two independent Boolean keys, each read from its own
        ' setting.
        column = dt.Columns.Add("accorciaang", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("accorciaang") = My.Settings.accorciaang
        ds.Tables("configura").Rows.Add(row)

        column = dt.Columns.Add("accorcianom", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("accorcianom") = My.Settings.accorcianom
        ds.Tables("configura").Rows.Add(row)

        ' nasccolpagprod and the three nasccod keys after it are the last values taken from
        ' My.Settings. They are lowercase keys and differ from the capitalised NascCol keys that
        ' follow.
        column = dt.Columns.Add("nasccolpagprod", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nasccolpagprod") = My.Settings.nasccolpagprod
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nasccoddoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nasccoddoc") = My.Settings.nasccoddoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nasccodumdoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nasccodumdoc") = My.Settings.nasccodumdoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("nasccodcollidoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("nasccodcollidoc") = My.Settings.nasccodcollidoc
        ds.Tables("configura").Rows.Add(row)
        ' From here down the values come from members of the module named as the columns are, not
        ' from My.Settings. The file records what those members hold when this runs.
        column = dt.Columns.Add("NascColBarcodeDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        ' NascColBarcodeDoc is read when this line runs. A change made to that member after
        ' salva_parametri_xml returns is not in the file until the next call.
        row("NascColBarcodeDoc") = NascColBarcodeDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColColoreTagliaDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColColoreTagliaDoc") = NascColColoreTagliaDoc
        ds.Tables("configura").Rows.Add(row)
        ' Element names in XML are case-sensitive, and they take the column name exactly.
        ' NascColprezzonettoDoc is therefore written with this mixed casing, and only that
        ' spelling matches it in the file.
        column = dt.Columns.Add("NascColprezzonettoDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColprezzonettoDoc") = NascColprezzonettoDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColprezzoIvatoDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColprezzoIvatoDoc") = NascColprezzoIvatoDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColDifferenzaDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColDifferenzaDoc") = NascColDifferenzaDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColTotalenettoDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColTotalenettoDoc") = NascColTotalenettoDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColTotaleivatoDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColTotaleivatoDoc") = NascColTotaleivatoDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColImpostaDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColImpostaDoc") = NascColImpostaDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColTotalenettoAcqDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColTotalenettoAcqDoc") = NascColTotalenettoAcqDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColMagazzinoDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColMagazzinoDoc") = NascColMagazzinoDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColSpeseaccessorieDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColSpeseaccessorieDoc") = NascColSpeseaccessorieDoc
        ds.Tables("configura").Rows.Add(row)
        column = dt.Columns.Add("NascColRitenutaDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColRitenutaDoc") = NascColRitenutaDoc
        ds.Tables("configura").Rows.Add(row)

        ' NascColImmagineDoc and NascColTargaDoc are the last two keys. With them, the table
        ' reaches 129 columns and 129 rows, 16,641 fields of which 129 hold a value, and WriteXml
        ' writes 129 configura elements.
        column = dt.Columns.Add("NascColImmagineDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColImmagineDoc") = NascColImmagineDoc
        ds.Tables("configura").Rows.Add(row)

        ' This is the last step before the write. A key added after it but before WriteXml would
        ' also be saved, while anything set after WriteXml would not reach the file.
        column = dt.Columns.Add("NascColTargaDoc", Type.GetType("System.Boolean"))
        row = ds.Tables("configura").NewRow()
        row("NascColTargaDoc") = NascColTargaDoc
        ds.Tables("configura").Rows.Add(row)


        ' The default write mode includes no schema, so the column types above are not stored in
        ' the file. Reading the file back with ReadXml and no schema infers every column as
        ' String, so Boolean, Int32 and Double values must be converted by whoever loads them.
        ds.WriteXml("C:\dratezo_basedati\configura.xml")
        ' This only drops the local reference. The DataSet is not disposed here.
        ds = Nothing

        'HO APPENA CREATO IL FILE CONFIGURA,XML

    End Sub

End Module
