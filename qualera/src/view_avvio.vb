Imports ixtelio
Imports System.IO
Imports System.Data.OleDb
Imports System.Net
Imports System.Drawing.Imaging
Imports Ionic.Zip
Imports System
Imports System.Windows.Forms
Imports System.Deployment.Application
''' <summary>
''' Startup window. On load it creates the working folders under C:\dratezo_basedati, seeds the
''' default database and the XML files, and copies the saved configuration into My.Settings and the
''' module-level column flags. It then reads the activation code to decide whether to look for
''' updates online. After that, each entry of ListView1 runs one database action: open, choose, back
''' up, compact, create, and so on.
''' </summary>
Public Class view_avvio
    ''' <summary>
    ''' Makes sure azienda.xml exists and holds at least one "aziende" row. It maps a display name
    ''' ("tipo") to a database path ("percorso"). crea_copia_di_avvio later searches this table by
    ''' path to name backup files. The file is only created or rebuilt here, never updated.
    ''' </summary>
    Private Sub crea_xml_per_collegamento_azienda()
        ' The first run has no file, so a one-row table is written. On later runs the existing
        ' list is left untouched unless it comes back with no tables at all.
        If System.IO.File.Exists("C:\dratezo_basedati\azienda.xml") = False Then
            Dim dt_dataset As New DataSet

            Dim dt_datatable As New DataTable("aziende")

            Dim col_tipo As DataColumn = dt_datatable.Columns.Add("tipo", GetType(String))


            Dim col_percorso As DataColumn = dt_datatable.Columns.Add("percorso", GetType(String))
            Dim col_nasc As DataColumn = dt_datatable.Columns.Add("nasc", GetType(Boolean))

            dt_dataset.Tables.Add(dt_datatable)

            ' The single default entry points at the same db.mdb that view_avvio_Load copies from
            ' the db_vuoto template. A new install therefore resolves the default path to the name
            ' "Azienda predefinita".
            Dim dr_tipo As DataRow = dt_dataset.Tables("aziende").NewRow()
            dr_tipo("tipo") = "Azienda predefinita"
            dr_tipo("percorso") = "C:\dratezo_basedati\db.mdb"
            dr_tipo("nasc") = False


            dt_dataset.Tables("aziende").Rows.Add(dr_tipo)

            ' WriteXml is called without a schema, so the file holds only element data. Later
            ' readers infer the columns from the element names they find.
            dt_dataset.WriteXml("C:\dratezo_basedati\azienda.xml")
            dt_dataset = Nothing
        Else
            Dim dt_dataset As New DataSet
            dt_dataset.ReadXml("C:\dratezo_basedati\azienda.xml")
            ' ReadXml succeeded but produced no tables, for example a root element with no rows.
            ' The default table is rebuilt and written back over the file, as in the first-run
            ' branch.
            If dt_dataset.Tables.Count = 0 Then
                Dim dt_datatable As New DataTable("aziende")

                Dim col_tipo As DataColumn = dt_datatable.Columns.Add("tipo", GetType(String))


                Dim col_percorso As DataColumn = dt_datatable.Columns.Add("percorso", GetType(String))
                Dim col_nasc As DataColumn = dt_datatable.Columns.Add("nasc", GetType(Boolean))

                dt_dataset.Tables.Add(dt_datatable)

                Dim dr_tipo As DataRow = dt_dataset.Tables("aziende").NewRow()
                dr_tipo("tipo") = "Azienda predefinita"
                dr_tipo("percorso") = "C:\dratezo_basedati\db.mdb"
                dr_tipo("nasc") = False


                dt_dataset.Tables("aziende").Rows.Add(dr_tipo)

                dt_dataset.WriteXml("C:\dratezo_basedati\azienda.xml")
                dt_dataset = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Thin wrapper around crea_dtset_per_precofing. Any error while building or writing
    ''' configura.xml becomes a critical message box instead of stopping view_avvio_Load. The later
    ''' setta_parametr_xml call then deals with whatever is on disk.
    ''' </summary>
    Private Sub crea_xml_perconfigurazione()
        Try
            crea_dtset_per_precofing()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Snapshots the current My.Settings values, plus the module-level NascCol…Doc flags, into
    ''' configura.xml as a one-table DataSet. The table has 129 columns, but each value goes into
    ''' its own row with only that one column filled. The file is therefore a list of 129 rows whose
    ''' position, not the column name alone, identifies the setting. setta_dtset_per_preconfig reads
    ''' the rows back by index, so both methods must add and read settings in the same order.
    ''' </summary>
    Private Sub crea_dtset_per_precofing()
        ' Nothing happens when the file already exists, so columns added to this method never
        ' reach an existing file from here. The file is only regenerated after setta_parametr_xml
        ' deletes it because reading failed.
        If System.IO.File.Exists("C:\dratezo_basedati\configura.xml") = False Then
            Dim dt_dataset As New DataSet

            Dim dt_datatable As New DataTable("configura")

            ' Every column is typed (Boolean, Integer, Double or String) to match the setting it
            ' carries. The types only matter for this in-memory table, because the file is written
            ' without a schema.
            Dim dc_campo1 As DataColumn = dt_datatable.Columns.Add("cerca_anagrafica_per_codice", GetType(Boolean))

            Dim dc_campo2 As DataColumn = dt_datatable.Columns.Add("cerca_anagrafica_per_denominazione", GetType(Boolean))


            Dim dc_campo3 As DataColumn = dt_datatable.Columns.Add("cerca_anagrafica_per_citta", GetType(Boolean))


            Dim dc_campo4 As DataColumn = dt_datatable.Columns.Add("voci_anagrafica_che_iniziano", GetType(Boolean))

            Dim dc_campo5 As DataColumn = dt_datatable.Columns.Add("voci_anagrafica_che_contengono", GetType(Boolean))


            Dim dc_campo6 As DataColumn = dt_datatable.Columns.Add("voci_anagrafica_che_finiscono", GetType(Boolean))


            Dim dc_campo7 As DataColumn = dt_datatable.Columns.Add("clienti", GetType(Boolean))


            Dim dc_campo8 As DataColumn = dt_datatable.Columns.Add("fornitori", GetType(Boolean))


            Dim dc_campo9 As DataColumn = dt_datatable.Columns.Add("entrambi", GetType(Boolean))


            Dim dc_campo10 As DataColumn = dt_datatable.Columns.Add("cerca_articolo_per_codice", GetType(Boolean))


            Dim dc_campo11 As DataColumn = dt_datatable.Columns.Add("cerca_articolo_per_descrizione", GetType(Boolean))


            Dim dc_campo12 As DataColumn = dt_datatable.Columns.Add("cerca_articolo_per_barcode", GetType(Boolean))

            Dim dc_campo13 As DataColumn = dt_datatable.Columns.Add("voci_articolo_che_iniziano", GetType(Boolean))

            Dim dc_campo14 As DataColumn = dt_datatable.Columns.Add("voci_articolo_che_contengono", GetType(Boolean))

            Dim dc_campo15 As DataColumn = dt_datatable.Columns.Add("voci_articolo_finiscono", GetType(Boolean))


            ' Integer column. The year-of-account setting is copied as a number, and
            ' setta_dtset_per_preconfig converts the text back into the setting's type when it
            ' reads the file.
            Dim dc_campo16 As DataColumn = dt_datatable.Columns.Add("anno_esercizio_incorso", GetType(Integer))

            Dim dc_campo17 As DataColumn = dt_datatable.Columns.Add("voci_lotti_iniziano", GetType(Boolean))
            Dim dc_campo18 As DataColumn = dt_datatable.Columns.Add("voci_lotti_contengono", GetType(Boolean))
            Dim dc_campo19 As DataColumn = dt_datatable.Columns.Add("voci_lotti_finiscono", GetType(Boolean))

            Dim dc_campo20 As DataColumn = dt_datatable.Columns.Add("path_db", GetType(String))


            Dim dc_campo21 As DataColumn = dt_datatable.Columns.Add("trasportatori", GetType(Boolean))

            Dim dc_campo22 As DataColumn = dt_datatable.Columns.Add("cerca_citta_com_cap", GetType(Boolean))
            Dim dc_campo23 As DataColumn = dt_datatable.Columns.Add("cerca_citta_com_citta", GetType(Boolean))
            Dim dc_campo24 As DataColumn = dt_datatable.Columns.Add("cerca_citta_com_prov", GetType(Boolean))

            Dim dc_campo25 As DataColumn = dt_datatable.Columns.Add("voci_citta_com_iniziano", GetType(Boolean))
            Dim dc_campo26 As DataColumn = dt_datatable.Columns.Add("voci_citta_com_contengono", GetType(Boolean))
            Dim dc_campo27 As DataColumn = dt_datatable.Columns.Add("voci_citta_com_finiscono", GetType(Boolean))

            Dim dc_campo28 As DataColumn = dt_datatable.Columns.Add("cerca_anagrafica_per_piva", GetType(Boolean))
            Dim dc_campo29 As DataColumn = dt_datatable.Columns.Add("cerca_anagrafica_per_cf", GetType(Boolean))



            ' "path" is a separate column and setting from "path_db" above. Both are string values
            ' and are copied independently.
            Dim dc_campo30 As DataColumn = dt_datatable.Columns.Add("path", GetType(String))


            'variabili configurazione su dgv da spostare
            Dim ds_campo1 As DataColumn = dt_datatable.Columns.Add("ns_clnop", GetType(Boolean))
            ' The ns_cl… columns are grouped here in the same sequence in which their rows are
            ' added further down (indices 30 to 47). Inserting a column in the middle of the group
            ' is harmless, but inserting its row in the middle shifts every later index.
            Dim ds_campo2 As DataColumn = dt_datatable.Columns.Add("ns_cltpdoc", GetType(Boolean))
            Dim ds_campo3 As DataColumn = dt_datatable.Columns.Add("ns_clmagdst", GetType(Boolean))
            Dim ds_campo4 As DataColumn = dt_datatable.Columns.Add("ns_clcomm", GetType(Boolean))
            Dim ds_campo5 As DataColumn = dt_datatable.Columns.Add("ns_cltp", GetType(Boolean))
            Dim ds_campo6 As DataColumn = dt_datatable.Columns.Add("ns_clannt", GetType(Boolean))
            Dim ds_campo7 As DataColumn = dt_datatable.Columns.Add("ns_clrec", GetType(Boolean))
            Dim ds_campo8 As DataColumn = dt_datatable.Columns.Add("ns_cllt", GetType(Boolean))
            Dim ds_campo9 As DataColumn = dt_datatable.Columns.Add("ns_clgcp", GetType(Boolean))
            Dim ds_campo10 As DataColumn = dt_datatable.Columns.Add("ns_clgcd", GetType(Boolean))
            Dim ds_campo11 As DataColumn = dt_datatable.Columns.Add("ns_clum", GetType(Boolean))
            Dim ds_campo12 As DataColumn = dt_datatable.Columns.Add("ns_clnt", GetType(Boolean))
            Dim ds_campo13 As DataColumn = dt_datatable.Columns.Add("ns_clltdoc", GetType(Boolean))


            Dim ds_campo14 As DataColumn = dt_datatable.Columns.Add("ns_clrecdoc", GetType(Boolean))
            Dim ds_campo15 As DataColumn = dt_datatable.Columns.Add("ns_cllrddoc", GetType(Boolean))
            Dim ds_campo16 As DataColumn = dt_datatable.Columns.Add("ns_clantdoc", GetType(Boolean))
            Dim ds_campo17 As DataColumn = dt_datatable.Columns.Add("ns_clcausdoc", GetType(Boolean))
            Dim ds_campo18 As DataColumn = dt_datatable.Columns.Add("ns_climbdoc", GetType(Boolean))

            ' The two pred_um… columns are strings, unlike the Boolean flags around them. They
            ' take rows 48 and 49.
            Dim ds_campo19 As DataColumn = dt_datatable.Columns.Add("pred_um_lotto", GetType(String))
            Dim ds_campo20 As DataColumn = dt_datatable.Columns.Add("pred_um_rec", GetType(String))

            Dim ds_campo21 As DataColumn = dt_datatable.Columns.Add("ns_clnopg", GetType(Boolean))
            Dim ds_campo22 As DataColumn = dt_datatable.Columns.Add("ns_clpz", GetType(Boolean))
            Dim ds_campo23 As DataColumn = dt_datatable.Columns.Add("ns_clpspr", GetType(Boolean))
            Dim ds_campo24 As DataColumn = dt_datatable.Columns.Add("ns_clef", GetType(Boolean))
            Dim ds_campo25 As DataColumn = dt_datatable.Columns.Add("ns_clbio", GetType(Boolean))
            Dim ds_campo26 As DataColumn = dt_datatable.Columns.Add("ns_clctz", GetType(Boolean))
            Dim ds_campo27 As DataColumn = dt_datatable.Columns.Add("ns_clincv", GetType(Boolean))
            Dim ds_campo28 As DataColumn = dt_datatable.Columns.Add("ns_clreg", GetType(Boolean))
            Dim ds_campo29 As DataColumn = dt_datatable.Columns.Add("ns_cltipo", GetType(Boolean))
            Dim ds_campo30 As DataColumn = dt_datatable.Columns.Add("ns_clpedane", GetType(Boolean))

            ' Font size used by view_avvio_Load and other forms through
            ' My.Settings.dimensione_font. It is stored as an Integer, at row 60.
            Dim df_campo1 As DataColumn = dt_datatable.Columns.Add("dimensione_font", GetType(Integer))

            Dim ds_campo_etic_1 As DataColumn = dt_datatable.Columns.Add("nome_etichettatrice", GetType(String))


            Dim ds_campo_etic_2 As DataColumn = dt_datatable.Columns.Add("dimfont_etichettatrice", GetType(Integer))

            ' The label-printer margin and top offset are Double. Font size and line spacing for
            ' the same printer are Integer, matching their settings.
            Dim ds_campo_etic_3 As DataColumn = dt_datatable.Columns.Add("margine_sx_etichettatrice", GetType(Double))

            Dim ds_campo_etic_4 As DataColumn = dt_datatable.Columns.Add("top_etichettatrice", GetType(Double))


            Dim ds_campo_etic_5 As DataColumn = dt_datatable.Columns.Add("interlinea_etichettatrice", GetType(Integer))


            Dim campo_dsscdoc As DataColumn = dt_datatable.Columns.Add("dsscdoc", GetType(String))

            'per movimentazione
            Dim dc_campo76 As DataColumn = dt_datatable.Columns.Add("clrec_rec", GetType(Integer))
            ' The …_rec Integer columns continue the "per movimentazione" block started just
            ' above. Their rows occupy indices 67 to 77 in this order.
            Dim dc_campo77 As DataColumn = dt_datatable.Columns.Add("clarticolo_rec", GetType(Integer))
            Dim dc_campo78 As DataColumn = dt_datatable.Columns.Add("cltipologia_rec", GetType(Integer))
            Dim dc_campo79 As DataColumn = dt_datatable.Columns.Add("clannata_rec", GetType(Integer))
            Dim dc_campo80 As DataColumn = dt_datatable.Columns.Add("clcapacita_rec", GetType(Integer))
            Dim dc_campo81 As DataColumn = dt_datatable.Columns.Add("cldisp_rec", GetType(Integer))
            Dim dc_campo82 As DataColumn = dt_datatable.Columns.Add("cluop_rec", GetType(Integer))
            Dim dc_campo83 As DataColumn = dt_datatable.Columns.Add("clgiac_rec", GetType(Integer))
            Dim dc_campo84 As DataColumn = dt_datatable.Columns.Add("clum_rec", GetType(Integer))
            Dim dc_campo85 As DataColumn = dt_datatable.Columns.Add("clerrore_rec", GetType(Integer))
            Dim dc_campo86 As DataColumn = dt_datatable.Columns.Add("clpos_rec", GetType(Integer))

            Dim ds_campo31 As DataColumn = dt_datatable.Columns.Add("nscl_pza", GetType(Boolean))
            Dim ds_campo32 As DataColumn = dt_datatable.Columns.Add("nscl_pzord", GetType(Boolean))
            Dim ds_campo33 As DataColumn = dt_datatable.Columns.Add("nscl_pzut", GetType(Boolean))
            Dim ds_campo34 As DataColumn = dt_datatable.Columns.Add("nscl_nt", GetType(Boolean))
            Dim ds_campo35 As DataColumn = dt_datatable.Columns.Add("nscl_colli", GetType(Boolean))
            Dim ds_campo36 As DataColumn = dt_datatable.Columns.Add("nscl_utperc", GetType(Boolean))

            Dim ds_campo37 As DataColumn = dt_datatable.Columns.Add("visualizza_movimenti_rec", GetType(Boolean))
            Dim ds_campo40 As DataColumn = dt_datatable.Columns.Add("visualizza_giacenza_movimenti_rec", GetType(Boolean))
            Dim ds_campo41 As DataColumn = dt_datatable.Columns.Add("visualizza_movimenti_dal", GetType(String))

            Dim ds_campo42 As DataColumn = dt_datatable.Columns.Add("nsclcausale", GetType(Boolean))
            Dim ds_campo43 As DataColumn = dt_datatable.Columns.Add("nsclpos", GetType(Boolean))
            Dim ds_campo44 As DataColumn = dt_datatable.Columns.Add("nsclcolli", GetType(Boolean))
            Dim ds_campo45 As DataColumn = dt_datatable.Columns.Add("nscltarga", GetType(Boolean))
            Dim ds_campo46 As DataColumn = dt_datatable.Columns.Add("nsclntrg", GetType(Boolean))
            Dim ds_campo47 As DataColumn = dt_datatable.Columns.Add("nsclposz", GetType(Boolean))
            ' "versione" is stored as a string at row 93. It is separate from versionesfw.txt,
            ' which is what the startup update check compares.
            Dim ds_campo48 As DataColumn = dt_datatable.Columns.Add("versione", GetType(String))


            ' The lg… columns are Double and fill rows 94 to 104. orperanno (Boolean) follows at
            ' 105.
            Dim ds_campo49 As DataColumn = dt_datatable.Columns.Add("lgnop", GetType(Double))
            Dim ds_campo50 As DataColumn = dt_datatable.Columns.Add("lgnopsian", GetType(Double))
            Dim ds_campo51 As DataColumn = dt_datatable.Columns.Add("lgdtop", GetType(Double))
            Dim ds_campo52 As DataColumn = dt_datatable.Columns.Add("lgcausale", GetType(Double))
            Dim ds_campo53 As DataColumn = dt_datatable.Columns.Add("lgtipodoc", GetType(Double))
            Dim ds_campo54 As DataColumn = dt_datatable.Columns.Add("lgmagdest", GetType(Double))
            Dim ds_campo55 As DataColumn = dt_datatable.Columns.Add("lgndoc", GetType(Double))
            Dim ds_campo56 As DataColumn = dt_datatable.Columns.Add("lgndtdoc", GetType(Double))
            Dim ds_campo57 As DataColumn = dt_datatable.Columns.Add("lgsg", GetType(Double))
            Dim ds_campo58 As DataColumn = dt_datatable.Columns.Add("lgart", GetType(Double))
            Dim ds_campo59 As DataColumn = dt_datatable.Columns.Add("lgtp", GetType(Double))
            Dim ds_campo60 As DataColumn = dt_datatable.Columns.Add("orperanno", GetType(Boolean))

            ' String column. Its row, at index 106, is filled with a fixed value rather than from
            ' My.Settings. The row must still be added so that later indices keep their position.
            Dim ds_campo61 As DataColumn = dt_datatable.Columns.Add("letterafe", GetType(String))

            'per nsl catalogo articoli da abilitare o disabliilitare
            Dim ds_campo62 As DataColumn = dt_datatable.Columns.Add("nscltotale", GetType(Boolean))
            Dim ds_campo63 As DataColumn = dt_datatable.Columns.Add("nscltotsaldo", GetType(Boolean))
            Dim ds_campo64 As DataColumn = dt_datatable.Columns.Add("accorciaang", GetType(Boolean))
            Dim ds_campo65 As DataColumn = dt_datatable.Columns.Add("accorcianom", GetType(Boolean))

            'per configurazione file prodotto
            Dim ds_campo66 As DataColumn = dt_datatable.Columns.Add("nasccolpagprod", GetType(Boolean))
            Dim ds_campo67 As DataColumn = dt_datatable.Columns.Add("nasccoddoc", GetType(Boolean))
            Dim ds_campo68 As DataColumn = dt_datatable.Columns.Add("nasccodumdoc", GetType(Boolean))
            Dim ds_campo69 As DataColumn = dt_datatable.Columns.Add("nasccodcollidoc", GetType(Boolean))

            'titoli documento
            Dim titolo1 As DataColumn = dt_datatable.Columns.Add("NascColBarcodeDoc", GetType(Boolean))
            Dim titolo2 As DataColumn = dt_datatable.Columns.Add("NascColColoreTagliaDoc", GetType(Boolean))
            Dim titolo3 As DataColumn = dt_datatable.Columns.Add("NascColprezzonettoDoc", GetType(Boolean))
            Dim titolo4 As DataColumn = dt_datatable.Columns.Add("NascColprezzoIvatoDoc", GetType(Boolean))
            Dim titolo5 As DataColumn = dt_datatable.Columns.Add("NascColDifferenzaDoc", GetType(Boolean))
            Dim titolo6 As DataColumn = dt_datatable.Columns.Add("NascColTotalenettoDoc", GetType(Boolean))
            Dim titolo7 As DataColumn = dt_datatable.Columns.Add("NascColTotaleivatoDoc", GetType(Boolean))
            Dim titolo8 As DataColumn = dt_datatable.Columns.Add("NascColImpostaDoc", GetType(Boolean))
            Dim titolo9 As DataColumn = dt_datatable.Columns.Add("NascColTotalenettoAcqDoc", GetType(Boolean))
            Dim titolo10 As DataColumn = dt_datatable.Columns.Add("NascColMagazzinoDoc", GetType(Boolean))
            Dim titolo11 As DataColumn = dt_datatable.Columns.Add("NascColSpeseaccessorieDoc", GetType(Boolean))
            Dim titolo12 As DataColumn = dt_datatable.Columns.Add("NascColRitenutaDoc", GetType(Boolean))
            Dim titolo13 As DataColumn = dt_datatable.Columns.Add("NascColImmagineDoc", GetType(Boolean))
            Dim titolo14 As DataColumn = dt_datatable.Columns.Add("NascColTargaDoc", GetType(Boolean))
            ' The table must be in the DataSet before NewRow is called through
            ' Tables("configura"). Otherwise the lookup by name returns Nothing.
            dt_dataset.Tables.Add(dt_datatable)

            ' The pattern repeats for every setting: a new row, one column set, and the row added
            ' at the end. The row's position is the index setta_dtset_per_preconfig uses. For
            ' example, this first row becomes Rows(0), and any other column of Rows(0) is left as
            ' DBNull.
            Dim dr_tipo As DataRow
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_anagrafica_per_codice") = My.Settings.cerca_anagrafica_per_codice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_anagrafica_per_denominazione") = My.Settings.cerca_anagrafica_per_denominazione
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_anagrafica_per_citta") = My.Settings.cerca_anagrafica_per_citta
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_anagrafica_che_iniziano") = My.Settings.voci_anagrafica_che_iniziano
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_anagrafica_che_contengono") = My.Settings.voci_anagrafica_che_contengono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_anagrafica_che_finiscono") = My.Settings.voci_anagrafica_che_finiscono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clienti") = My.Settings.clienti
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("fornitori") = My.Settings.fornitori
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("entrambi") = My.Settings.entrambi
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_articolo_per_codice") = My.Settings.cerca_articolo_per_codice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_articolo_per_descrizione") = My.Settings.cerca_articolo_per_descrizione
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_articolo_per_barcode") = My.Settings.cerca_articolo_per_barcode
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_articolo_che_iniziano") = My.Settings.voci_articolo_che_iniziano
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_articolo_che_contengono") = My.Settings.voci_articolo_che_contengono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_articolo_finiscono") = My.Settings.voci_articolo_finiscono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("anno_esercizio_incorso") = My.Settings.anno_esercizio_incorso
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_lotti_iniziano") = My.Settings.voci_lotti_iniziano
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_lotti_contengono") = My.Settings.voci_lotti_contengono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_lotti_finiscono") = My.Settings.voci_lotti_finiscono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Row 19 carries the database path. view_avvio_Load shows it in tlspath, and ListView
            ' case 0 uses it to build the connection string.
            dr_tipo("path_db") = My.Settings.path_db
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("trasportatori") = My.Settings.trasportatori
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_citta_com_cap") = My.Settings.cerca_citta_com_cap
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_citta_com_citta") = My.Settings.cerca_citta_com_citta
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_citta_com_prov") = My.Settings.cerca_citta_com_prov
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_citta_com_iniziano") = My.Settings.voci_citta_com_iniziano
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_citta_com_contengono") = My.Settings.voci_citta_com_contengono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("voci_citta_com_finiscono") = My.Settings.voci_citta_com_finiscono
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_anagrafica_per_piva") = My.Settings.cerca_anagrafica_per_piva
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cerca_anagrafica_per_cf") = My.Settings.cerca_anagrafica_per_cf
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Row 29 is the last of the search and navigation block. The grid visibility flags
            ' start at row 30 below.
            dr_tipo("path") = My.Settings.path
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            'per configurazione variabili presenti nel form configura variabili su datagridview
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clnop") = My.Settings.ns_clnop
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_cltpdoc") = My.Settings.ns_cltpdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clmagdst") = My.Settings.ns_clmagdst
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clcomm") = My.Settings.ns_clcomm
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_cltp") = My.Settings.ns_cltp
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clannt") = My.Settings.ns_clannt
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clrec") = My.Settings.ns_clrec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_cllt") = My.Settings.ns_cllt
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clgcp") = My.Settings.ns_clgcp
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clgcd") = My.Settings.ns_clgcd
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clum") = My.Settings.ns_clum
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clnt") = My.Settings.ns_clnt
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clltdoc") = My.Settings.ns_clltdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clrecdoc") = My.Settings.ns_clrecdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_cllrddoc") = My.Settings.ns_cllrddoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clantdoc") = My.Settings.ns_clantdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clcausdoc") = My.Settings.ns_clcausdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_climbdoc") = My.Settings.ns_climbdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("pred_um_lotto") = My.Settings.pred_um_lotto
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("pred_um_rec") = My.Settings.pred_um_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clnopg") = My.Settings.ns_clnopg
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clpz") = My.Settings.ns_clpz
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clpspr") = My.Settings.ns_clpspr
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clef") = My.Settings.ns_clef
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clbio") = My.Settings.ns_clbio
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clctz") = My.Settings.ns_clctz
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clincv") = My.Settings.ns_clincv
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clreg") = My.Settings.ns_clreg
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_cltipo") = My.Settings.ns_cltipo
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("ns_clpedane") = My.Settings.ns_clpedane
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Row 60. On the next start, view_avvio_Load applies the font size from My.Settings
            ' before this file has been read, so the size in effect is whatever the settings store
            ' last saved.
            dr_tipo("dimensione_font") = My.Settings.dimensione_font
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nome_etichettatrice") = My.Settings.nome_etichettatrice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("dimfont_etichettatrice") = My.Settings.dimfont_etichettatrice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("margine_sx_etichettatrice") = My.Settings.margine_sx_etichettatrice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("top_etichettatrice") = My.Settings.top_etichettatrice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("interlinea_etichettatrice") = My.Settings.interlinea_etichettatrice
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("dsscdoc") = My.Settings.dsscdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            'per movimentazione
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clrec_rec") = My.Settings.clrec_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clarticolo_rec") = My.Settings.clarticolo_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cltipologia_rec") = My.Settings.cltipologia_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clannata_rec") = My.Settings.clannata_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clcapacita_rec") = My.Settings.clcapacita_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cldisp_rec") = My.Settings.cldisp_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("cluop_rec") = My.Settings.cluop_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clgiac_rec") = My.Settings.clgiac_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clum_rec") = My.Settings.clum_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clerrore_rec") = My.Settings.clerrore_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("clpos_rec") = My.Settings.clpos_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            ' Rows 78 to 83. setta_dtset_per_preconfig reads these both into My.Settings and into
            ' NascColPrezzoAcquistoDoc, NascColPrezzoOrdineDoc, NascColUtileeuroDoc,
            ' NascColTipoOffertaDoc, NascColContColliDoc and NascColUtilepercDoc.
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_pza") = My.Settings.nscl_pza
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_pzord") = My.Settings.nscl_pzord
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_pzut") = My.Settings.nscl_pzut
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_nt") = My.Settings.nscl_nt
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_colli") = My.Settings.nscl_colli
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscl_utperc") = My.Settings.nscl_utperc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("visualizza_movimenti_rec") = My.Settings.visualizza_movimenti_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("visualizza_giacenza_movimenti_rec") = My.Settings.visualizza_giacenza_movimenti_rec
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("visualizza_movimenti_dal") = My.Settings.visualizza_movimenti_dal
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nsclcausale") = My.Settings.nsclcausale
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nsclpos") = My.Settings.nsclpos
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nsclcolli") = My.Settings.nsclcolli
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscltarga") = My.Settings.nscltarga
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nsclntrg") = My.Settings.nsclntrg
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nsclposz") = My.Settings.nsclposz
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Row 93 copies the settings version string. It plays no part in the versionesfw.txt
            ' comparison done at startup.
            dr_tipo("versione") = My.Settings.versione
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgnop") = My.Settings.lgnop
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgnopsian") = My.Settings.lgnopsian
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgdtop") = My.Settings.lgdtop
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgcausale") = My.Settings.lgcausale
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgtipodoc") = My.Settings.lgtipodoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Column lgmagdest is paired with setting lgmagdesr. setta_dtset_per_preconfig reads
            ' the same pair back at row 99, so renaming either side means changing both methods.
            dr_tipo("lgmagdest") = My.Settings.lgmagdesr
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgndoc") = My.Settings.lgndoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Column lgndtdoc is paired with setting lgdtdoc. The reader makes the same pairing at
            ' row 101.
            dr_tipo("lgndtdoc") = My.Settings.lgdtdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgsg") = My.Settings.lgsg
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgart") = My.Settings.lgart
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("lgtp") = My.Settings.lgtp
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("orperanno") = My.Settings.orperanno
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' Row 106 is not taken from My.Settings. It exists so that the rows after it keep the
            ' indices 107 and up that the reader expects.
            dr_tipo("letterafe") = ""
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            'nscl per catalogo articoli
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscltotale") = My.Settings.nscltotale
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nscltotsaldo") = My.Settings.nscltotsaldo
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("accorciaang") = My.Settings.accorciaang
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("accorcianom") = My.Settings.accorcianom
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            'per configurazione file pdf prodotto
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nasccolpagprod") = My.Settings.nasccolpagprod
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nasccoddoc") = My.Settings.nasccoddoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nasccodumdoc") = My.Settings.nasccodumdoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("nasccodcollidoc") = My.Settings.nasccodcollidoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            'setta nome documento
            dr_tipo = dt_dataset.Tables("configura").NewRow()
            ' These rows store the current in-memory NascCol…Doc module values rather than
            ' settings. On the first run they hold whatever those fields were initialised to
            ' before setta_dtset_per_preconfig ever filled them.
            dr_tipo("NascColBarcodeDoc") = NascColBarcodeDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColColoreTagliaDoc") = NascColColoreTagliaDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColprezzonettoDoc") = NascColprezzonettoDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColprezzoIvatoDoc") = NascColprezzoIvatoDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColDifferenzaDoc") = NascColDifferenzaDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColTotalenettoDoc") = NascColTotalenettoDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColTotaleivatoDoc") = NascColTotaleivatoDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColImpostaDoc") = NascColImpostaDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColTotalenettoAcqDoc") = NascColTotalenettoAcqDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColMagazzinoDoc") = NascColMagazzinoDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColSpeseaccessorieDoc") = NascColSpeseaccessorieDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColRitenutaDoc") = NascColRitenutaDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColImmagineDoc") = NascColImmagineDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)

            dr_tipo = dt_dataset.Tables("configura").NewRow()
            dr_tipo("NascColTargaDoc") = NascColTargaDoc
            dt_dataset.Tables("configura").Rows.Add(dr_tipo)


            ' The complete 129-row table is written in one call at the end. If any earlier line
            ' throws, no file is written, and crea_xml_perconfigurazione reports the error.
            dt_dataset.WriteXml("C:\dratezo_basedati\configura.xml")
            dt_dataset = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Loads configura.xml and copies each row's single value back into My.Settings or into the
    ''' module-level NascCol…Doc fields, addressing rows strictly by position. Without a schema,
    ''' ReadXml infers the columns from the file, and the values are converted into each target's
    ''' type by Visual Basic's late-bound conversion. An older file with fewer rows, a missing
    ''' column, or an empty cell raises an exception. setta_parametr_xml uses that exception to back
    ''' up and regenerate the file.
    ''' </summary>
    Private Sub setta_dtset_per_preconfig()
        Dim dt_dataset As New DataSet
        dt_dataset.ReadXml("C:\dratezo_basedati\configura.xml")


        ' Row 0 holds only cerca_anagrafica_per_codice. Asking Rows(0) for any other column would
        ' give DBNull and make the Boolean conversion throw, so each line must name the column
        ' stored at that exact row.
        My.Settings.cerca_anagrafica_per_codice = dt_dataset.Tables("configura").Rows(0)("cerca_anagrafica_per_codice")
        My.Settings.cerca_anagrafica_per_denominazione = dt_dataset.Tables("configura").Rows(1)("cerca_anagrafica_per_denominazione")
        My.Settings.cerca_anagrafica_per_citta = dt_dataset.Tables("configura").Rows(2)("cerca_anagrafica_per_citta")
        My.Settings.voci_anagrafica_che_iniziano = dt_dataset.Tables("configura").Rows(3)("voci_anagrafica_che_iniziano")
        My.Settings.voci_anagrafica_che_contengono = dt_dataset.Tables("configura").Rows(4)("voci_anagrafica_che_contengono")
        My.Settings.voci_anagrafica_che_finiscono = dt_dataset.Tables("configura").Rows(5)("voci_anagrafica_che_finiscono")
        My.Settings.clienti = dt_dataset.Tables("configura").Rows(6)("clienti")
        My.Settings.fornitori = dt_dataset.Tables("configura").Rows(7)("fornitori")
        My.Settings.entrambi = dt_dataset.Tables("configura").Rows(8)("entrambi")
        My.Settings.cerca_articolo_per_codice = dt_dataset.Tables("configura").Rows(9)("cerca_articolo_per_codice")
        My.Settings.cerca_articolo_per_descrizione = dt_dataset.Tables("configura").Rows(10)("cerca_articolo_per_descrizione")
        My.Settings.cerca_articolo_per_barcode = dt_dataset.Tables("configura").Rows(11)("cerca_articolo_per_barcode")
        My.Settings.voci_articolo_che_iniziano = dt_dataset.Tables("configura").Rows(12)("voci_articolo_che_iniziano")
        My.Settings.voci_articolo_che_contengono = dt_dataset.Tables("configura").Rows(13)("voci_articolo_che_contengono")
        My.Settings.voci_articolo_finiscono = dt_dataset.Tables("configura").Rows(14)("voci_articolo_finiscono")
        My.Settings.anno_esercizio_incorso = dt_dataset.Tables("configura").Rows(15)("anno_esercizio_incorso")
        My.Settings.voci_lotti_iniziano = dt_dataset.Tables("configura").Rows(16)("voci_lotti_iniziano")
        My.Settings.voci_lotti_contengono = dt_dataset.Tables("configura").Rows(17)("voci_lotti_contengono")
        My.Settings.voci_lotti_finiscono = dt_dataset.Tables("configura").Rows(18)("voci_lotti_finiscono")
        ' The database path read from row 19 is what view_avvio_Load shows in tlspath and uses to
        ' build the connection string.
        My.Settings.path_db = dt_dataset.Tables("configura").Rows(19)("path_db")

        My.Settings.trasportatori = dt_dataset.Tables("configura").Rows(20)("trasportatori")
        My.Settings.cerca_citta_com_cap = dt_dataset.Tables("configura").Rows(21)("cerca_citta_com_cap")
        My.Settings.cerca_citta_com_citta = dt_dataset.Tables("configura").Rows(22)("cerca_citta_com_citta")
        My.Settings.cerca_citta_com_prov = dt_dataset.Tables("configura").Rows(23)("cerca_citta_com_prov")

        My.Settings.voci_citta_com_iniziano = dt_dataset.Tables("configura").Rows(24)("voci_citta_com_iniziano")
        My.Settings.voci_citta_com_contengono = dt_dataset.Tables("configura").Rows(25)("voci_citta_com_contengono")
        My.Settings.voci_citta_com_finiscono = dt_dataset.Tables("configura").Rows(26)("voci_citta_com_finiscono")

        My.Settings.cerca_anagrafica_per_piva = dt_dataset.Tables("configura").Rows(27)("cerca_anagrafica_per_piva")
        My.Settings.cerca_anagrafica_per_cf = dt_dataset.Tables("configura").Rows(28)("cerca_anagrafica_per_cf")

        My.Settings.path = dt_dataset.Tables("configura").Rows(29)("path")

        ' Rows 30 to 59 follow the declaration order of the ns_cl… block in
        ' crea_dtset_per_precofing.
        My.Settings.ns_clnop = dt_dataset.Tables("configura").Rows(30)("ns_clnop")
        My.Settings.ns_cltpdoc = dt_dataset.Tables("configura").Rows(31)("ns_cltpdoc")
        My.Settings.ns_clmagdst = dt_dataset.Tables("configura").Rows(32)("ns_clmagdst")
        My.Settings.ns_clcomm = dt_dataset.Tables("configura").Rows(33)("ns_clcomm")
        My.Settings.ns_cltp = dt_dataset.Tables("configura").Rows(34)("ns_cltp")
        My.Settings.ns_clannt = dt_dataset.Tables("configura").Rows(35)("ns_clannt")
        My.Settings.ns_clrec = dt_dataset.Tables("configura").Rows(36)("ns_clrec")
        My.Settings.ns_cllt = dt_dataset.Tables("configura").Rows(37)("ns_cllt")
        My.Settings.ns_clgcp = dt_dataset.Tables("configura").Rows(38)("ns_clgcp")
        My.Settings.ns_clgcd = dt_dataset.Tables("configura").Rows(39)("ns_clgcd")
        My.Settings.ns_clum = dt_dataset.Tables("configura").Rows(40)("ns_clum")
        My.Settings.ns_clnt = dt_dataset.Tables("configura").Rows(41)("ns_clnt")
        My.Settings.ns_clltdoc = dt_dataset.Tables("configura").Rows(42)("ns_clltdoc")
        My.Settings.ns_clrecdoc = dt_dataset.Tables("configura").Rows(43)("ns_clrecdoc")
        My.Settings.ns_cllrddoc = dt_dataset.Tables("configura").Rows(44)("ns_cllrddoc")
        My.Settings.ns_clantdoc = dt_dataset.Tables("configura").Rows(45)("ns_clantdoc")
        My.Settings.ns_clcausdoc = dt_dataset.Tables("configura").Rows(46)("ns_clcausdoc")
        My.Settings.ns_climbdoc = dt_dataset.Tables("configura").Rows(47)("ns_climbdoc")
        My.Settings.pred_um_lotto = dt_dataset.Tables("configura").Rows(48)("pred_um_lotto")
        My.Settings.pred_um_rec = dt_dataset.Tables("configura").Rows(49)("pred_um_rec")
        My.Settings.ns_clnopg = dt_dataset.Tables("configura").Rows(50)("ns_clnopg")
        My.Settings.ns_clpz = dt_dataset.Tables("configura").Rows(51)("ns_clpz")
        My.Settings.ns_clpspr = dt_dataset.Tables("configura").Rows(52)("ns_clpspr")
        My.Settings.ns_clef = dt_dataset.Tables("configura").Rows(53)("ns_clef")
        My.Settings.ns_clbio = dt_dataset.Tables("configura").Rows(54)("ns_clbio")
        My.Settings.ns_clctz = dt_dataset.Tables("configura").Rows(55)("ns_clctz")
        My.Settings.ns_clincv = dt_dataset.Tables("configura").Rows(56)("ns_clincv")
        My.Settings.ns_clreg = dt_dataset.Tables("configura").Rows(57)("ns_clreg")
        My.Settings.ns_cltipo = dt_dataset.Tables("configura").Rows(58)("ns_cltipo")
        My.Settings.ns_clpedane = dt_dataset.Tables("configura").Rows(59)("ns_clpedane")
        ' The font size is restored here, but view_avvio_Load has already used the previous value
        ' of this setting.
        My.Settings.dimensione_font = dt_dataset.Tables("configura").Rows(60)("dimensione_font")


        My.Settings.nome_etichettatrice = dt_dataset.Tables("configura").Rows(61)("nome_etichettatrice")
        My.Settings.dimfont_etichettatrice = dt_dataset.Tables("configura").Rows(62)("dimfont_etichettatrice")
        My.Settings.margine_sx_etichettatrice = dt_dataset.Tables("configura").Rows(63)("margine_sx_etichettatrice")
        My.Settings.top_etichettatrice = dt_dataset.Tables("configura").Rows(64)("top_etichettatrice")
        My.Settings.interlinea_etichettatrice = dt_dataset.Tables("configura").Rows(65)("interlinea_etichettatrice")
        My.Settings.dsscdoc = dt_dataset.Tables("configura").Rows(66)("dsscdoc")

        'per movimentazione
        My.Settings.clrec_rec = dt_dataset.Tables("configura").Rows(67)("clrec_rec")
        My.Settings.clarticolo_rec = dt_dataset.Tables("configura").Rows(68)("clarticolo_rec")
        My.Settings.cltipologia_rec = dt_dataset.Tables("configura").Rows(69)("cltipologia_rec")
        My.Settings.clannata_rec = dt_dataset.Tables("configura").Rows(70)("clannata_rec")
        My.Settings.clcapacita_rec = dt_dataset.Tables("configura").Rows(71)("clcapacita_rec")
        My.Settings.cldisp_rec = dt_dataset.Tables("configura").Rows(72)("cldisp_rec")
        My.Settings.cluop_rec = dt_dataset.Tables("configura").Rows(73)("cluop_rec")
        My.Settings.clgiac_rec = dt_dataset.Tables("configura").Rows(74)("clgiac_rec")
        My.Settings.clum_rec = dt_dataset.Tables("configura").Rows(75)("clum_rec")
        My.Settings.clerrore_rec = dt_dataset.Tables("configura").Rows(76)("clerrore_rec")
        My.Settings.clpos_rec = dt_dataset.Tables("configura").Rows(77)("clpos_rec")

        My.Settings.nscl_pza = dt_dataset.Tables("configura").Rows(78)("nscl_pza")
        My.Settings.nscl_pzord = dt_dataset.Tables("configura").Rows(79)("nscl_pzord")
        My.Settings.nscl_pzut = dt_dataset.Tables("configura").Rows(80)("nscl_pzut")
        My.Settings.nscl_nt = dt_dataset.Tables("configura").Rows(81)("nscl_nt")
        My.Settings.nscl_colli = dt_dataset.Tables("configura").Rows(82)("nscl_colli")
        My.Settings.nscl_utperc = dt_dataset.Tables("configura").Rows(83)("nscl_utperc")

        My.Settings.visualizza_movimenti_rec = dt_dataset.Tables("configura").Rows(84)("visualizza_movimenti_rec")
        My.Settings.visualizza_giacenza_movimenti_rec = dt_dataset.Tables("configura").Rows(85)("visualizza_giacenza_movimenti_rec")

        My.Settings.visualizza_movimenti_dal = dt_dataset.Tables("configura").Rows(86)("visualizza_movimenti_dal")

        My.Settings.nsclcausale = dt_dataset.Tables("configura").Rows(87)("nsclcausale")
        My.Settings.nsclpos = dt_dataset.Tables("configura").Rows(88)("nsclpos")
        My.Settings.nsclcolli = dt_dataset.Tables("configura").Rows(89)("nsclcolli")
        My.Settings.nscltarga = dt_dataset.Tables("configura").Rows(90)("nscltarga")
        My.Settings.nsclntrg = dt_dataset.Tables("configura").Rows(91)("nsclntrg")
        My.Settings.nsclposz = dt_dataset.Tables("configura").Rows(92)("nsclposz")
        My.Settings.versione = dt_dataset.Tables("configura").Rows(93)("versione")
        My.Settings.lgnop = dt_dataset.Tables("configura").Rows(94)("lgnop")
        My.Settings.lgnopsian = dt_dataset.Tables("configura").Rows(95)("lgnopsian")
        My.Settings.lgdtop = dt_dataset.Tables("configura").Rows(96)("lgdtop")
        My.Settings.lgcausale = dt_dataset.Tables("configura").Rows(97)("lgcausale")
        My.Settings.lgtipodoc = dt_dataset.Tables("configura").Rows(98)("lgtipodoc")
        ' Setting lgmagdesr is read from column lgmagdest, the same pairing the writer uses.
        My.Settings.lgmagdesr = dt_dataset.Tables("configura").Rows(99)("lgmagdest")
        My.Settings.lgndoc = dt_dataset.Tables("configura").Rows(100)("lgndoc")
        ' Setting lgdtdoc is read from column lgndtdoc, mirroring the writer.
        My.Settings.lgdtdoc = dt_dataset.Tables("configura").Rows(101)("lgndtdoc")
        My.Settings.lgsg = dt_dataset.Tables("configura").Rows(102)("lgsg")
        My.Settings.lgart = dt_dataset.Tables("configura").Rows(103)("lgart")
        My.Settings.lgtp = dt_dataset.Tables("configura").Rows(104)("lgtp")
        My.Settings.orperanno = dt_dataset.Tables("configura").Rows(105)("orperanno")
        Dim ltr As String = dt_dataset.Tables("configura").Rows(106)("letterafe")

        My.Settings.nscltotale = dt_dataset.Tables("configura").Rows(107)("nscltotale")
        My.Settings.nscltotsaldo = dt_dataset.Tables("configura").Rows(108)("nscltotsaldo")
        My.Settings.accorciaang = dt_dataset.Tables("configura").Rows(109)("accorciaang")
        My.Settings.accorcianom = dt_dataset.Tables("configura").Rows(110)("accorcianom")


        'per configurazione file prodotto
        My.Settings.nasccolpagprod = dt_dataset.Tables("configura").Rows(111)("nasccolpagprod")
        My.Settings.nasccoddoc = dt_dataset.Tables("configura").Rows(112)("nasccoddoc")
        My.Settings.nasccodumdoc = dt_dataset.Tables("configura").Rows(113)("nasccodumdoc")
        My.Settings.nasccodcollidoc = dt_dataset.Tables("configura").Rows(114)("nasccodcollidoc")


        'setta nome documento
        mdlvariabilidiconfigurazione.NascColBarcodeDoc = dt_dataset.Tables("configura").Rows(115)("NascColBarcodeDoc")
        mdlvariabilidiconfigurazione.NascColLottoDoc = dt_dataset.Tables("configura").Rows(42)("ns_clltdoc")
        mdlvariabilidiconfigurazione.NascColImballoDoc = dt_dataset.Tables("configura").Rows(47)("ns_climbdoc")
        mdlvariabilidiconfigurazione.NascColTipopedDoc = dt_dataset.Tables("configura").Rows(59)("ns_clpedane")
        mdlvariabilidiconfigurazione.NascColRecDoc = dt_dataset.Tables("configura").Rows(43)("ns_clrecdoc")
        mdlvariabilidiconfigurazione.NascColAnnataDoc = dt_dataset.Tables("configura").Rows(45)("ns_clantdoc")
        ' NascColUmdoc and NascColColliDoc share rows 113 and 114 with My.Settings.nasccodumdoc
        ' and nasccodcollidoc. Changing those settings changes these flags on the next load.
        mdlvariabilidiconfigurazione.NascColUmdoc = dt_dataset.Tables("configura").Rows(113)("nasccodumdoc")
        mdlvariabilidiconfigurazione.NascColColoreTagliaDoc = dt_dataset.Tables("configura").Rows(116)("NascColColoreTagliaDoc")
        mdlvariabilidiconfigurazione.NascColColliDoc = dt_dataset.Tables("configura").Rows(114)("nasccodcollidoc")
        mdlvariabilidiconfigurazione.NascColQtaLordaDoc = dt_dataset.Tables("configura").Rows(44)("ns_cllrddoc")
        mdlvariabilidiconfigurazione.NascColprezzonettoDoc = dt_dataset.Tables("configura").Rows(117)("NascColprezzonettoDoc")
        mdlvariabilidiconfigurazione.NascColprezzoIvatoDoc = dt_dataset.Tables("configura").Rows(118)("NascColprezzoIvatoDoc")
        mdlvariabilidiconfigurazione.NascColTipoOffertaDoc = dt_dataset.Tables("configura").Rows(81)("nscl_nt")
        mdlvariabilidiconfigurazione.NascColPrezzoAcquistoDoc = dt_dataset.Tables("configura").Rows(78)("nscl_pza")
        mdlvariabilidiconfigurazione.NascColPrezzoOrdineDoc = dt_dataset.Tables("configura").Rows(79)("nscl_pzord")
        mdlvariabilidiconfigurazione.NascColDifferenzaDoc = dt_dataset.Tables("configura").Rows(119)("NascColDifferenzaDoc")
        mdlvariabilidiconfigurazione.NascColUtileeuroDoc = dt_dataset.Tables("configura").Rows(80)("nscl_pzut")
        mdlvariabilidiconfigurazione.NascColUtilepercDoc = dt_dataset.Tables("configura").Rows(83)("nscl_utperc")
        mdlvariabilidiconfigurazione.NascColTotalenettoDoc = dt_dataset.Tables("configura").Rows(120)("NascColTotalenettoDoc")
        mdlvariabilidiconfigurazione.NascColTotaleivatoDoc = dt_dataset.Tables("configura").Rows(121)("NascColTotaleivatoDoc")
        mdlvariabilidiconfigurazione.NascColImpostaDoc = dt_dataset.Tables("configura").Rows(122)("NascColImpostaDoc")
        mdlvariabilidiconfigurazione.NascColTotalenettoAcqDoc = dt_dataset.Tables("configura").Rows(123)("NascColTotalenettoAcqDoc")
        mdlvariabilidiconfigurazione.NascColContColliDoc = dt_dataset.Tables("configura").Rows(82)("nscl_colli")
        mdlvariabilidiconfigurazione.NascColPosizioneDoc = dt_dataset.Tables("configura").Rows(92)("nsclposz")
        mdlvariabilidiconfigurazione.NascColMagazzinoDoc = dt_dataset.Tables("configura").Rows(124)("NascColMagazzinoDoc")
        mdlvariabilidiconfigurazione.NascColSpeseaccessorieDoc = dt_dataset.Tables("configura").Rows(125)("NascColSpeseaccessorieDoc")
        mdlvariabilidiconfigurazione.NascColRitenutaDoc = dt_dataset.Tables("configura").Rows(126)("NascColRitenutaDoc")
        mdlvariabilidiconfigurazione.NascColImmagineDoc = dt_dataset.Tables("configura").Rows(127)("NascColImmagineDoc")
        mdlvariabilidiconfigurazione.NascColTargaDoc = dt_dataset.Tables("configura").Rows(128)("NascColTargaDoc")

        ' Save persists the values just copied, so that the next run's crea_dtset_per_precofing
        ' would rebuild the same file if this one were deleted. Reload then re-reads them from the
        ' saved store.
        My.Settings.Save()
        My.Settings.Reload()
        dt_dataset = Nothing
    End Sub

    ''' <summary>
    ''' Loads the configuration and, if loading fails for any reason, treats configura.xml as
    ''' incompatible. It copies the file to configuraCopia.xml, deletes it, rebuilds it from the
    ''' current My.Settings, and tries to load once more. A second failure only shows a message,
    ''' leaving the settings as they were.
    ''' </summary>
    Private Sub setta_parametr_xml()
        Try
            setta_dtset_per_preconfig()
        Catch ex As Exception
            ' When the load failed and no configuration file exists, nothing is rebuilt here. The
            ' error is dropped and startup continues with the settings already in memory.
            If System.IO.File.Exists("C:\dratezo_basedati\configura.xml") = True Then
                FileCopy("C:\dratezo_basedati\configura.xml", "C:\dratezo_basedati\configuraCopia.xml") 'esegui una copia di sicurezza

                System.IO.File.Delete("C:\dratezo_basedati\configura.xml") 'cancella il file non più compatibile
                ' The rebuilt file reflects the last saved My.Settings plus the current
                ' NascCol…Doc fields. Values that were only in the discarded file are lost unless
                ' recovered from the copy.
                crea_xml_perconfigurazione()

                'riprova a settare xml che è stato rigenerato
                Try
                    setta_dtset_per_preconfig()
                Catch ex2 As Exception
                    MsgBox(ex2.Message, MsgBoxStyle.Critical)
                End Try

            End If

        End Try
    End Sub

    ''' <summary>
    ''' Performs a synchronous ClickOnce update check. It applies only when the application was
    ''' installed through ClickOnce network deployment and does nothing otherwise.
    ''' </summary>
    Private Sub InstallUpdateSyncWithInfo()
        Dim info As UpdateCheckInfo = Nothing

        If (ApplicationDeployment.IsNetworkDeployed) Then
            Dim ad As ApplicationDeployment = ApplicationDeployment.CurrentDeployment

            Try
                ' CheckForDetailedUpdate contacts the deployment server. A download failure or a
                ' non-ClickOnce context is reported and ends the method before info is used.
                info = ad.CheckForDetailedUpdate()

            Catch dde As DeploymentDownloadException
                MessageBox.Show("The new version of the application cannot be downloaded at this time. " & _
                    ControlChars.Lf & ControlChars.Lf & _
                    "Please check your network connection, or try again later. Error: " & dde.Message)
                Return

            Catch ioe As InvalidOperationException
                MessageBox.Show("This application cannot be updated. It is likely not a ClickOnce application. Error: " & _
                    ioe.Message)
                Return
            End Try

            ' An optional update asks the user and stops on Cancel. A required update only informs
            ' the user, because doUpdate stays True and the install proceeds.
            If info.UpdateAvailable Then
                Dim doUpdate As Boolean = True

                If Not info.IsUpdateRequired Then
                    Dim dr As DialogResult = MessageBox.Show("An update is available. Would you like to update the application now?", _
                        "Update Available", MessageBoxButtons.OKCancel)

                    If Not (DialogResult.OK = dr) Then
                        doUpdate = False
                    End If
                Else
                    ' Display a message that the app MUST reboot. Display the minimum required version.
                    MessageBox.Show("This application has detected a mandatory update from your current " & _
                        "version to version " & info.MinimumRequiredVersion.ToString() & _
                        ". The application will now install the update and restart.", _
                        "Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Install the update and restart the application.
                If doUpdate Then
                    Try
                        ' Update downloads and installs the new version synchronously. Restart
                        ' then relaunches the process so the new files are used.
                        ad.Update()
                        MessageBox.Show("The application has been upgraded, and will now restart.")
                        Application.Restart()
                    Catch dde As DeploymentDownloadException
                        MessageBox.Show("Cannot install the latest version of the application. " & _
                            ControlChars.Lf & ControlChars.Lf & _
                            "Please check your network connection, or try again later.")
                        Return
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole process, so closing this startup form exits the application.
    ''' </summary>
    Private Sub view_avvio_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Ctrl+Alt+K opens view_accesso on top of this form without closing it.
    ''' </summary>
    Private Sub view_avvio_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True And e.Alt = True And e.KeyCode = Keys.K Then
            Dim va As New view_accesso
            va.Show()
        End If
    End Sub
    ''' <summary>
    ''' Returns only the first line of the text file at path. Any read error, such as a missing
    ''' file, returns a blank value, which then differs from the server version in the update
    ''' comparison.
    ''' </summary>
    Private Function versionesw(path As String) As String
        Dim valore As String = ""
        Try
            Dim reader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(path)

            valore = reader.ReadLine
            reader.Close()

        Catch ex As Exception
            valore = ""
        End Try

        Return valore
    End Function
    ''' <summary>
    ''' Overwrites versionesfw.txt with valore (append is False) and reports True on success. Errors
    ''' are turned into False rather than raised.
    ''' </summary>
    Private Function scrive_versione(valore As String) As Boolean
        Dim risul As Boolean = False
        Try

            My.Computer.FileSystem.WriteAllText("C:\dratezo_basedati\versionesfw.txt", valore, False)
            risul = True

        Catch ex As Exception
            risul = False
        End Try

        Return risul
    End Function


    ''' <summary>
    ''' Startup sequence. The order matters: folders must exist before files are written into them,
    ''' the default database and XML files must exist before they are read, and settings must be
    ''' loaded before path_db is used to open the database. The license and update check runs last,
    ''' and the form stays disabled with a wait cursor until every path re-enables it.
    ''' </summary>
    Private Sub view_avvio_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor 'imposta cursore attesa
        Me.Enabled = False 'disbilita tutti i controlli in caricamento
        ' Removes any update archive left by an earlier download, so a later extraction cannot
        ' pick up a stale file.
        If System.IO.File.Exists("C:\dratezo_basedati\aggiornamento.zip") = True Then
            System.IO.File.Delete("C:\dratezo_basedati\aggiornamento.zip")
        End If
        ' Uses the font size from the settings store before setta_parametr_xml reloads it from
        ' configura.xml. A size changed only in the XML appears on the following start.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' Creates the root data folder and its fixed subfolders if they are missing.
        ' CreateDirectory is only called for folders that do not exist yet.
        If System.IO.Directory.Exists("C:\dratezo_basedati") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati")
        End If
        If System.IO.Directory.Exists("C:\dratezo_basedati\db_citta_comuni_nazioni") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\db_citta_comuni_nazioni")
        End If
        If System.IO.Directory.Exists("C:\dratezo_basedati\db_olio_sian") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\db_olio_sian")
        End If
        If System.IO.Directory.Exists("C:\dratezo_basedati\suoni") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\suoni")
        End If
        If System.IO.Directory.Exists("C:\dratezo_basedati\temp_immagini") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\temp_immagini")
        End If
        If System.IO.Directory.Exists("C:\dratezo_basedati\archivio_xml") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\archivio_xml")
        End If

        If System.IO.Directory.Exists("C:\dratezo_basedati\xmlPassive") = False Then
            System.IO.Directory.CreateDirectory("C:\dratezo_basedati\xmlPassive")
        End If

        ' Seeds the local version file with a starting value when absent, so the later comparison
        ' with the downloaded server version has a local side to compare.
        If System.IO.File.Exists("C:\dratezo_basedati\versionesfw.txt") = False Then
            scrive_versione("305")
        End If


        ' The first run copies the empty database shipped in the db_vuoto folder next to the
        ' executable. This is the path that azienda.xml's default entry points to.
        If System.IO.File.Exists("C:\dratezo_basedati\db.mdb") = False Then
            Dim percdbvuoto As String = Application.StartupPath & "\db_vuoto\db.mdb"
            FileCopy(percdbvuoto, "C:\dratezo_basedati\db.mdb")
        End If

        ' Company list first, then configuration creation (only if the file is missing), then
        ' loading it into settings. setta_parametr_xml depends on the file that
        ' crea_xml_perconfigurazione may have just written.
        crea_xml_per_collegamento_azienda()

        crea_xml_perconfigurazione()
        setta_parametr_xml()


        ' Shows the database path loaded from configuration. This is also the path used for the
        ' connection string below.
        tlspath.Text = My.Settings.path_db
        Try

            ' Reads the stored activation code through manager_tabella_azienda using the
            ' password-protected Jet connection string. The same string is kept in
            ' stringa_di_connesione for avvio_db and the helper queries.
            Dim datirego = New tabella_azienda
            'setta id attivazione
            datirego.id_azienda = 1
            'fine setta id attivazione

            stringa_di_connesione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Settings.path_db & ";Jet OLEDB:Database Password=<DB_PASSWORD>"

            Dim manager_regis As New manager_tabella_azienda(stringa_di_connesione)
            'legge codice di attivazione esistente
            datirego.codice_attivazione = manager_regis.dettagli_codattv()
            manager_regis = Nothing

            'valuta se lavorare in abbonamento o licenza

            If datirego.codice_attivazione = "" Then
                ' Without an activation code the mode is set to "NO" and startup ends here. The
                ' form is re-enabled first because Exit Sub skips the lines at the end of this
                ' method.
                abbonamento_licenza = "NO"
                Me.Cursor = Cursors.Default 'imposta curosre nomrm
                Me.Enabled = True 'abilita i controlli in caricamento
                Exit Sub
            End If

            Dim cr As String = datirego.codice_attivazione
            ' The stored code is decrypted by EncryptDecrypt, with False selecting the decrypt
            ' direction, before it is parsed.
            cr = EncryptDecrypt(datirego.codice_attivazione, "<ENCRYPTION_KEY>", False)


            ' The decrypted text is split on dashes and the second field becomes the mode. For
            ' example, a decrypted value "A-SI-B" gives str(1) = "SI". A value with no dash leaves
            ' only str(0), so str(1) throws and the Catch below sets "NO".
            Dim str As String() = Split(cr, "-")

            abbonamento_licenza = str(1)

            datirego = Nothing
        Catch ex As Exception
            ' Any failure opening the database, reading, decrypting or parsing falls back to "NO".
            ' That also skips the online version check further down.
            Me.Enabled = True 'abilita i controlli in caricamento
            Me.Cursor = Cursors.Default 'imposta curosre nomrm
            abbonamento_licenza = "NO"

        End Try

        ' Only the "SI" mode checks for updates. The list is disabled during the check so no
        ' database action can start while downloads and prompts are pending.
        If abbonamento_licenza = "SI" Then
            ListView1.Enabled = False

            ' Reads the local version before downloading. A missing or unreadable file yields a
            ' blank value, which always differs from the server version and so triggers the
            ' prompt.
            Dim version As String = versionesw("C:\dratezo_basedati\versionesfw.txt")

            If My.Computer.Network.IsAvailable Then
                ' Deletes the previous server version file so the comparison cannot use a copy
                ' from an earlier run if the new download fails partway.
                If System.IO.File.Exists("C:\dratezo_basedati\versionecorrente.txt") = True Then
                    System.IO.File.Delete("C:\dratezo_basedati\versionecorrente.txt")

                End If
                If dowload_aggiornamento_versione() = True Then
                    Dim versioneAgg As String = versionesw("C:\dratezo_basedati\versionecorrente.txt")
                    ' Plain string inequality, not a numeric order. A local "305" against a server
                    ' "306" prompts, and so does a server "304" or "305 " with a trailing space.
                    If version <> versioneAgg Then
                        Dim risp As Integer = MsgBox("E' disponibile un aggiornamento.Vuoi installarlo ora?", MsgBoxStyle.YesNo, "DrateZo")
                        ' 6 is the value MsgBox returns for Yes. Any other answer keeps the
                        ' current version and continues startup.
                        If risp = 6 Then

                            Me.Enabled = True 'abilita i controlli in caricamento
                            Me.Cursor = Cursors.Default 'ripristina il cursore normale
                            ' The startup form is disposed before the update form is shown,
                            ' handing control to view_aggiornamenti with the server version
                            ' string.
                            Me.Dispose()
                            Dim vs As New view_aggiornamenti(versioneAgg)
                            vs.Show()

                        End If
                    End If
                End If

            Else
                ' Without a network only a warning is shown. The list is re-enabled below and the
                ' program can be used on the current version.
                MsgBox("Attenzione impossibile verificare aggiornamenti perchè non sei connesso a internet", MsgBoxStyle.Exclamation, "DrateZo")
            End If

            ListView1.Enabled = True

        End If
        ' Common end of startup: this runs for "NO" after the Catch, for "SI" after the update
        ' check, and whenever the user declines the update.
        Me.Enabled = True 'abilita i controlli in caricamento
        Me.Cursor = Cursors.Default 'ripristina il cursore normale

    End Sub
    ''' <summary>
    ''' Repeats the license-and-update logic from view_avvio_Load without touching the cursor or the
    ''' Enabled state. It relies on stringa_di_connesione having been set already. Exceptions are
    ''' swallowed, so abbonamento_licenza keeps whatever value it had before the call.
    ''' </summary>
    Private Sub avvio_db()
        Try

            Dim datirego = New tabella_azienda
            'setta id attivazione
            datirego.id_azienda = 1
            'fine setta id attivazione

            Dim manager_regis As New manager_tabella_azienda(stringa_di_connesione)
            'legge codice di attivazione esistente
            datirego.codice_attivazione = manager_regis.dettagli_codattv()
            manager_regis = Nothing

            'valuta se lavorare in abbonamento o licenza

            If datirego.codice_attivazione = "" Then
                abbonamento_licenza = "NO"
                Exit Sub
            End If

            Dim cr As String = datirego.codice_attivazione
            cr = EncryptDecrypt(datirego.codice_attivazione, "<ENCRYPTION_KEY>", False)


            Dim str As String() = Split(cr, "-")

            abbonamento_licenza = str(1)

            datirego = Nothing
        Catch ex As Exception

        End Try
        ' When the try block failed before assigning, this test sees the previous value of
        ' abbonamento_licenza, not a fresh "NO".
        If abbonamento_licenza = "SI" Then
            Dim version As String = versionesw("C:\dratezo_basedati\versionesfw.txt")

            If My.Computer.Network.IsAvailable Then
                If System.IO.File.Exists("C:\dratezo_basedati\versionecorrente.txt") = True Then
                    System.IO.File.Delete("C:\dratezo_basedati\versionecorrente.txt")

                End If
                If dowload_aggiornamento_versione() = True Then
                    Dim versioneAgg As String = versionesw("C:\dratezo_basedati\versionecorrente.txt")
                    If version <> versioneAgg Then
                        Dim risp As Integer = MsgBox("E' disponibile un aggiornamento.Vuoi installarlo ora?", MsgBoxStyle.YesNo, "DrateZo")
                        If risp = 6 Then
                            ' As in view_avvio_Load, this form is disposed and view_aggiornamenti
                            ' takes over with the server version.
                            Me.Dispose()
                            Dim vs As New view_aggiornamenti(versioneAgg)
                            vs.Show()

                        End If
                    End If
                End If

            Else
                MsgBox("Attenzione impossibile verificare aggiornamenti perchè non sei connesso a internet", MsgBoxStyle.Exclamation, "DrateZo")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Compacts a Jet database by writing a compacted copy from Origine to Destinazione with JRO,
    ''' using the same password on both sides. Returns True on success. On error it shows the
    ''' message and returns False, and the caller then keeps the original file. msg controls only
    ''' the success message.
    ''' </summary>
    Function CompattaDB(ByVal Origine As String, ByVal Destinazione As String, ByVal msg As Boolean) As Boolean
        CompattaDB = True
        Try
            Dim obJetto As New JRO.JetEngine()

            ' The destination is a new file. Both callers delete any leftover dbNews_.mdb before
            ' calling, so each compaction starts without a previous output file in place.
            obJetto.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Origine & ";Jet OLEDB:Database Password=<DB_PASSWORD>", _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Destinazione & ";Jet OLEDB:Database Password=<DB_PASSWORD>")

            If msg = True Then
                MsgBox("Compatta e ripristina avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
            End If


        Catch ex As Exception
            CompattaDB = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Function

    ''' <summary>
    ''' Empties the lookup and master tables of a database freshly copied from the db_vuoto template
    ''' (ListView case 6), giving the user a blank database. Each DELETE has no WHERE clause and
    ''' removes every row of its table. Errors are not caught here and propagate to the double-click
    ''' handler.
    ''' </summary>
    Private Sub azzera_prima_installazione(pathdb As String)
        Dim stringaDiConnessione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathdb & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
        Dim connAcc As New OleDbConnection(stringaDiConnessione)
        ' One connection is opened for all the deletes and closed at the end. The commands run in
        ' sequence on it, outside any transaction, so a failure partway leaves the earlier tables
        ' already emptied.
        connAcc.Open()
        Dim SQL As String = ""
        SQL = "DELETE FROM anagrafica"
        Dim comando As New OleDbCommand
        comando.Connection = connAcc
        comando.CommandText = SQL
        comando.ExecuteNonQuery()
        comando = Nothing

        Dim SQL1 As String = ""
        SQL1 = "DELETE FROM anagrafica"
        Dim comando1 As New OleDbCommand
        comando1.Connection = connAcc
        comando1.CommandText = SQL1
        comando1.ExecuteNonQuery()
        comando1 = Nothing

        Dim SQL2 As String = ""
        SQL2 = "DELETE FROM cultivar"
        Dim comando2 As New OleDbCommand
        comando2.Connection = connAcc
        comando2.CommandText = SQL2
        comando2.ExecuteNonQuery()
        comando2 = Nothing

        Dim SQL3 As String = ""
        SQL3 = "DELETE FROM imballi"
        Dim comando3 As New OleDbCommand
        comando3.Connection = connAcc
        comando3.CommandText = SQL3
        comando3.ExecuteNonQuery()
        comando3 = Nothing

        Dim SQL4 As String = ""
        SQL4 = "DELETE FROM nomeclatore_sian"
        Dim comando4 As New OleDbCommand
        comando4.Connection = connAcc
        comando4.CommandText = SQL4
        comando4.ExecuteNonQuery()
        comando4 = Nothing

        Dim SQL5 As String = ""
        SQL5 = "DELETE FROM nomeclatore_sian"
        Dim comando5 As New OleDbCommand
        comando5.Connection = connAcc
        comando5.CommandText = SQL5
        comando5.ExecuteNonQuery()
        comando5 = Nothing

        Dim SQL6 As String = ""
        SQL6 = "DELETE FROM articoli"
        Dim comando6 As New OleDbCommand
        comando6.Connection = connAcc
        comando6.CommandText = SQL6
        comando6.ExecuteNonQuery()
        comando6 = Nothing

        connAcc.Close()
        connAcc = Nothing
    End Sub
    ''' <summary>
    ''' Reports whether the aggiornamenti table contains the row with id 95. ListView case 0 uses
    ''' this as a precondition for the one-time compaction. Any query error returns False.
    ''' </summary>
    Private Function aggiornamento_95() As Boolean

        'aggiorna id a 95 su aggiornamenti poer installazioni attivate a data 17072019
        Dim aggiornamento_eff As Boolean = False

        ' The connection is opened before the Try, so a database that cannot be opened raises to
        ' the caller. Case 0 catches that and shows the message.
        Dim connAcc As New OleDbConnection(stringa_di_connesione)
        connAcc.Open()
        Try
            Dim codice As Integer

            Dim comando As New OleDbCommand
            comando.CommandText = "SELECT id FROM aggiornamenti WHERE id=95"
            comando.Connection = connAcc
            ' ExecuteScalar returns Nothing when no row matches, which converts to 0 in the
            ' Integer. For example, a table without id 95 yields 0 and the function returns False.
            codice = comando.ExecuteScalar()
            comando = Nothing

            If codice = 95 Then
                aggiornamento_eff = True
            End If

            connAcc.Close()
            connAcc = Nothing

        Catch ex As Exception
            connAcc.Close()
            connAcc = Nothing
            aggiornamento_eff = False
        End Try

        Return aggiornamento_eff
    End Function
    ''' <summary>
    ''' Reads the compattazione flag from the azienda table. True means the one-time compaction in
    ''' ListView case 0 has already been done and should be skipped.
    ''' </summary>
    Private Function stato_compattazione() As Boolean

        Dim connAcc As New OleDbConnection(stringa_di_connesione)
        connAcc.Open()
        Dim stato_compattazione_impext As Boolean
        Try
            stato_compattazione_impext = False

            Dim comando As New OleDbCommand
            comando.CommandText = "SELECT compattazione FROM azienda"
            comando.Connection = connAcc
            ' ExecuteScalar takes the first column of the first row. If the table is empty,
            ' Nothing converts to False. A null flag makes the Boolean conversion throw, which the
            ' Catch also maps to False.
            stato_compattazione_impext = comando.ExecuteScalar()
            comando = Nothing


            connAcc.Close()
            connAcc = Nothing

        Catch ex As Exception
            connAcc.Close()
            connAcc = Nothing
            stato_compattazione_impext = False
        End Try

        Return stato_compattazione_impext
    End Function
    ''' <summary>
    ''' Marks the one-time compaction as done by setting compattazione to true on every row of
    ''' azienda, so stato_compattazione returns True afterwards. Update errors are ignored after
    ''' closing the connection.
    ''' </summary>
    Private Sub compattazione()

        Dim connAcc As New OleDbConnection(stringa_di_connesione)
        connAcc.Open()
        Try

            Dim comando As New OleDbCommand
            comando.CommandText = "UPDATE AZIENDA set compattazione=true"
            comando.Connection = connAcc
            comando.ExecuteNonQuery()
            comando = Nothing

            connAcc.Close()
            connAcc = Nothing

        Catch ex As Exception
            connAcc.Close()
            connAcc = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Runs one action per ListView item, chosen by the item's position in the list, not its text.
    ''' Reordering the items in the designer changes which code each entry runs.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim selezione As ListViewItem
        ' Takes the first selected item. The handler assumes a double-click has selected one; with
        ' no selection, SelectedItems(0) throws.
        selezione = ListView1.SelectedItems(0)
        Select Case selezione.Index
            Case 0

                Try

                    ' Opening requires a configured database path. An empty path stops here with a
                    ' warning before any connection string is built.
                    If My.Settings.path_db = "" Then
                        MsgBox("Collegarsi ad un database", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    ' Rebuilds the shared connection string from the current path, because case 1
                    ' or 2 may have changed path_db since startup.
                    stringa_di_connesione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Settings.path_db & ";Jet OLEDB:Database Password=<DB_PASSWORD>"


                    If My.Settings.path_db = "" Then
                        MsgBox("Collegare un database", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    ' Reads the demo checkbox directly, in addition to chkdim_Click, so
                    ' demo_licenza matches the box even if it was never clicked.
                    If chkdim.Checked = True Then
                        demo_licenza = "SI"
                    Else
                        demo_licenza = ""
                    End If

                    'controlla se ci sono accounts e avvia schermata accesso
                    Dim account_ As New manager_tabella_account(stringa_di_connesione)
                    Dim counta As Integer = account_.conta_account()

                    ' conta_account returns -1 when the accounts table cannot be counted. The
                    ' table is then created and the login form is pre-filled with the first-access
                    ' credentials.
                    If counta = -1 Then
                        account_.crea_tabella()
                        account_ = Nothing
                        MsgBox("User/Password del primo accesso è admin/admin", MsgBoxStyle.Information, "DrateZo")
                        Dim va As New view_accedi_sistema
                        va.txtuser.Text = "admin"
                        va.txtpassword.Text = "admin"
                        va.Show()

                        ' This form is disposed after the login form is shown, so the startup
                        ' window goes away without its FormClosed handler ending the process
                        ' through a Close call.
                        Me.Dispose()

                    Else
                        ' Works out the Jet lock file name next to the database: same folder and
                        ' base name with .ldb. For example, D:\dati\db.mdb gives D:\dati\db.ldb.
                        Dim d_inf As FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.path_db)
                        Dim pth As String = System.IO.Path.GetDirectoryName(My.Settings.path_db)
                        Dim nome_file As String = d_inf.Name
                        Dim solo_nome_file As String = System.IO.Path.GetFileNameWithoutExtension(nome_file)

                        Dim compiledfilepath As String = System.IO.Path.Combine(pth, solo_nome_file & ".ldb")

                        ' A lock file means the database is already open elsewhere. The backup and
                        ' compaction are skipped and the login form opens directly, because
                        ' compacting needs exclusive access and would delete the file in use.
                        If Dir(compiledfilepath, FileAttribute.Normal) <> "" Then

                            Dim va As New view_accedi_sistema
                            va.Show()
                            Me.Dispose()
                            Exit Sub
                        End If
                        'crea copia database prima di procedere con l'avvio
                        If crea_copia_di_avvio() = True Then
                            ' Compaction runs once per database: only when the aggiornamenti row
                            ' with id 95 exists and the azienda table does not yet carry the
                            ' compaction flag.
                            If aggiornamento_95() = True Then
                                If stato_compattazione() = False Then
                                    If Dir(System.IO.Path.Combine(pth, "dbNews_.mdb"), FileAttribute.Normal) <> "" Then
                                        Kill(System.IO.Path.Combine(pth, "dbNews_.mdb"))
                                    End If

                                    ' Compacts into dbNews_.mdb beside the database. Only on
                                    ' success is the original deleted and the compacted copy
                                    ' renamed to the original file name, then the flag set so
                                    ' later starts skip this step.
                                    If CompattaDB(My.Settings.path_db, System.IO.Path.Combine(pth, "dbNews_.mdb"), False) = True Then
                                        Kill(My.Settings.path_db)
                                        My.Computer.FileSystem.RenameFile(System.IO.Path.Combine(pth, "dbNews_.mdb"), nome_file)
                                        compattazione()
                                    End If

                                End If

                            End If


                            Dim va As New view_accedi_sistema
                            va.Show()
                            Me.Dispose()

                        End If
                    End If

                Catch ex As Exception
                    ' Any error in the open sequence (counting accounts, backup, compaction,
                    ' renaming) is shown, and the user remains on this form.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                End Try


            Case 1
                ' Lets the user pick another .mdb. The new path is saved to the settings store at
                ' once and shown in tlspath, but the connection string is only rebuilt when case 0
                ' runs.
                Dim o As New OpenFileDialog
                o.Filter = "Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
                If o.ShowDialog = Windows.Forms.DialogResult.OK Then
                    My.Settings.path_db = o.FileName
                    My.Settings.Save()
                    My.Settings.Reload()
                    tlspath.Text = My.Settings.path_db

                End If

            Case 2
                ' Resets the database path to the default location created at startup.
                My.Settings.path_db = "C:\dratezo_basedati\db.mdb"
                My.Settings.Save()
                My.Settings.Reload()
                tlspath.Text = My.Settings.path_db
            Case 3
                Dim s As New SaveFileDialog
                s.Filter = "Access files (*.mdb*)|*.mdb"
                If s.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Copies the current database file to the chosen destination. Cases 3 and 4
                    ' run the same copy.
                    FileCopy(My.Settings.path_db, s.FileName)
                End If
            Case 4
                Dim sc As New SaveFileDialog
                sc.Filter = "Access files (*.mdb*)|*.mdb"
                If sc.ShowDialog = Windows.Forms.DialogResult.OK Then
                    FileCopy(My.Settings.path_db, sc.FileName)
                End If
            Case 5
                ' Manual compaction follows the same steps as case 0 but shows the success
                ' message. It does not check the lock file or set the compaction flag, and it runs
                ' only after a successful backup.
                If crea_copia_di_avvio() = True Then
                    Dim d_inf As FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.path_db)

                    Dim pth As String = System.IO.Path.GetDirectoryName(My.Settings.path_db)
                    Dim nome_file As String = d_inf.Name

                    If Dir(System.IO.Path.Combine(pth, "dbNews_.mdb"), FileAttribute.Normal) <> "" Then
                        Kill(System.IO.Path.Combine(pth, "dbNews_.mdb"))
                    End If


                    If CompattaDB(My.Settings.path_db, System.IO.Path.Combine(pth, "dbNews_.mdb"), True) = True Then
                        Kill(My.Settings.path_db)
                        My.Computer.FileSystem.RenameFile(System.IO.Path.Combine(pth, "dbNews_.mdb"), nome_file)
                    End If

                End If

            Case 6
                Dim nd As New SaveFileDialog
                nd.Filter = "Access files (*.mdb*)|*.mdb"
                If nd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Creates a new empty database at the chosen path from the template next to
                    ' the executable, then clears its data tables. path_db is not changed, so the
                    ' new file is not selected automatically.
                    FileCopy(Application.StartupPath & "\db_vuoto\db.mdb", nd.FileName)
                    azzera_prima_installazione(nd.FileName)


                End If

            Case 7
                ' Opens the company settings window while keeping this form open.
                Dim ai As New view_imposta_azienda
                ai.Show()
            Case 8
                ' These entries dispose this form first, then show the company search or the
                ' backup list in its place.
                Me.Dispose()
                Dim ca As New view_cerca_aziende
                ca.Show()
            Case 9
                Me.Dispose()
                Dim csv As New elenco_file_copie_di_sicurezza
                csv.Show()
            Case 10
                ' Opens the folder containing the current database in the shell. Process.Start
                ' with a directory path opens it in the file explorer.
                Dim d_inf As New FileInfo(My.Settings.path_db)
                Dim pth As String = d_inf.DirectoryName
                Process.Start(pth)

            Case 11
                ' Opens the program's own installation folder in the same way.
                Dim d_inf As New FileInfo(Application.StartupPath)
                Dim pth As String = d_inf.FullName
                Process.Start(pth)

            Case 12
                ' Launches the executable under the assistenzaremota folder next to the program.
                Process.Start(Application.StartupPath & "\assistenzaremota\Supremo.exe")
        End Select
    End Sub
    ''' <summary>
    ''' Copies the current database into C:\dratezo_basedati\copiesicurezza under a name made from
    ''' the current date and time followed by the company name. It returns True when the copy
    ''' succeeds. Any error shows its message and returns False, which stops case 0 and case 5 from
    ''' going on.
    ''' </summary>
    Public Function crea_copia_di_avvio() As Boolean
        crea_copia_di_avvio = True
        Try
            Dim pathd As String

            'crea cartella copie di sicurezza
            If System.IO.Directory.Exists("C:\dratezo_basedati\copiesicurezza") = False Then
                System.IO.Directory.CreateDirectory("C:\dratezo_basedati\copiesicurezza")
            End If
            'fine

            'definisce nome azienda
            Dim base As String = "Azienda Default"
            Try
                Dim dt_dataset As New DataSet
                dt_dataset.ReadXml("C:\dratezo_basedati\azienda.xml")

                For i = 0 To dt_dataset.Tables("aziende").Rows.Count - 1

                    ' Exact string comparison, so a path differing only in case or in a trailing
                    ' character will not match its entry.
                    If dt_dataset.Tables("aziende").Rows(i)("percorso") = My.Settings.path_db Then
                        base = dt_dataset.Tables("aziende").Rows(i)("tipo")
                    End If
                Next
            Catch ex As Exception


            End Try

            'imposta nome db
            Dim datasort As String = DateTime.Now
            ' DateTime.Now is turned into text in the current culture, then slashes and colons are
            ' removed so the name is a legal file name. For a culture writing "dd/MM/yyyy
            ' HH:mm:ss", the name becomes "ddMMyyyy HHmmss" followed by the company name and .mdb;
            ' the space in the middle is kept.
            Dim stringasenzaslash As String = Replace(datasort, "/", "")
            Dim stringasenzapunto As String = Replace(stringasenzaslash, ":", "")

            ' The timestamp, with one-second resolution, is what keeps successive backups apart.
            pathd = stringasenzapunto & base & ".mdb"
            'crea copia di sicurezza
            FileCopy(My.Settings.path_db, "C:\dratezo_basedati\copiesicurezza\" & pathd)
            'fine
        Catch ex As Exception
            MsgBox(ex.Message)
            crea_copia_di_avvio = False
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation, downloads the update archive, unpacks it into a fresh aggiornamento
    ''' folder and starts the setup program inside it. Returns True only when setup was launched. A
    ''' No answer, a download failure or an extraction error all return False.
    ''' </summary>
    Private Function scarica_aggiornamento() As Boolean
        scarica_aggiornamento = False
        Try
            Dim risp As Integer = MsgBox("Sei sicuro di voler scaricare l'aggiornamento?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                scarica_aggiornamento = False
                Me.Cursor = Cursors.Default
                Exit Function
            End If


            ' Removes any previous archive first so dowload_aggiornamento writes a fresh file.
            If System.IO.File.Exists("C:\dratezo_basedati\aggiornamento.zip") = True Then System.IO.File.Delete("C:\dratezo_basedati\aggiornamento.zip")
            Me.Cursor = Cursors.WaitCursor
            If dowload_aggiornamento() = True Then
                If System.IO.Directory.Exists("C:\dratezo_basedati\aggiornamento") = True Then
                    ' The old extraction folder is deleted recursively so files from a previous
                    ' update cannot mix with the new ones.
                    System.IO.Directory.Delete("C:\dratezo_basedati\aggiornamento", True)
                End If
                ' DotNetZip's ZipFile.Read opens the archive, and the Using block releases it
                ' after every entry has been extracted with its relative path under the target
                ' folder.
                Using zip1 As ZipFile = ZipFile.Read("C:\dratezo_basedati\aggiornamento.zip")
                    Dim e As ZipEntry
                    For Each e In zip1
                        e.Extract("C:\dratezo_basedati\aggiornamento")
                    Next
                End Using
                Me.Cursor = Cursors.Default
                ' The setup path is fixed: the archive must contain installazioni\setup.exe at its
                ' root, or Process.Start throws and the Catch returns False.
                Process.Start("C:\dratezo_basedati\aggiornamento\installazioni\setup.exe")
                scarica_aggiornamento = True


            Else
                scarica_aggiornamento = False
            End If

        Catch ex As Exception
            scarica_aggiornamento = False
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Downloads one file over FTP with the given credentials into a local folder and can then
    ''' delete it from the server. The URL is ftpAddress plus fileToDownload, so the address must
    ''' end with a slash. Returns False on any error, restoring the cursor in both cases.
    ''' </summary>
    Private Function DownloadSingleFile(ByVal ftpAddress As String, ByVal ftpUser As String, _
    ByVal ftpPassword As String, ByVal fileToDownload As String, _
    ByVal downloadTargetFolder As String, _
    ByVal deleteAfterDownload As Boolean, ByVal attiva As Boolean) As Boolean

        DownloadSingleFile = False


        Try

            If attiva = True Then

            End If
            Me.Cursor = Cursors.WaitCursor

            ' Compose the Download URL from ftp server an the file to download.

            Dim downloadUrl As String = ftpAddress + fileToDownload

            ' Determine filename from fileToDownload

            Dim targetFile As String = System.IO.Path.GetFileName(downloadUrl)

            ' Convert all "/" to "\" & add to download folder -> download target is 
            ' the download path on local disk. 
            targetFile = targetFile.Replace("/", "\")
            ' Local target = folder + file name. The folder must end with a backslash, because
            ' "C:\tmp" + "a.zip" would give "C:\tmpa.zip".
            targetFile = downloadTargetFolder + targetFile

            'Start the download
            If attiva = True Then
                ' With attiva, the download shows the built-in progress dialog and uses a 1000 ms
                ' connection timeout. With overwrite set to False, an existing target file makes
                ' the call throw.
                My.Computer.Network.DownloadFile(downloadUrl, targetFile, ftpUser, ftpPassword, True, 1000, False)
            Else
                ' Without attiva, the short overload downloads silently with its default timeout.
                My.Computer.Network.DownloadFile(downloadUrl, targetFile, ftpUser, ftpPassword)
            End If

            'check if delete after download is selected

            If deleteAfterDownload = True Then

                ' Instantiate an FTP WebRequest object with the download url.

                Dim ftpRequest1 As System.Net.FtpWebRequest = Nothing

                ' A second request to the same URL with the DeleteFile method removes the file
                ' from the server. GetResponse is what actually sends the command.
                ftpRequest1 = System.Net.WebRequest.Create(downloadUrl)

                With ftpRequest1

                    ' Set the user/pwd credentials and the method

                    ' For deletion,  the WebRequestMethods.

                    ' Ftp.DeleteFile is used

                    .Credentials = New Net.NetworkCredential(ftpUser, ftpPassword)

                    .Method = Net.WebRequestMethods.Ftp.DeleteFile

                End With

                ' After setting options, turn the method (above, Delete) and 
                ' turn it into a FTPWebResponse so that it will execute.

                Dim ftpResponse1 As System.Net.FtpWebResponse = CType( _
                 ftpRequest1.GetResponse, System.Net.FtpWebResponse)

                ' Close the ftpResponse, close the ftpRequest, set all to nothing

                ftpResponse1.Close()
                ftpRequest1 = Nothing
            End If

            Me.Cursor = Cursors.Default

            DownloadSingleFile = True
        Catch ex As Exception
            DownloadSingleFile = False
            Me.Cursor = Cursors.Default

        End Try

    End Function
    ''' <summary>
    ''' The timer turns itself off on its first tick, so each Enabled = True elsewhere yields at
    ''' most one tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Downloads the update archive to C:\dratezo_basedati\aggiornamento.zip. Returns True once the
    ''' file is saved. Any error is shown and returns False.
    ''' </summary>
    Private Function dowload_aggiornamento() As Boolean

        dowload_aggiornamento = False
        Try
            If System.IO.File.Exists("C:\dratezo_basedati\aggiornamento.zip") = True Then System.IO.File.Delete("C:\dratezo_basedati\aggiornamento.zip")
            Dim Url As String = "http://www.updates.example/app/aggiornamento.zip"
            Dim request As System.Net.WebRequest
            ' GetResponse on the request fails early with a clear message when the address cannot
            ' be reached, before WebClient starts writing the file.
            request = System.Net.WebRequest.Create(Url)
            Dim response As System.Net.WebResponse
            response = request.GetResponse()
            Dim MyWebClient As System.Net.WebClient
            MyWebClient = New System.Net.WebClient
            ' WebClient writes the whole response to the local zip path, replacing the file
            ' deleted at the start.
            MyWebClient.DownloadFile(Url, "C:\dratezo_basedati\aggiornamento.zip")

            dowload_aggiornamento = True

            Dim Length As Integer
            Length = CInt(request.ContentLength)
            Length = Length / 1024
        Catch ex As Exception
            dowload_aggiornamento = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Function
    ''' <summary>
    ''' Fetches the server version file into versionecorrente.txt for the startup comparison.
    ''' Returns True once saved. On failure it shows the error and returns False, and the caller
    ''' then skips the update prompt.
    ''' </summary>
    Private Function dowload_aggiornamento_versione() As Boolean

        dowload_aggiornamento_versione = False
        Try
            If System.IO.File.Exists("C:\dratezo_basedati\versionecorrente.txt") = True Then System.IO.File.Delete("C:\dratezo_basedati\versionecorrente.txt")
            Dim Url As String = "http://www.updates.example/app/versionecorrente.txt"
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(Url)
            Dim response As System.Net.WebResponse
            ' Reachability is checked first and the response closed at once, then the file is
            ' downloaded with a separate WebClient that is disposed afterwards.
            response = request.GetResponse()
            response.Close()
            Dim MyWebClient As System.Net.WebClient
            MyWebClient = New System.Net.WebClient
            MyWebClient.DownloadFile(Url, "C:\dratezo_basedati\versionecorrente.txt")
            MyWebClient.Dispose()

            dowload_aggiornamento_versione = True


        Catch ex As Exception
            dowload_aggiornamento_versione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Function

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub chkdim_CheckedChanged(sender As Object, e As EventArgs) Handles chkdim.CheckedChanged

    End Sub

    ''' <summary>
    ''' Keeps demo_licenza in step with the checkbox on every click. ListView case 0 re-reads the
    ''' box as well before opening the database.
    ''' </summary>
    Private Sub chkdim_Click(sender As Object, e As EventArgs) Handles chkdim.Click
        If chkdim.Checked = True Then
            demo_licenza = "SI"
        Else
            demo_licenza = ""
        End If
    End Sub
End Class
