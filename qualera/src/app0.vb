' Turns lists of stock records and maintenance records into DataTables and shows each as a local
' RDLC report in a maximised modal preview, and declares plain property classes for nations,
' warehouse nomenclature entries, bank accounts, origins, payment schedule rows and ports. Every
' print routine follows the same order: build columns named after the report dataset's fields,
' copy one row per list item, bind the table under the dataset name the .rdlc expects, set report
' parameters, then host the ReportViewer inside a view_anteprima form. The two stock routines also
' load the company record with id 1 through manager_tabella_azienda, using the module's shared
' connection string, to pass a quantity-decimals parameter. The model classes contain only getters
' and setters over private fields.
Imports ixtelio
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports Ionic
Imports System.Security.Cryptography
Imports iTextSharp
Imports System.Data.OleDb
Imports Newtonsoft.Json

Partial Module Module1
    ''' <summary>
    ''' Shared connection string read by stampa_giacenze and stampa_movimenti when they build a
    ''' manager_tabella_azienda, so it has to be assigned before either routine runs;
    ''' stampa_manutenzioni does not use it.
    ''' </summary>
    Public stringa_di_connesione As String
    ''' <summary>
    ''' Prints a stock report: each element of lst_giac becomes one row in list order, and magazzino
    ''' and giacenza are shown after the fixed labels "Magazzino: " and "Giacenza al: ". An empty
    ''' list still opens the preview with no data rows, while a Nothing list fails at lst_giac.Count
    ''' before any window appears.
    ''' </summary>
    Public Sub stampa_giacenze(lst_giac As List(Of ixtelio.tabella_movimenti_magazzino), magazzino As String, giacenza As String)
        Dim dt As New DataTable
        Dim dcMagazzino As DataColumn
        Dim dcOrigine As DataColumn
        Dim dcArticolo As DataColumn
        Dim dcTipologia As DataColumn
        Dim dcAnnata As DataColumn
        Dim dcGiacenza As DataColumn
        ' Column names must match the fields of the dtsetgiacenze dataset in giacenze.rdlc.
        ' Because giacenza is typed Double, each assigned value is converted to a number when the
        ' row is filled rather than when the report renders.
        dcArticolo = New DataColumn("articolo", GetType(String))
        dt.Columns.Add(dcArticolo)
        dcTipologia = New DataColumn("tipologia", GetType(String))
        dt.Columns.Add(dcTipologia)
        dcAnnata = New DataColumn("annata", GetType(String))
        dt.Columns.Add(dcAnnata)
        dcGiacenza = New DataColumn("giacenza", GetType(Double))
        dt.Columns.Add(dcGiacenza)
        dcMagazzino = New DataColumn("magazzino", GetType(String))
        dt.Columns.Add(dcMagazzino)
        dcOrigine = New DataColumn("origine", GetType(String))
        dt.Columns.Add(dcOrigine)
        ' The upper bound is Count - 1, so a list of 3 items fills rows 0, 1 and 2, and an empty
        ' list skips the loop entirely.
        For i As Integer = 0 To lst_giac.Count - 1
            Dim dw As DataRow
            dw = dt.NewRow()
            dw("articolo") = lst_giac(i).descrizione_articolo
            dw("tipologia") = lst_giac(i).descrizione_cultivar
            dw("annata") = lst_giac(i).annata
            dw("giacenza") = lst_giac(i).giacenza
            ' The magazzino and origine columns get an empty string on every row; the warehouse
            ' name reaches the report only through the magazzino parameter set below.
            dw("magazzino") = ""
            dw("origine") = ""
            dt.Rows.Add(dw)
        Next
        ' The viewer is built entirely in code and added to the preview form later; Local
        ' processing renders the .rdlc in-process from the bound DataTable, with no report server
        ' involved.
        Dim report As New Microsoft.Reporting.WinForms.ReportViewer
        With report
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The path is built from the executable's folder, so giacenze.rdlc has to be deployed
            ' in a "report" subfolder beside the program.
            .LocalReport.ReportPath = Application.StartupPath() & "\report\giacenze.rdlc"
            ' "dtsetgiacenze" must equal the dataset name declared inside the .rdlc, or the report
            ' cannot locate its rows.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetgiacenze", dt))
            ' This first refresh runs before any parameter is set; the later RefreshReport calls
            ' render again with the parameter values in place.
            .RefreshReport()
            ' Each SetParameters call supplies one value, and every parameter name used here must
            ' be declared in the report definition.
            Dim parameter As New Microsoft.Reporting.WinForms.ReportParameter("magazzino", "Magazzino: " & magazzino)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing
            parameter = New Microsoft.Reporting.WinForms.ReportParameter("giacenzaal", "Giacenza al: " & giacenza)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing
            ' The company record is loaded on every print: a blank tabella_azienda carrying only
            ' id_azienda = 1 is passed in, and the record returned by dettagli_record replaces the
            ' local variable.
            Dim man_aziende As New manager_tabella_azienda(stringa_di_connesione)
            Dim dettagli_azienda As New tabella_azienda
            dettagli_azienda.id_azienda = 1
            dettagli_azienda = man_aziende.dettagli_record(dettagli_azienda)
            ' A non-numeric decimali_qta is replaced with 0 before it becomes a parameter; a
            ' stored value of 2 passes through unchanged and is handed to the report as the text
            ' "2".
            If Not IsNumeric(dettagli_azienda.decimali_qta) Then
                dettagli_azienda.decimali_qta = 0
            End If
            parameter = New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", dettagli_azienda.decimali_qta)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing
            .RefreshReport()
            ' DisplayName is the report name the viewer shows and suggests when the report is
            ' exported.
            .LocalReport.DisplayName = "Giacenze"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            ' Dock Fill makes the viewer take up the whole preview form once it is added to the
            ' form's controls.
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' ShowDialog blocks until the user closes the preview. A form shown modally is not
        ' disposed when it closes, so Dispose is called here, and it releases the hosted
        ' ReportViewer along with the form.
        Dim viewer As New view_anteprima
        viewer.Controls.Add(report)
        ' Refreshed once more after the viewer is placed on the form, so the rendered pages fill
        ' the final control size.
        report.RefreshReport()
        viewer.WindowState = FormWindowState.Maximized
        viewer.ShowDialog()
        viewer.Dispose()

    End Sub
    ''' <summary>
    ''' Prints a list of stock movements, one row per element of lst_giac, for the report
    ''' movimenti_magazzino_dorvarel.rdlc. Unlike magazzino, which gets the "Magazzino: " prefix,
    ''' dalal is passed to the report exactly as received, so the caller formats the period text.
    ''' </summary>
    Public Sub stampa_movimenti(lst_giac As List(Of ixtelio.tabella_movimenti_magazzino), magazzino As String, dalal As String)
        Dim dt As New DataTable
        Dim nop As DataColumn
        Dim dtop As DataColumn
        Dim causale As DataColumn
        Dim tipodoc As DataColumn
        Dim magsest As DataColumn
        Dim ndoc As DataColumn
        Dim datadoc As DataColumn
        Dim soggetto As DataColumn
        Dim dcArticolo As DataColumn
        Dim dcTipologia As DataColumn
        Dim dcAnnata As DataColumn
        Dim dcCarico As DataColumn
        Dim dcScarico As DataColumn
        Dim dcRecipiente As DataColumn
        Dim dcLottoConf As DataColumn
        Dim dcGiacPrima As DataColumn
        Dim dcGiacDopo1 As DataColumn
        Dim dcUm As DataColumn
        Dim dcAnno As DataColumn
        Dim dcnote As DataColumn
        Dim dccom As DataColumn
        ' Column names and types must match the fields of the dtsetmovmag dataset in
        ' movimenti_magazzino_dorvarel.rdlc. DataRow converts each assigned value to the column
        ' type and raises an exception when it cannot.
        nop = New DataColumn("nop", GetType(Integer))
        dt.Columns.Add(nop)
        ' dtop and datadoc are Date columns and nop is an Integer column, so the values assigned
        ' to them in the loop must convert to those types.
        dtop = New DataColumn("dtop", GetType(Date))
        dt.Columns.Add(dtop)
        causale = New DataColumn("causale", GetType(String))
        dt.Columns.Add(causale)
        tipodoc = New DataColumn("tipodoc", GetType(String))
        dt.Columns.Add(tipodoc)
        magsest = New DataColumn("magsest", GetType(String))
        dt.Columns.Add(magsest)
        ndoc = New DataColumn("ndoc", GetType(String))
        dt.Columns.Add(ndoc)
        datadoc = New DataColumn("datadoc", GetType(Date))
        dt.Columns.Add(datadoc)
        soggetto = New DataColumn("soggetto", GetType(String))
        dt.Columns.Add(soggetto)
        dcArticolo = New DataColumn("articolo", GetType(String))
        dt.Columns.Add(dcArticolo)
        dcTipologia = New DataColumn("tipologia", GetType(String))
        dt.Columns.Add(dcTipologia)
        dcAnnata = New DataColumn("annata", GetType(String))
        dt.Columns.Add(dcAnnata)
        dcCarico = New DataColumn("carico", GetType(Double))
        dt.Columns.Add(dcCarico)
        dcScarico = New DataColumn("scarico", GetType(Double))
        dt.Columns.Add(dcScarico)
        dcRecipiente = New DataColumn("recipiente", GetType(String))
        dt.Columns.Add(dcRecipiente)
        dcLottoConf = New DataColumn("lotto_conf", GetType(String))
        dt.Columns.Add(dcLottoConf)
        dcGiacPrima = New DataColumn("giacprima", GetType(Double))
        dt.Columns.Add(dcGiacPrima)
        dcGiacDopo1 = New DataColumn("giacdopo1", GetType(Double))
        dt.Columns.Add(dcGiacDopo1)
        dcUm = New DataColumn("um", GetType(String))
        dt.Columns.Add(dcUm)
        dcAnno = New DataColumn("anno", GetType(String))
        dt.Columns.Add(dcAnno)
        dcnote = New DataColumn("note", GetType(String))
        dt.Columns.Add(dcnote)
        dccom = New DataColumn("committente", GetType(String))
        dt.Columns.Add(dccom)
        ' Rows are added in the order the movements appear in the list; no sorting or grouping
        ' happens here.
        For i As Integer = 0 To lst_giac.Count - 1
            Dim dw As DataRow
            dw = dt.NewRow()
            ' numero_operazioni_sian is stored in an Integer column, so a value such as "12"
            ' becomes the integer 12 when it is assigned.
            dw("nop") = lst_giac(i).numero_operazioni_sian
            dw("dtop") = lst_giac(i).data_operazione
            dw("causale") = lst_giac(i).descrizione_nomeclatore
            dw("tipodoc") = lst_giac(i).descrizione_tipodocumento
            dw("magsest") = lst_giac(i).descrizione_magazzino_destinazione
            dw("ndoc") = lst_giac(i).numero_documento
            ' data_documento is copied only when IsDate accepts it; otherwise the datadoc cell
            ' stays DBNull. A movement with no document date therefore still produces a row, just
            ' with an empty document date.
            If IsDate(lst_giac(i).data_documento) = True Then
                dw("datadoc") = lst_giac(i).data_documento
            End If
            dw("soggetto") = lst_giac(i).denominazione_anagrafica
            dw("articolo") = lst_giac(i).descrizione_articolo
            dw("tipologia") = lst_giac(i).descrizione_cultivar
            dw("annata") = lst_giac(i).annata
            ' carico and scarico go into separate Double columns, so each row carries both
            ' amounts, and the report reads them side by side with giacprima and giacdopo1.
            dw("carico") = lst_giac(i).carico
            dw("scarico") = lst_giac(i).scarico
            dw("recipiente") = lst_giac(i).descrizione_recipiente
            dw("lotto_conf") = lst_giac(i).codice_lotto
            dw("giacprima") = lst_giac(i).giacenza_prima
            dw("giacdopo1") = lst_giac(i).giacenza_dopo
            dw("um") = lst_giac(i).um
            dw("anno") = lst_giac(i).anno
            dw("note") = lst_giac(i).annotazioni
            ' The committente column is the last of the 21 columns created above; every column is
            ' assigned once per row.
            dw("committente") = lst_giac(i).denominazione_committente

            dt.Rows.Add(dw)
        Next
        Dim report As New Microsoft.Reporting.WinForms.ReportViewer
        With report
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' As in stampa_giacenze, the .rdlc is loaded from the "report" subfolder of the
            ' executable's directory.
            .LocalReport.ReportPath = Application.StartupPath() & "\report\movimenti_magazzino_dorvarel.rdlc"
            ' "dtsetmovmag" has to match the dataset name inside
            ' movimenti_magazzino_dorvarel.rdlc.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetmovmag", dt))
            .RefreshReport()
            Dim parameter As New Microsoft.Reporting.WinForms.ReportParameter("magazzino", "Magazzino: " & magazzino)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing
            ' The parameter name is "dalal", and the value is sent unchanged with no label added.
            parameter = New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing

            ' This company lookup and the 0 fallback for decimali_qta repeat the logic in
            ' stampa_giacenze, so any change to the decimals rule has to be made in both routines.
            Dim man_aziende As New manager_tabella_azienda(stringa_di_connesione)
            Dim dettagli_azienda As New tabella_azienda
            dettagli_azienda.id_azienda = 1
            dettagli_azienda = man_aziende.dettagli_record(dettagli_azienda)
            If Not IsNumeric(dettagli_azienda.decimali_qta) Then
                dettagli_azienda.decimali_qta = 0
            End If
            parameter = New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", dettagli_azienda.decimali_qta)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing

            ' This refresh runs after all three parameters have been set, so the rendered pages
            ' use the final values.
            .RefreshReport()
            .LocalReport.DisplayName = "Movimenti magazzino"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' The viewer form is shown modally and disposed after it closes, so this routine returns
        ' only once the user has finished with the preview.
        Dim viewer As New view_anteprima
        viewer.Controls.Add(report)
        report.RefreshReport()
        viewer.WindowState = FormWindowState.Maximized
        viewer.ShowDialog()
        viewer.Dispose()
    End Sub
    ''' <summary>
    ''' Prints a maintenance list: each element of lst becomes one row, and titolo is passed
    ''' verbatim as the INTESTAZIONE parameter. This routine does no company lookup and sets no
    ''' decimals parameter, and its first RefreshReport comes only after the parameter is set.
    ''' </summary>
    Public Sub stampa_manutenzioni(lst As List(Of tabellagestionemanutenzioni), titolo As String)
        Dim dt As New DataTable
        Dim dcdata As DataColumn
        Dim dcscad As DataColumn
        Dim dccliente As DataColumn
        Dim dctecnico As DataColumn
        Dim dcmanu As DataColumn
        Dim dcarticolo As DataColumn
        Dim dcseriale As DataColumn
        Dim dcann As DataColumn
        ' data and scadenza are Date columns with no IsDate check, unlike datadoc in
        ' stampa_movimenti, so every datamanu and scadenza value must convert to Date or the row
        ' assignment raises an exception.
        dcdata = New DataColumn("data", GetType(Date))
        dt.Columns.Add(dcdata)
        dcscad = New DataColumn("scadenza", GetType(Date))
        dt.Columns.Add(dcscad)
        dccliente = New DataColumn("cliente", GetType(String))
        dt.Columns.Add(dccliente)
        dctecnico = New DataColumn("tecnico", GetType(String))
        dt.Columns.Add(dctecnico)
        dcmanu = New DataColumn("manutenzione", GetType(String))
        dt.Columns.Add(dcmanu)
        dcarticolo = New DataColumn("articolo", GetType(String))
        dt.Columns.Add(dcarticolo)
        dcseriale = New DataColumn("seriale", GetType(String))
        dt.Columns.Add(dcseriale)
        dcann = New DataColumn("annotazioni", GetType(String))
        dt.Columns.Add(dcann)
        ' Rows follow the order of lst; an empty list produces a report with its header and no
        ' rows.
        For i As Integer = 0 To lst.Count - 1
            Dim dw As DataRow
            dw = dt.NewRow()
            dw("data") = lst(i).datamanu
            dw("scadenza") = lst(i).scadenza
            dw("cliente") = lst(i).dscliente
            dw("tecnico") = lst(i).dstecnico
            dw("manutenzione") = lst(i).dstipomanu
            dw("articolo") = lst(i).dsarticolomanu
            dw("seriale") = lst(i).seriale
            dw("annotazioni") = lst(i).annotazioni
            dt.Rows.Add(dw)
        Next
        Dim report As New Microsoft.Reporting.WinForms.ReportViewer
        With report
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' rptmanutenzioni.rdlc is read from the same "report" subfolder used by the stock
            ' reports.
            .LocalReport.ReportPath = Application.StartupPath() & "\report\rptmanutenzioni.rdlc"
            ' "dtsetmanutenzioni" must match the dataset declared inside rptmanutenzioni.rdlc.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetmanutenzioni", dt))
            ' The parameter name is upper-case "INTESTAZIONE" and has to match the report's
            ' declaration exactly.
            Dim parameter As New Microsoft.Reporting.WinForms.ReportParameter("INTESTAZIONE", titolo)
            .LocalReport.SetParameters(parameter)
            parameter = Nothing
            .RefreshReport()
            .LocalReport.DisplayName = "Gestione manutenzioni"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim viewer As New view_anteprima
        viewer.Controls.Add(report)
        report.RefreshReport()
        viewer.WindowState = FormWindowState.Maximized
        viewer.ShowDialog()
        viewer.Dispose()
    End Sub
End Module

''' <summary>
''' Pairs a nation id with its name; both properties default to 0 and Nothing until they are set.
''' </summary>
Public Class model_nazioni
    Private pid As Integer
    Private pden As String
    Public Property denominazione() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property
    Public Property id_nazione() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Holds one warehouse nomenclature entry as independent properties, each reading and writing
''' exactly one private field with no validation. Unset fields keep the default values 0, False or
''' Nothing.
''' </summary>
Public Class modelnomeclatore_magazzino
    Private pid As Integer
    Private pdes As String
    Private pcar As Boolean
    ''' <summary>
    ''' Each register is held as an id plus a separate description (pidregcar/pdsregcar and
    ''' pidregscar/pdsregscar); setting the id never updates the description, so callers have to set
    ''' both together.
    ''' </summary>
    Private pidregcar As Integer
    Private pdsregcar As String
    Private pscar As Boolean
    Private pidregscar As Integer
    Private pdsregscar As String
    Private pcdsina As String
    ''' <summary>
    ''' psian backs sian_carico and psians backs sian_scarico, so the two SIAN flags are stored
    ''' independently of carico and scarico.
    ''' </summary>
    Private psian As Boolean
    Private psians As Boolean
    Private pcd As String
    Private pgnlotto As Boolean
    Private pconf As Boolean
    Private pdoc As Boolean
    Private pcrcsian As Boolean
    ''' <summary>
    ''' Backs fk_articolo_destinazione, and its text counterpart pdsartdest is set separately
    ''' through descrizione_articolo_destinazione.
    ''' </summary>
    Private pfkartfl As Integer
    Private pdsartdest As String
    Private popzrec As Boolean
    Private popzlotti As Boolean
    Private popzprod As Boolean
    Private pant As String
    Private plav As Boolean
    Private pcercapercod As Boolean
    Private pvar As String
    Private pidop As Integer
    ''' <summary>
    ''' pnmdoc and pletdoc back numero_documento and lettera_doc as two separate values; nothing
    ''' here combines them into a single document code.
    ''' </summary>
    Private pnmdoc As Integer
    Private pletdoc As String
    Private pgnacqu As Boolean
    Private pgnvend As Boolean
    Private pfktipodoc As Integer
    Private pdstipodoc As String
    Public Property descrizionetipodocumento() As String
        Get
            Return pdstipodoc
        End Get
        Set(ByVal value As String)
            pdstipodoc = value
        End Set
    End Property
    Public Property fktipodoc() As Integer
        Get
            Return pfktipodoc
        End Get
        Set(ByVal value As Integer)
            pfktipodoc = value
        End Set
    End Property
    Public Property genera_vendita() As Boolean
        Get
            Return pgnvend
        End Get
        Set(ByVal value As Boolean)
            pgnvend = value
        End Set
    End Property
    Public Property genera_acquisto() As Boolean
        Get
            Return pgnacqu
        End Get
        Set(ByVal value As Boolean)
            pgnacqu = value
        End Set
    End Property
    Public Property lettera_doc() As String
        Get
            Return pletdoc
        End Get
        Set(ByVal value As String)
            pletdoc = value
        End Set
    End Property
    Public Property numero_documento() As Integer
        Get
            Return pnmdoc
        End Get
        Set(ByVal value As Integer)
            pnmdoc = value
        End Set
    End Property
    Public Property id_operazione() As Integer
        Get
            Return pidop
        End Get
        Set(ByVal value As Integer)
            pidop = value
        End Set
    End Property
    Public Property varieta() As String
        Get
            Return pvar
        End Get
        Set(ByVal value As String)
            pvar = value
        End Set
    End Property
    Public Property cerca_percodice() As Boolean
        Get
            Return pcercapercod
        End Get
        Set(ByVal value As Boolean)
            pcercapercod = value
        End Set
    End Property
    Public Property lavorazioni() As Boolean
        Get
            Return plav
        End Get
        Set(ByVal value As Boolean)
            plav = value
        End Set
    End Property
    Public Property annotazioni() As String
        Get
            Return pant
        End Get
        Set(ByVal value As String)
            pant = value
        End Set
    End Property
    Public Property opz_prod() As Boolean
        Get
            Return popzprod
        End Get
        Set(ByVal value As Boolean)
            popzprod = value
        End Set
    End Property
    Public Property opz_lotti() As Boolean
        Get
            Return popzlotti
        End Get
        Set(ByVal value As Boolean)
            popzlotti = value
        End Set
    End Property
    Public Property opz_recipiente() As Boolean
        Get
            Return popzrec
        End Get
        Set(ByVal value As Boolean)
            popzrec = value
        End Set
    End Property
    Public Property descrizione_articolo_destinazione() As String
        Get
            Return pdsartdest
        End Get
        Set(ByVal value As String)
            pdsartdest = value
        End Set
    End Property
    Public Property fk_articolo_destinazione() As Integer
        Get
            Return pfkartfl
        End Get
        Set(ByVal value As Integer)
            pfkartfl = value
        End Set
    End Property
    Public Property cerca_sian() As Boolean
        Get
            Return pcrcsian
        End Get
        Set(ByVal value As Boolean)
            pcrcsian = value
        End Set
    End Property
    Public Property compila_documento() As Boolean
        Get
            Return pdoc
        End Get
        Set(ByVal value As Boolean)
            pdoc = value
        End Set
    End Property
    Public Property confezionamento() As Boolean
        Get
            Return pconf
        End Get
        Set(ByVal value As Boolean)
            pconf = value
        End Set
    End Property
    Public Property genera_lotto_di_entrata() As Boolean
        Get
            Return pgnlotto
        End Get
        Set(ByVal value As Boolean)
            pgnlotto = value
        End Set
    End Property
    Public Property codice() As String
        Get
            Return pcd
        End Get
        Set(ByVal value As String)
            pcd = value
        End Set
    End Property
    Public Property sian_scarico() As Boolean
        Get
            Return psians
        End Get
        Set(ByVal value As Boolean)
            psians = value
        End Set
    End Property
    Public Property sian_carico() As Boolean
        Get
            Return psian
        End Get
        Set(ByVal value As Boolean)
            psian = value
        End Set
    End Property
    Public Property codice_sian() As String
        Get
            Return pcdsina
        End Get
        Set(ByVal value As String)
            pcdsina = value
        End Set
    End Property
    Public Property descrizione_registro_scarico() As String
        Get
            Return pdsregscar
        End Get
        Set(ByVal value As String)
            pdsregscar = value
        End Set
    End Property
    Public Property descrizione_registro_carico() As String
        Get
            Return pdsregcar
        End Get
        Set(ByVal value As String)
            pdsregcar = value
        End Set
    End Property
    Public Property fk_registro_carico() As Integer
        Get
            Return pidregcar
        End Get
        Set(ByVal value As Integer)
            pidregcar = value
        End Set
    End Property
    Public Property fk_registro_scarico() As Integer
        Get
            Return pidregscar
        End Get
        Set(ByVal value As Integer)
            pidregscar = value
        End Set
    End Property
    Public Property scarico() As Boolean
        Get
            Return pscar
        End Get
        Set(ByVal value As Boolean)
            pscar = value
        End Set
    End Property
    Public Property carico() As Boolean
        Get
            Return pcar
        End Get
        Set(ByVal value As Boolean)
            pcar = value
        End Set
    End Property
    Public Property descrizione() As String
        Get
            Return pdes
        End Get
        Set(ByVal value As String)
            pdes = value
        End Set
    End Property
    Public Property id_nomeclatore() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Describes one of the company's bank accounts. iban and bic are stored exactly as given, with no
''' format check, and the balance is kept as a Double.
''' </summary>
Public Class model_nostrebanche
    Private pid As Integer
    Private pden As String
    Private piban As String
    Private pbic As String
    Private psaldo As Double
    Public Property saldo_banca() As Double
        Get
            Return psaldo
        End Get
        Set(ByVal value As Double)
            psaldo = value
        End Set
    End Property
    Public Property bic() As String
        Get
            Return pbic
        End Get
        Set(ByVal value As String)
            pbic = value
        End Set
    End Property
    Public Property iban() As String
        Get
            Return piban
        End Get
        Set(ByVal value As String)
            piban = value
        End Set
    End Property
    Public Property descrizione_banca() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property
    Public Property id_banca() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Describes an origin record. id_sian is stored separately from id_origine, and
''' carica_origine_specifica is a plain flag that no code in this class acts on.
''' </summary>
Public Class model_origine
    Private pid As Integer
    Private pdesc As String
    Private porsp As Boolean
    Private pidsian As Integer
    Public Property id_sian() As Integer
        Get
            Return pidsian
        End Get
        Set(ByVal value As Integer)
            pidsian = value
        End Set
    End Property
    Public Property carica_origine_specifica() As Boolean
        Get
            Return porsp
        End Get
        Set(ByVal value As Boolean)
            porsp = value
        End Set
    End Property
    Public Property descrizione_origine() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property id_origine() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Describes a specific origin, with its own id, a description and a separate id_sian value.
''' </summary>
Public Class model_originespecifica
    Private pid As Integer
    Private pdesc As String
    Private pids As Integer
    Public Property id_sian() As Integer
        Get
            Return pids
        End Get
        Set(ByVal value As Integer)
            pids = value
        End Set
    End Property
    Public Property descrizione_origine_specifica() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property id_origine_specifica() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Represents one payment schedule row together with its document, party, bank and filter flags.
''' Every property maps to one private field, except causale and causale_pagamento, which share a
''' single field.
''' </summary>
Public Class model_pagamenti
    Private pid As Integer
    Private pidtst As Integer
    Private pidtppag As Integer
    Private pdstppag As String
    Private pscd As Date
    Private pimp As Double
    Private panno As Integer
    Private psald As Boolean
    Private pannt As String
    ''' <summary>
    ''' pcaus backs both causale and causale_pagamento, so writing either one changes what the other
    ''' returns; for example, setting causale to "Saldo" makes causale_pagamento return "Saldo" as
    ''' well.
    ''' </summary>
    Private pcaus As String
    Private pdssogg As String
    Private pnm As Integer
    Private plet As String
    Private pidsog As Integer
    Private pfkbanca As Integer
    Private pdsbanca As String
    ''' <summary>
    ''' pentrata/puscita (entrate, uscite) and pentrare_reale/puscite_reale (entrate_reali,
    ''' uscite_reali) are four separate fields, and no code here derives one pair from the other.
    ''' </summary>
    Private pentrata As Double
    Private puscita As Double
    Private causalepag As String
    Private pacc As Double
    ''' <summary>
    ''' psoloentrate and psolouscite are independent flags; nothing in this class stops both from
    ''' being True at once.
    ''' </summary>
    Private psoloentrate As Boolean
    Private psolouscite As Boolean
    ''' <summary>
    ''' Declared without a type, so it is an Object; it starts as Nothing and can hold a Date or any
    ''' other value, which callers then have to convert themselves.
    ''' </summary>
    Private Pdataincasso
    Private pftins As String
    Private pps As String
    Private pnum As Integer
    Private plett1 As String
    Private pfktipodoc As String
    Private pdatadoc As Date
    Private pdstipodoc As String
    Private pentrare_reale As Double
    Private puscite_reale As Double
    Private pfkcspg As Integer
    Private pdscaus As String
    Private pass As String
    ''' <summary>
    ''' pordinadtinc and pcdataincasso are plain flags exposed as ordina_per_dataincasso and
    ''' cerca_per_data_incasso, and this class stores them without acting on them.
    ''' </summary>
    Private pordinadtinc As Boolean
    Private pcdataincasso As Boolean
    Private pris As Integer
    Private prisor As String
    Private pmod As String
    Public Property modalita_pagamento() As String
        Get
            Return pmod
        End Get
        Set(ByVal value As String)
            pmod = value
        End Set
    End Property
    Public Property risorsa() As String
        Get
            Return prisor
        End Get
        Set(ByVal value As String)
            prisor = value
        End Set
    End Property
    Public Property fkrisorsa() As Integer
        Get
            Return pris
        End Get
        Set(ByVal value As Integer)
            pris = value
        End Set
    End Property
    ''' <summary>
    ''' Stored only; any filtering by collection date is done by the code that reads this flag.
    ''' </summary>
    Public Property cerca_per_data_incasso() As Boolean
        Get
            Return pcdataincasso
        End Get
        Set(ByVal value As Boolean)
            pcdataincasso = value
        End Set
    End Property
    Public Property ordina_per_dataincasso() As Boolean
        Get
            Return pordinadtinc
        End Get
        Set(ByVal value As Boolean)
            pordinadtinc = value
        End Set
    End Property
    Public Property assegno_numero() As String
        Get
            Return pass
        End Get
        Set(ByVal value As String)
            pass = value
        End Set
    End Property
    Public Property descrizione_causale_pagamento() As String
        Get
            Return pdscaus
        End Get
        Set(ByVal value As String)
            pdscaus = value
        End Set
    End Property
    Public Property fk_causale_pagamento() As Integer
        Get
            Return pfkcspg
        End Get
        Set(ByVal value As Integer)
            pfkcspg = value
        End Set
    End Property
    Public Property uscite_reali() As Double
        Get
            Return puscite_reale
        End Get
        Set(ByVal value As Double)
            puscite_reale = value
        End Set
    End Property
    Public Property entrate_reali() As Double
        Get
            Return pentrare_reale
        End Get
        Set(ByVal value As Double)
            pentrare_reale = value
        End Set
    End Property
    Public Property dstipodoc() As String
        Get
            Return pdstipodoc
        End Get
        Set(ByVal value As String)
            pdstipodoc = value
        End Set
    End Property
    Public Property data_documento() As Date
        Get
            Return pdatadoc
        End Get
        Set(ByVal value As Date)
            pdatadoc = value
        End Set
    End Property
    Public Property fk_tipodocumento() As Integer
        Get
            Return pfktipodoc
        End Get
        Set(ByVal value As Integer)
            pfktipodoc = value
        End Set
    End Property
    Public Property lettera_documento() As String
        Get
            Return plett1
        End Get
        Set(ByVal value As String)
            plett1 = value
        End Set
    End Property
    Public Property numero() As Integer
        Get
            Return pnum
        End Get
        Set(ByVal value As Integer)
            pnum = value
        End Set
    End Property
    Public Property posizione() As String
        Get
            Return pps
        End Get
        Set(ByVal value As String)
            pps = value
        End Set
    End Property
    Public Property fattura_sdi() As String
        Get
            Return pftins
        End Get
        Set(ByVal value As String)
            pftins = value
        End Set
    End Property
    ''' <summary>
    ''' Untyped like its backing field, so getting it returns an Object and setting it accepts any
    ''' value without conversion.
    ''' </summary>
    Public Property data_incasso()
        Get
            Return Pdataincasso
        End Get
        Set(ByVal value)
            Pdataincasso = value
        End Set
    End Property
    Public Property solo_uscite() As Boolean
        Get
            Return psolouscite
        End Get
        Set(ByVal value As Boolean)
            psolouscite = value
        End Set
    End Property
    Public Property solo_entrate() As Boolean
        Get
            Return psoloentrate
        End Get
        Set(ByVal value As Boolean)
            psoloentrate = value
        End Set
    End Property
    Public Property acconto() As Double
        Get
            Return pacc
        End Get
        Set(ByVal value As Double)
            pacc = value
        End Set
    End Property
    Public Property causale_pagamento() As String
        Get
            Return pcaus
        End Get
        Set(ByVal value As String)
            pcaus = value
        End Set
    End Property
    Public Property uscite() As Double
        Get
            Return puscita
        End Get
        Set(ByVal value As Double)
            puscita = value
        End Set
    End Property
    Public Property entrate() As Double
        Get
            Return pentrata
        End Get
        Set(ByVal value As Double)
            pentrata = value
        End Set
    End Property
    Public Property descrizione_banca() As String
        Get
            Return pdsbanca
        End Get
        Set(ByVal value As String)
            pdsbanca = value
        End Set
    End Property
    Public Property fkbanca() As Integer
        Get
            Return pfkbanca
        End Get
        Set(ByVal value As Integer)
            pfkbanca = value
        End Set
    End Property
    Public Property fk_soggetto() As Integer
        Get
            Return pidsog
        End Get
        Set(ByVal value As Integer)
            pidsog = value
        End Set
    End Property
    Public Property soggetto() As String
        Get
            Return pdssogg
        End Get
        Set(ByVal value As String)
            pdssogg = value
        End Set
    End Property
    ''' <summary>
    ''' Shares its backing field pcaus with causale_pagamento.
    ''' </summary>
    Public Property causale() As String
        Get
            Return pcaus
        End Get
        Set(ByVal value As String)
            pcaus = value
        End Set
    End Property
    Public Property lettera() As String
        Get
            Return plet
        End Get
        Set(ByVal value As String)
            plet = value
        End Set
    End Property
    Public Property numero_documento() As Integer
        Get
            Return pnm
        End Get
        Set(ByVal value As Integer)
            pnm = value
        End Set
    End Property
    Public Property annotazione() As String
        Get
            Return pannt
        End Get
        Set(ByVal value As String)
            pannt = value
        End Set
    End Property
    Public Property saldata() As Boolean
        Get
            Return psald
        End Get
        Set(ByVal value As Boolean)
            psald = value
        End Set
    End Property
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    Public Property importo() As Double
        Get
            Return pimp
        End Get
        Set(ByVal value As Double)
            pimp = value
        End Set
    End Property
    ''' <summary>
    ''' scadenza is a Date with no Nothing state; if it is never set it reads as the default Date
    ''' value.
    ''' </summary>
    Public Property scadenza() As Date
        Get
            Return pscd
        End Get
        Set(ByVal value As Date)
            pscd = value
        End Set
    End Property
    Public Property descrizione_tipo_pagamento() As String
        Get
            Return pdstppag
        End Get
        Set(ByVal value As String)
            pdstppag = value
        End Set
    End Property
    Public Property fk_idtipopagamento() As Integer
        Get
            Return pidtppag
        End Get
        Set(ByVal value As Integer)
            pidtppag = value
        End Set
    End Property
    Public Property fk_testata() As Integer
        Get
            Return pidtst
        End Get
        Set(ByVal value As Integer)
            pidtst = value
        End Set
    End Property
    ''' <summary>
    ''' id_riepilogo_scadenza backs pid, the row's own identifier, while fk_testata, fk_soggetto and
    ''' fkbanca hold the ids of related records.
    ''' </summary>
    Public Property id_riepilogo_scadenza() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
''' <summary>
''' Describes a port option with a default flag; nothing here ensures that only one instance has
''' predfinito set to True.
''' </summary>
Public Class model_porto
    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean
    Public Property predfinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property
    Public Property descrizione_porto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property id_porto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
