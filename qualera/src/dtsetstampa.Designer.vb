'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dtsetstampa"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dtsetstampa
    Inherits Global.System.Data.DataSet
    
    Private tablerighe_documento As righe_documentoDataTable
    
    Private tablemagazzino As magazzinoDataTable
    
    Private tablepagamenti As pagamentiDataTable
    
    Private tablerecipienti As recipientiDataTable
    
    Private tablelotticonf As lotticonfDataTable
    
    Private tablegiacenze As giacenzeDataTable
    
    Private tablemovimenti_magazzino As movimenti_magazzinoDataTable
    
    Private tabledocumenti As documentiDataTable
    
    Private tablefondi_pendenti As fondi_pendentiDataTable
    
    Private tablemovimenti_fondi As movimenti_fondiDataTable
    
    Private tableriep_imb_pos As riep_imb_posDataTable
    
    Private tableriepmag As riepmagDataTable
    
    Private tableriepfond As riepfondDataTable
    
    Private tablefatturato As fatturatoDataTable
    
    Private tableartmanc As artmancDataTable
    
    Private tablecomposizione As composizioneDataTable
    
    Private tablestampa_imballi As stampa_imballiDataTable
    
    Private tabledocumenti_pedane As documenti_pedaneDataTable
    
    Private tableanagrafica As anagraficaDataTable
    
    Private tablearticoli As articoliDataTable
    
    Private tablecorrispettivi As corrispettiviDataTable
    
    Private tabletimbrature As timbratureDataTable
    
    Private tableintrastat As intrastatDataTable
    
    Private tablestatistiche_righe As statistiche_righeDataTable
    
    Private tabletracc_frantoio As tracc_frantoioDataTable
    
    Private tableriepilogomoliture As riepilogomolitureDataTable
    
    Private tablerate As rateDataTable
    
    Private tablecmr As cmrDataTable
    
    Private tableriepilogo_fondi As riepilogo_fondiDataTable
    
    Private tablelistino_vendita As listino_venditaDataTable
    
    Private tablemanutenzioni As manutenzioniDataTable
    
    Private tablevaloremagazzino As valoremagazzinoDataTable
    
    Private tablerecct As recctDataTable
    
    Private tablebins As binsDataTable
    
    Private tabledocumentistatistiche As documentistatisticheDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property righe_documento() As righe_documentoDataTable
        Get
            Return Me.tablerighe_documento
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property magazzino() As magazzinoDataTable
        Get
            Return Me.tablemagazzino
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property pagamenti() As pagamentiDataTable
        Get
            Return Me.tablepagamenti
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property recipienti() As recipientiDataTable
        Get
            Return Me.tablerecipienti
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property lotticonf() As lotticonfDataTable
        Get
            Return Me.tablelotticonf
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property giacenze() As giacenzeDataTable
        Get
            Return Me.tablegiacenze
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property movimenti_magazzino() As movimenti_magazzinoDataTable
        Get
            Return Me.tablemovimenti_magazzino
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property documenti() As documentiDataTable
        Get
            Return Me.tabledocumenti
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property fondi_pendenti() As fondi_pendentiDataTable
        Get
            Return Me.tablefondi_pendenti
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property movimenti_fondi() As movimenti_fondiDataTable
        Get
            Return Me.tablemovimenti_fondi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property riep_imb_pos() As riep_imb_posDataTable
        Get
            Return Me.tableriep_imb_pos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property riepmag() As riepmagDataTable
        Get
            Return Me.tableriepmag
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property riepfond() As riepfondDataTable
        Get
            Return Me.tableriepfond
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property fatturato() As fatturatoDataTable
        Get
            Return Me.tablefatturato
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property artmanc() As artmancDataTable
        Get
            Return Me.tableartmanc
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property composizione() As composizioneDataTable
        Get
            Return Me.tablecomposizione
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property stampa_imballi() As stampa_imballiDataTable
        Get
            Return Me.tablestampa_imballi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property documenti_pedane() As documenti_pedaneDataTable
        Get
            Return Me.tabledocumenti_pedane
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property anagrafica() As anagraficaDataTable
        Get
            Return Me.tableanagrafica
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property articoli() As articoliDataTable
        Get
            Return Me.tablearticoli
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property corrispettivi() As corrispettiviDataTable
        Get
            Return Me.tablecorrispettivi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property timbrature() As timbratureDataTable
        Get
            Return Me.tabletimbrature
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property intrastat() As intrastatDataTable
        Get
            Return Me.tableintrastat
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property statistiche_righe() As statistiche_righeDataTable
        Get
            Return Me.tablestatistiche_righe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tracc_frantoio() As tracc_frantoioDataTable
        Get
            Return Me.tabletracc_frantoio
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property riepilogomoliture() As riepilogomolitureDataTable
        Get
            Return Me.tableriepilogomoliture
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rate() As rateDataTable
        Get
            Return Me.tablerate
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property cmr() As cmrDataTable
        Get
            Return Me.tablecmr
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property riepilogo_fondi() As riepilogo_fondiDataTable
        Get
            Return Me.tableriepilogo_fondi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property listino_vendita() As listino_venditaDataTable
        Get
            Return Me.tablelistino_vendita
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property manutenzioni() As manutenzioniDataTable
        Get
            Return Me.tablemanutenzioni
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property valoremagazzino() As valoremagazzinoDataTable
        Get
            Return Me.tablevaloremagazzino
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property recct() As recctDataTable
        Get
            Return Me.tablerecct
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property bins() As binsDataTable
        Get
            Return Me.tablebins
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property documentistatistiche() As documentistatisticheDataTable
        Get
            Return Me.tabledocumentistatistiche
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
End Class
