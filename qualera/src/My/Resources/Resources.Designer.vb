Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("qualera.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        Friend ReadOnly Property REFRES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("REFRES", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _16bin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_16bin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _16if_doc_edit_42214() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_16if_doc_edit_42214", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _call() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_call", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _static() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_static", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add132() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add132", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property aliquote16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aliquote16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property allgt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("allgt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property anagrafica1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("anagrafica1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property annata16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("annata16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property annull44a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("annull44a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property art() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("art", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property articoli16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("articoli16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property azienda1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("azienda1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property barcodetaglia16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("barcodetaglia16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calend() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calend", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerca() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cerca", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("check1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chect", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chiudi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chiudi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property codlotti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("codlotti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property contatti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("contatti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property contatti1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("contatti1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property contenitore16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("contenitore16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ct() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ct", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property danea() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("danea", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("db", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dietro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dietro", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dipendenti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dipendenti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property docmov() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("docmov", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property documenti1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("documenti1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dwld1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dwld1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property el() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("el", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property elimina() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("elimina", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("email1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email1616() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("email1616", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eml", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esporta32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("esporta32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property excel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("excel1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property expt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("expt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property farm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("farm", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filtro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filtro", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fnt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fnt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondi1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondi1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frutti_pend() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frutti_pend", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property giacenza1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("giacenza1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_11_Search_106236() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_11_Search_106236", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_39_Calendar_106206() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_39_Calendar_106206", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_back_1265851() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_back_1265851", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_barcode_363078() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_barcode_363078", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_checkmark_421871() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_checkmark_421871", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_delete_outline_216169() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_delete_outline_216169", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_forward_126569() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_forward_126569", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_ic_undo_48px_352187() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_ic_undo_48px_352187", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_ic_undo_48px_3521871() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_ic_undo_48px_3521871", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_save_16088231() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_save_16088231", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_vehicles_11_809733() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("if_vehicles_11_809733", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imballo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imballo16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property importa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("importa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property impostazioni_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("impostazioni_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property indaggint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indaggint", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property indietr32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indietr32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property intras() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intras", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property l() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("l", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lotto16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lotto16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magazzino1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("magazzino1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modif() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("modif", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nuovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nuovo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property offerta16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offerta16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pag", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagamenti1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pagamenti1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pallet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pallet", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("print", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prodotti1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prodotti1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rcp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rcp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property riporto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("riporto", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property risorsa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risorsa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salva() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salva", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setting", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sian1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sian1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property soggetti16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("soggetti16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sottoimballo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sottoimballo16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stampa16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stampa16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tabelle1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tabelle1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property targhemzzi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("targhemzzi", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tipodoc16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tipodoc16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tipopedana16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tipopedana16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property upload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("upload", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property varianti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("varianti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
