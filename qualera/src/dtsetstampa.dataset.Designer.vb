Partial Public Class dtsetstampa
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dtsetstampa = CType(MyBase.Clone,dtsetstampa)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("righe_documento")) Is Nothing) Then
                MyBase.Tables.Add(New righe_documentoDataTable(ds.Tables("righe_documento")))
            End If
            If (Not (ds.Tables("magazzino")) Is Nothing) Then
                MyBase.Tables.Add(New magazzinoDataTable(ds.Tables("magazzino")))
            End If
            If (Not (ds.Tables("pagamenti")) Is Nothing) Then
                MyBase.Tables.Add(New pagamentiDataTable(ds.Tables("pagamenti")))
            End If
            If (Not (ds.Tables("recipienti")) Is Nothing) Then
                MyBase.Tables.Add(New recipientiDataTable(ds.Tables("recipienti")))
            End If
            If (Not (ds.Tables("lotticonf")) Is Nothing) Then
                MyBase.Tables.Add(New lotticonfDataTable(ds.Tables("lotticonf")))
            End If
            If (Not (ds.Tables("giacenze")) Is Nothing) Then
                MyBase.Tables.Add(New giacenzeDataTable(ds.Tables("giacenze")))
            End If
            If (Not (ds.Tables("movimenti_magazzino")) Is Nothing) Then
                MyBase.Tables.Add(New movimenti_magazzinoDataTable(ds.Tables("movimenti_magazzino")))
            End If
            If (Not (ds.Tables("documenti")) Is Nothing) Then
                MyBase.Tables.Add(New documentiDataTable(ds.Tables("documenti")))
            End If
            If (Not (ds.Tables("fondi_pendenti")) Is Nothing) Then
                MyBase.Tables.Add(New fondi_pendentiDataTable(ds.Tables("fondi_pendenti")))
            End If
            If (Not (ds.Tables("movimenti_fondi")) Is Nothing) Then
                MyBase.Tables.Add(New movimenti_fondiDataTable(ds.Tables("movimenti_fondi")))
            End If
            If (Not (ds.Tables("riep_imb_pos")) Is Nothing) Then
                MyBase.Tables.Add(New riep_imb_posDataTable(ds.Tables("riep_imb_pos")))
            End If
            If (Not (ds.Tables("riepmag")) Is Nothing) Then
                MyBase.Tables.Add(New riepmagDataTable(ds.Tables("riepmag")))
            End If
            If (Not (ds.Tables("riepfond")) Is Nothing) Then
                MyBase.Tables.Add(New riepfondDataTable(ds.Tables("riepfond")))
            End If
            If (Not (ds.Tables("fatturato")) Is Nothing) Then
                MyBase.Tables.Add(New fatturatoDataTable(ds.Tables("fatturato")))
            End If
            If (Not (ds.Tables("artmanc")) Is Nothing) Then
                MyBase.Tables.Add(New artmancDataTable(ds.Tables("artmanc")))
            End If
            If (Not (ds.Tables("composizione")) Is Nothing) Then
                MyBase.Tables.Add(New composizioneDataTable(ds.Tables("composizione")))
            End If
            If (Not (ds.Tables("stampa_imballi")) Is Nothing) Then
                MyBase.Tables.Add(New stampa_imballiDataTable(ds.Tables("stampa_imballi")))
            End If
            If (Not (ds.Tables("documenti_pedane")) Is Nothing) Then
                MyBase.Tables.Add(New documenti_pedaneDataTable(ds.Tables("documenti_pedane")))
            End If
            If (Not (ds.Tables("anagrafica")) Is Nothing) Then
                MyBase.Tables.Add(New anagraficaDataTable(ds.Tables("anagrafica")))
            End If
            If (Not (ds.Tables("articoli")) Is Nothing) Then
                MyBase.Tables.Add(New articoliDataTable(ds.Tables("articoli")))
            End If
            If (Not (ds.Tables("corrispettivi")) Is Nothing) Then
                MyBase.Tables.Add(New corrispettiviDataTable(ds.Tables("corrispettivi")))
            End If
            If (Not (ds.Tables("timbrature")) Is Nothing) Then
                MyBase.Tables.Add(New timbratureDataTable(ds.Tables("timbrature")))
            End If
            If (Not (ds.Tables("intrastat")) Is Nothing) Then
                MyBase.Tables.Add(New intrastatDataTable(ds.Tables("intrastat")))
            End If
            If (Not (ds.Tables("statistiche_righe")) Is Nothing) Then
                MyBase.Tables.Add(New statistiche_righeDataTable(ds.Tables("statistiche_righe")))
            End If
            If (Not (ds.Tables("tracc_frantoio")) Is Nothing) Then
                MyBase.Tables.Add(New tracc_frantoioDataTable(ds.Tables("tracc_frantoio")))
            End If
            If (Not (ds.Tables("riepilogomoliture")) Is Nothing) Then
                MyBase.Tables.Add(New riepilogomolitureDataTable(ds.Tables("riepilogomoliture")))
            End If
            If (Not (ds.Tables("rate")) Is Nothing) Then
                MyBase.Tables.Add(New rateDataTable(ds.Tables("rate")))
            End If
            If (Not (ds.Tables("cmr")) Is Nothing) Then
                MyBase.Tables.Add(New cmrDataTable(ds.Tables("cmr")))
            End If
            If (Not (ds.Tables("riepilogo_fondi")) Is Nothing) Then
                MyBase.Tables.Add(New riepilogo_fondiDataTable(ds.Tables("riepilogo_fondi")))
            End If
            If (Not (ds.Tables("listino_vendita")) Is Nothing) Then
                MyBase.Tables.Add(New listino_venditaDataTable(ds.Tables("listino_vendita")))
            End If
            If (Not (ds.Tables("manutenzioni")) Is Nothing) Then
                MyBase.Tables.Add(New manutenzioniDataTable(ds.Tables("manutenzioni")))
            End If
            If (Not (ds.Tables("valoremagazzino")) Is Nothing) Then
                MyBase.Tables.Add(New valoremagazzinoDataTable(ds.Tables("valoremagazzino")))
            End If
            If (Not (ds.Tables("recct")) Is Nothing) Then
                MyBase.Tables.Add(New recctDataTable(ds.Tables("recct")))
            End If
            If (Not (ds.Tables("bins")) Is Nothing) Then
                MyBase.Tables.Add(New binsDataTable(ds.Tables("bins")))
            End If
            If (Not (ds.Tables("documentistatistiche")) Is Nothing) Then
                MyBase.Tables.Add(New documentistatisticheDataTable(ds.Tables("documentistatistiche")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablerighe_documento = CType(MyBase.Tables("righe_documento"),righe_documentoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablerighe_documento) Is Nothing) Then
                Me.tablerighe_documento.InitVars
            End If
        End If
        Me.tablemagazzino = CType(MyBase.Tables("magazzino"),magazzinoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablemagazzino) Is Nothing) Then
                Me.tablemagazzino.InitVars
            End If
        End If
        Me.tablepagamenti = CType(MyBase.Tables("pagamenti"),pagamentiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepagamenti) Is Nothing) Then
                Me.tablepagamenti.InitVars
            End If
        End If
        Me.tablerecipienti = CType(MyBase.Tables("recipienti"),recipientiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablerecipienti) Is Nothing) Then
                Me.tablerecipienti.InitVars
            End If
        End If
        Me.tablelotticonf = CType(MyBase.Tables("lotticonf"),lotticonfDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelotticonf) Is Nothing) Then
                Me.tablelotticonf.InitVars
            End If
        End If
        Me.tablegiacenze = CType(MyBase.Tables("giacenze"),giacenzeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablegiacenze) Is Nothing) Then
                Me.tablegiacenze.InitVars
            End If
        End If
        Me.tablemovimenti_magazzino = CType(MyBase.Tables("movimenti_magazzino"),movimenti_magazzinoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablemovimenti_magazzino) Is Nothing) Then
                Me.tablemovimenti_magazzino.InitVars
            End If
        End If
        Me.tabledocumenti = CType(MyBase.Tables("documenti"),documentiDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledocumenti) Is Nothing) Then
                Me.tabledocumenti.InitVars
            End If
        End If
        Me.tablefondi_pendenti = CType(MyBase.Tables("fondi_pendenti"),fondi_pendentiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablefondi_pendenti) Is Nothing) Then
                Me.tablefondi_pendenti.InitVars
            End If
        End If
        Me.tablemovimenti_fondi = CType(MyBase.Tables("movimenti_fondi"),movimenti_fondiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablemovimenti_fondi) Is Nothing) Then
                Me.tablemovimenti_fondi.InitVars
            End If
        End If
        Me.tableriep_imb_pos = CType(MyBase.Tables("riep_imb_pos"),riep_imb_posDataTable)
        If (initTable = true) Then
            If (Not (Me.tableriep_imb_pos) Is Nothing) Then
                Me.tableriep_imb_pos.InitVars
            End If
        End If
        Me.tableriepmag = CType(MyBase.Tables("riepmag"),riepmagDataTable)
        If (initTable = true) Then
            If (Not (Me.tableriepmag) Is Nothing) Then
                Me.tableriepmag.InitVars
            End If
        End If
        Me.tableriepfond = CType(MyBase.Tables("riepfond"),riepfondDataTable)
        If (initTable = true) Then
            If (Not (Me.tableriepfond) Is Nothing) Then
                Me.tableriepfond.InitVars
            End If
        End If
        Me.tablefatturato = CType(MyBase.Tables("fatturato"),fatturatoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablefatturato) Is Nothing) Then
                Me.tablefatturato.InitVars
            End If
        End If
        Me.tableartmanc = CType(MyBase.Tables("artmanc"),artmancDataTable)
        If (initTable = true) Then
            If (Not (Me.tableartmanc) Is Nothing) Then
                Me.tableartmanc.InitVars
            End If
        End If
        Me.tablecomposizione = CType(MyBase.Tables("composizione"),composizioneDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecomposizione) Is Nothing) Then
                Me.tablecomposizione.InitVars
            End If
        End If
        Me.tablestampa_imballi = CType(MyBase.Tables("stampa_imballi"),stampa_imballiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablestampa_imballi) Is Nothing) Then
                Me.tablestampa_imballi.InitVars
            End If
        End If
        Me.tabledocumenti_pedane = CType(MyBase.Tables("documenti_pedane"),documenti_pedaneDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledocumenti_pedane) Is Nothing) Then
                Me.tabledocumenti_pedane.InitVars
            End If
        End If
        Me.tableanagrafica = CType(MyBase.Tables("anagrafica"),anagraficaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableanagrafica) Is Nothing) Then
                Me.tableanagrafica.InitVars
            End If
        End If
        Me.tablearticoli = CType(MyBase.Tables("articoli"),articoliDataTable)
        If (initTable = true) Then
            If (Not (Me.tablearticoli) Is Nothing) Then
                Me.tablearticoli.InitVars
            End If
        End If
        Me.tablecorrispettivi = CType(MyBase.Tables("corrispettivi"),corrispettiviDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecorrispettivi) Is Nothing) Then
                Me.tablecorrispettivi.InitVars
            End If
        End If
        Me.tabletimbrature = CType(MyBase.Tables("timbrature"),timbratureDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletimbrature) Is Nothing) Then
                Me.tabletimbrature.InitVars
            End If
        End If
        Me.tableintrastat = CType(MyBase.Tables("intrastat"),intrastatDataTable)
        If (initTable = true) Then
            If (Not (Me.tableintrastat) Is Nothing) Then
                Me.tableintrastat.InitVars
            End If
        End If
        Me.tablestatistiche_righe = CType(MyBase.Tables("statistiche_righe"),statistiche_righeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablestatistiche_righe) Is Nothing) Then
                Me.tablestatistiche_righe.InitVars
            End If
        End If
        Me.tabletracc_frantoio = CType(MyBase.Tables("tracc_frantoio"),tracc_frantoioDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletracc_frantoio) Is Nothing) Then
                Me.tabletracc_frantoio.InitVars
            End If
        End If
        Me.tableriepilogomoliture = CType(MyBase.Tables("riepilogomoliture"),riepilogomolitureDataTable)
        If (initTable = true) Then
            If (Not (Me.tableriepilogomoliture) Is Nothing) Then
                Me.tableriepilogomoliture.InitVars
            End If
        End If
        Me.tablerate = CType(MyBase.Tables("rate"),rateDataTable)
        If (initTable = true) Then
            If (Not (Me.tablerate) Is Nothing) Then
                Me.tablerate.InitVars
            End If
        End If
        Me.tablecmr = CType(MyBase.Tables("cmr"),cmrDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecmr) Is Nothing) Then
                Me.tablecmr.InitVars
            End If
        End If
        Me.tableriepilogo_fondi = CType(MyBase.Tables("riepilogo_fondi"),riepilogo_fondiDataTable)
        If (initTable = true) Then
            If (Not (Me.tableriepilogo_fondi) Is Nothing) Then
                Me.tableriepilogo_fondi.InitVars
            End If
        End If
        Me.tablelistino_vendita = CType(MyBase.Tables("listino_vendita"),listino_venditaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelistino_vendita) Is Nothing) Then
                Me.tablelistino_vendita.InitVars
            End If
        End If
        Me.tablemanutenzioni = CType(MyBase.Tables("manutenzioni"),manutenzioniDataTable)
        If (initTable = true) Then
            If (Not (Me.tablemanutenzioni) Is Nothing) Then
                Me.tablemanutenzioni.InitVars
            End If
        End If
        Me.tablevaloremagazzino = CType(MyBase.Tables("valoremagazzino"),valoremagazzinoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablevaloremagazzino) Is Nothing) Then
                Me.tablevaloremagazzino.InitVars
            End If
        End If
        Me.tablerecct = CType(MyBase.Tables("recct"),recctDataTable)
        If (initTable = true) Then
            If (Not (Me.tablerecct) Is Nothing) Then
                Me.tablerecct.InitVars
            End If
        End If
        Me.tablebins = CType(MyBase.Tables("bins"),binsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablebins) Is Nothing) Then
                Me.tablebins.InitVars
            End If
        End If
        Me.tabledocumentistatistiche = CType(MyBase.Tables("documentistatistiche"),documentistatisticheDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledocumentistatistiche) Is Nothing) Then
                Me.tabledocumentistatistiche.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dtsetstampa"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dtsetstampa.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablerighe_documento = New righe_documentoDataTable()
        MyBase.Tables.Add(Me.tablerighe_documento)
        Me.tablemagazzino = New magazzinoDataTable()
        MyBase.Tables.Add(Me.tablemagazzino)
        Me.tablepagamenti = New pagamentiDataTable()
        MyBase.Tables.Add(Me.tablepagamenti)
        Me.tablerecipienti = New recipientiDataTable()
        MyBase.Tables.Add(Me.tablerecipienti)
        Me.tablelotticonf = New lotticonfDataTable()
        MyBase.Tables.Add(Me.tablelotticonf)
        Me.tablegiacenze = New giacenzeDataTable()
        MyBase.Tables.Add(Me.tablegiacenze)
        Me.tablemovimenti_magazzino = New movimenti_magazzinoDataTable()
        MyBase.Tables.Add(Me.tablemovimenti_magazzino)
        Me.tabledocumenti = New documentiDataTable()
        MyBase.Tables.Add(Me.tabledocumenti)
        Me.tablefondi_pendenti = New fondi_pendentiDataTable()
        MyBase.Tables.Add(Me.tablefondi_pendenti)
        Me.tablemovimenti_fondi = New movimenti_fondiDataTable()
        MyBase.Tables.Add(Me.tablemovimenti_fondi)
        Me.tableriep_imb_pos = New riep_imb_posDataTable()
        MyBase.Tables.Add(Me.tableriep_imb_pos)
        Me.tableriepmag = New riepmagDataTable()
        MyBase.Tables.Add(Me.tableriepmag)
        Me.tableriepfond = New riepfondDataTable()
        MyBase.Tables.Add(Me.tableriepfond)
        Me.tablefatturato = New fatturatoDataTable()
        MyBase.Tables.Add(Me.tablefatturato)
        Me.tableartmanc = New artmancDataTable()
        MyBase.Tables.Add(Me.tableartmanc)
        Me.tablecomposizione = New composizioneDataTable()
        MyBase.Tables.Add(Me.tablecomposizione)
        Me.tablestampa_imballi = New stampa_imballiDataTable()
        MyBase.Tables.Add(Me.tablestampa_imballi)
        Me.tabledocumenti_pedane = New documenti_pedaneDataTable()
        MyBase.Tables.Add(Me.tabledocumenti_pedane)
        Me.tableanagrafica = New anagraficaDataTable()
        MyBase.Tables.Add(Me.tableanagrafica)
        Me.tablearticoli = New articoliDataTable()
        MyBase.Tables.Add(Me.tablearticoli)
        Me.tablecorrispettivi = New corrispettiviDataTable()
        MyBase.Tables.Add(Me.tablecorrispettivi)
        Me.tabletimbrature = New timbratureDataTable()
        MyBase.Tables.Add(Me.tabletimbrature)
        Me.tableintrastat = New intrastatDataTable()
        MyBase.Tables.Add(Me.tableintrastat)
        Me.tablestatistiche_righe = New statistiche_righeDataTable()
        MyBase.Tables.Add(Me.tablestatistiche_righe)
        Me.tabletracc_frantoio = New tracc_frantoioDataTable()
        MyBase.Tables.Add(Me.tabletracc_frantoio)
        Me.tableriepilogomoliture = New riepilogomolitureDataTable()
        MyBase.Tables.Add(Me.tableriepilogomoliture)
        Me.tablerate = New rateDataTable()
        MyBase.Tables.Add(Me.tablerate)
        Me.tablecmr = New cmrDataTable()
        MyBase.Tables.Add(Me.tablecmr)
        Me.tableriepilogo_fondi = New riepilogo_fondiDataTable()
        MyBase.Tables.Add(Me.tableriepilogo_fondi)
        Me.tablelistino_vendita = New listino_venditaDataTable()
        MyBase.Tables.Add(Me.tablelistino_vendita)
        Me.tablemanutenzioni = New manutenzioniDataTable()
        MyBase.Tables.Add(Me.tablemanutenzioni)
        Me.tablevaloremagazzino = New valoremagazzinoDataTable()
        MyBase.Tables.Add(Me.tablevaloremagazzino)
        Me.tablerecct = New recctDataTable()
        MyBase.Tables.Add(Me.tablerecct)
        Me.tablebins = New binsDataTable()
        MyBase.Tables.Add(Me.tablebins)
        Me.tabledocumentistatistiche = New documentistatisticheDataTable()
        MyBase.Tables.Add(Me.tabledocumentistatistiche)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializerighe_documento() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializemagazzino() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializepagamenti() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializerecipienti() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializelotticonf() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializegiacenze() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializemovimenti_magazzino() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedocumenti() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializefondi_pendenti() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializemovimenti_fondi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeriep_imb_pos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeriepmag() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeriepfond() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializefatturato() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeartmanc() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializecomposizione() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializestampa_imballi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializedocumenti_pedane() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeanagrafica() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializearticoli() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializecorrispettivi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetimbrature() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeintrastat() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializestatistiche_righe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetracc_frantoio() As Boolean
        Return false
    End Function
    
End Class
