Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "Funzionalita salva automatica My.Settings"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property cerca_anagrafica_per_codice() As Boolean
            Get
                Return CType(Me("cerca_anagrafica_per_codice"),Boolean)
            End Get
            Set
                Me("cerca_anagrafica_per_codice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_anagrafica_per_denominazione() As Boolean
            Get
                Return CType(Me("cerca_anagrafica_per_denominazione"),Boolean)
            End Get
            Set
                Me("cerca_anagrafica_per_denominazione") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_anagrafica_per_citta() As Boolean
            Get
                Return CType(Me("cerca_anagrafica_per_citta"),Boolean)
            End Get
            Set
                Me("cerca_anagrafica_per_citta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property voci_anagrafica_che_iniziano() As Boolean
            Get
                Return CType(Me("voci_anagrafica_che_iniziano"),Boolean)
            End Get
            Set
                Me("voci_anagrafica_che_iniziano") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_anagrafica_che_contengono() As Boolean
            Get
                Return CType(Me("voci_anagrafica_che_contengono"),Boolean)
            End Get
            Set
                Me("voci_anagrafica_che_contengono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_anagrafica_che_finiscono() As Boolean
            Get
                Return CType(Me("voci_anagrafica_che_finiscono"),Boolean)
            End Get
            Set
                Me("voci_anagrafica_che_finiscono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property clienti() As Boolean
            Get
                Return CType(Me("clienti"),Boolean)
            End Get
            Set
                Me("clienti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property fornitori() As Boolean
            Get
                Return CType(Me("fornitori"),Boolean)
            End Get
            Set
                Me("fornitori") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property entrambi() As Boolean
            Get
                Return CType(Me("entrambi"),Boolean)
            End Get
            Set
                Me("entrambi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property cerca_articolo_per_codice() As Boolean
            Get
                Return CType(Me("cerca_articolo_per_codice"),Boolean)
            End Get
            Set
                Me("cerca_articolo_per_codice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_articolo_per_descrizione() As Boolean
            Get
                Return CType(Me("cerca_articolo_per_descrizione"),Boolean)
            End Get
            Set
                Me("cerca_articolo_per_descrizione") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_articolo_per_barcode() As Boolean
            Get
                Return CType(Me("cerca_articolo_per_barcode"),Boolean)
            End Get
            Set
                Me("cerca_articolo_per_barcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property voci_articolo_che_iniziano() As Boolean
            Get
                Return CType(Me("voci_articolo_che_iniziano"),Boolean)
            End Get
            Set
                Me("voci_articolo_che_iniziano") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_articolo_che_contengono() As Boolean
            Get
                Return CType(Me("voci_articolo_che_contengono"),Boolean)
            End Get
            Set
                Me("voci_articolo_che_contengono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_articolo_finiscono() As Boolean
            Get
                Return CType(Me("voci_articolo_finiscono"),Boolean)
            End Get
            Set
                Me("voci_articolo_finiscono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property anno_esercizio_incorso() As Integer
            Get
                Return CType(Me("anno_esercizio_incorso"),Integer)
            End Get
            Set
                Me("anno_esercizio_incorso") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property voci_lotti_iniziano() As Boolean
            Get
                Return CType(Me("voci_lotti_iniziano"),Boolean)
            End Get
            Set
                Me("voci_lotti_iniziano") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_lotti_contengono() As Boolean
            Get
                Return CType(Me("voci_lotti_contengono"),Boolean)
            End Get
            Set
                Me("voci_lotti_contengono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_lotti_finiscono() As Boolean
            Get
                Return CType(Me("voci_lotti_finiscono"),Boolean)
            End Get
            Set
                Me("voci_lotti_finiscono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\dratezo_basedati\db.mdb")>  _
        Public Property path_db() As String
            Get
                Return CType(Me("path_db"),String)
            End Get
            Set
                Me("path_db") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property trasportatori() As Boolean
            Get
                Return CType(Me("trasportatori"),Boolean)
            End Get
            Set
                Me("trasportatori") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_citta_com_cap() As Boolean
            Get
                Return CType(Me("cerca_citta_com_cap"),Boolean)
            End Get
            Set
                Me("cerca_citta_com_cap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property cerca_citta_com_citta() As Boolean
            Get
                Return CType(Me("cerca_citta_com_citta"),Boolean)
            End Get
            Set
                Me("cerca_citta_com_citta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_citta_com_prov() As Boolean
            Get
                Return CType(Me("cerca_citta_com_prov"),Boolean)
            End Get
            Set
                Me("cerca_citta_com_prov") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_citta_com_iniziano() As Boolean
            Get
                Return CType(Me("voci_citta_com_iniziano"),Boolean)
            End Get
            Set
                Me("voci_citta_com_iniziano") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property voci_citta_com_contengono() As Boolean
            Get
                Return CType(Me("voci_citta_com_contengono"),Boolean)
            End Get
            Set
                Me("voci_citta_com_contengono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property voci_citta_com_finiscono() As Boolean
            Get
                Return CType(Me("voci_citta_com_finiscono"),Boolean)
            End Get
            Set
                Me("voci_citta_com_finiscono") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_anagrafica_per_piva() As Boolean
            Get
                Return CType(Me("cerca_anagrafica_per_piva"),Boolean)
            End Get
            Set
                Me("cerca_anagrafica_per_piva") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cerca_anagrafica_per_cf() As Boolean
            Get
                Return CType(Me("cerca_anagrafica_per_cf"),Boolean)
            End Get
            Set
                Me("cerca_anagrafica_per_cf") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\dratezo_basedati")>  _
        Public Property path() As String
            Get
                Return CType(Me("path"),String)
            End Get
            Set
                Me("path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clnop() As Boolean
            Get
                Return CType(Me("ns_clnop"),Boolean)
            End Get
            Set
                Me("ns_clnop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_cltpdoc() As Boolean
            Get
                Return CType(Me("ns_cltpdoc"),Boolean)
            End Get
            Set
                Me("ns_cltpdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clmagdst() As Boolean
            Get
                Return CType(Me("ns_clmagdst"),Boolean)
            End Get
            Set
                Me("ns_clmagdst") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clcomm() As Boolean
            Get
                Return CType(Me("ns_clcomm"),Boolean)
            End Get
            Set
                Me("ns_clcomm") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_cltp() As Boolean
            Get
                Return CType(Me("ns_cltp"),Boolean)
            End Get
            Set
                Me("ns_cltp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clannt() As Boolean
            Get
                Return CType(Me("ns_clannt"),Boolean)
            End Get
            Set
                Me("ns_clannt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clrec() As Boolean
            Get
                Return CType(Me("ns_clrec"),Boolean)
            End Get
            Set
                Me("ns_clrec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_cllt() As Boolean
            Get
                Return CType(Me("ns_cllt"),Boolean)
            End Get
            Set
                Me("ns_cllt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clgcp() As Boolean
            Get
                Return CType(Me("ns_clgcp"),Boolean)
            End Get
            Set
                Me("ns_clgcp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clgcd() As Boolean
            Get
                Return CType(Me("ns_clgcd"),Boolean)
            End Get
            Set
                Me("ns_clgcd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clum() As Boolean
            Get
                Return CType(Me("ns_clum"),Boolean)
            End Get
            Set
                Me("ns_clum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clnt() As Boolean
            Get
                Return CType(Me("ns_clnt"),Boolean)
            End Get
            Set
                Me("ns_clnt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clltdoc() As Boolean
            Get
                Return CType(Me("ns_clltdoc"),Boolean)
            End Get
            Set
                Me("ns_clltdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ns_clrecdoc() As Boolean
            Get
                Return CType(Me("ns_clrecdoc"),Boolean)
            End Get
            Set
                Me("ns_clrecdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ns_cllrddoc() As Boolean
            Get
                Return CType(Me("ns_cllrddoc"),Boolean)
            End Get
            Set
                Me("ns_cllrddoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ns_clantdoc() As Boolean
            Get
                Return CType(Me("ns_clantdoc"),Boolean)
            End Get
            Set
                Me("ns_clantdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ns_clcausdoc() As Boolean
            Get
                Return CType(Me("ns_clcausdoc"),Boolean)
            End Get
            Set
                Me("ns_clcausdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_climbdoc() As Boolean
            Get
                Return CType(Me("ns_climbdoc"),Boolean)
            End Get
            Set
                Me("ns_climbdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pred_um_lotto() As String
            Get
                Return CType(Me("pred_um_lotto"),String)
            End Get
            Set
                Me("pred_um_lotto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pred_um_rec() As String
            Get
                Return CType(Me("pred_um_rec"),String)
            End Get
            Set
                Me("pred_um_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clnopg() As Boolean
            Get
                Return CType(Me("ns_clnopg"),Boolean)
            End Get
            Set
                Me("ns_clnopg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clpz() As Boolean
            Get
                Return CType(Me("ns_clpz"),Boolean)
            End Get
            Set
                Me("ns_clpz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clpspr() As Boolean
            Get
                Return CType(Me("ns_clpspr"),Boolean)
            End Get
            Set
                Me("ns_clpspr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clef() As Boolean
            Get
                Return CType(Me("ns_clef"),Boolean)
            End Get
            Set
                Me("ns_clef") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clbio() As Boolean
            Get
                Return CType(Me("ns_clbio"),Boolean)
            End Get
            Set
                Me("ns_clbio") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clctz() As Boolean
            Get
                Return CType(Me("ns_clctz"),Boolean)
            End Get
            Set
                Me("ns_clctz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clincv() As Boolean
            Get
                Return CType(Me("ns_clincv"),Boolean)
            End Get
            Set
                Me("ns_clincv") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clreg() As Boolean
            Get
                Return CType(Me("ns_clreg"),Boolean)
            End Get
            Set
                Me("ns_clreg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_cltipo() As Boolean
            Get
                Return CType(Me("ns_cltipo"),Boolean)
            End Get
            Set
                Me("ns_cltipo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ns_clpedane() As Boolean
            Get
                Return CType(Me("ns_clpedane"),Boolean)
            End Get
            Set
                Me("ns_clpedane") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property dimensione_font() As UInteger
            Get
                Return CType(Me("dimensione_font"),UInteger)
            End Get
            Set
                Me("dimensione_font") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property nome_etichettatrice() As String
            Get
                Return CType(Me("nome_etichettatrice"),String)
            End Get
            Set
                Me("nome_etichettatrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property dimfont_etichettatrice() As Integer
            Get
                Return CType(Me("dimfont_etichettatrice"),Integer)
            End Get
            Set
                Me("dimfont_etichettatrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property margine_sx_etichettatrice() As Double
            Get
                Return CType(Me("margine_sx_etichettatrice"),Double)
            End Get
            Set
                Me("margine_sx_etichettatrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property top_etichettatrice() As Double
            Get
                Return CType(Me("top_etichettatrice"),Double)
            End Get
            Set
                Me("top_etichettatrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property interlinea_etichettatrice() As Integer
            Get
                Return CType(Me("interlinea_etichettatrice"),Integer)
            End Get
            Set
                Me("interlinea_etichettatrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sconto")>  _
        Public Property dsscdoc() As String
            Get
                Return CType(Me("dsscdoc"),String)
            End Get
            Set
                Me("dsscdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property clrec_rec() As Integer
            Get
                Return CType(Me("clrec_rec"),Integer)
            End Get
            Set
                Me("clrec_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property clarticolo_rec() As Integer
            Get
                Return CType(Me("clarticolo_rec"),Integer)
            End Get
            Set
                Me("clarticolo_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property cltipologia_rec() As Integer
            Get
                Return CType(Me("cltipologia_rec"),Integer)
            End Get
            Set
                Me("cltipologia_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property clannata_rec() As Integer
            Get
                Return CType(Me("clannata_rec"),Integer)
            End Get
            Set
                Me("clannata_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property clcapacita_rec() As Integer
            Get
                Return CType(Me("clcapacita_rec"),Integer)
            End Get
            Set
                Me("clcapacita_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property cldisp_rec() As Integer
            Get
                Return CType(Me("cldisp_rec"),Integer)
            End Get
            Set
                Me("cldisp_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property cluop_rec() As Integer
            Get
                Return CType(Me("cluop_rec"),Integer)
            End Get
            Set
                Me("cluop_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property clgiac_rec() As Integer
            Get
                Return CType(Me("clgiac_rec"),Integer)
            End Get
            Set
                Me("clgiac_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property clum_rec() As Integer
            Get
                Return CType(Me("clum_rec"),Integer)
            End Get
            Set
                Me("clum_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property clerrore_rec() As Integer
            Get
                Return CType(Me("clerrore_rec"),Integer)
            End Get
            Set
                Me("clerrore_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property clpos_rec() As Integer
            Get
                Return CType(Me("clpos_rec"),Integer)
            End Get
            Set
                Me("clpos_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_pza() As Boolean
            Get
                Return CType(Me("nscl_pza"),Boolean)
            End Get
            Set
                Me("nscl_pza") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_pzord() As Boolean
            Get
                Return CType(Me("nscl_pzord"),Boolean)
            End Get
            Set
                Me("nscl_pzord") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_pzut() As Boolean
            Get
                Return CType(Me("nscl_pzut"),Boolean)
            End Get
            Set
                Me("nscl_pzut") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_nt() As Boolean
            Get
                Return CType(Me("nscl_nt"),Boolean)
            End Get
            Set
                Me("nscl_nt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_colli() As Boolean
            Get
                Return CType(Me("nscl_colli"),Boolean)
            End Get
            Set
                Me("nscl_colli") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property nscl_utperc() As Boolean
            Get
                Return CType(Me("nscl_utperc"),Boolean)
            End Get
            Set
                Me("nscl_utperc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property visualizza_movimenti_rec() As Boolean
            Get
                Return CType(Me("visualizza_movimenti_rec"),Boolean)
            End Get
            Set
                Me("visualizza_movimenti_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property visualizza_giacenza_movimenti_rec() As Boolean
            Get
                Return CType(Me("visualizza_giacenza_movimenti_rec"),Boolean)
            End Get
            Set
                Me("visualizza_giacenza_movimenti_rec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property visualizza_movimenti_dal() As String
            Get
                Return CType(Me("visualizza_movimenti_dal"),String)
            End Get
            Set
                Me("visualizza_movimenti_dal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nsclcausale() As Boolean
            Get
                Return CType(Me("nsclcausale"),Boolean)
            End Get
            Set
                Me("nsclcausale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nsclpos() As Boolean
            Get
                Return CType(Me("nsclpos"),Boolean)
            End Get
            Set
                Me("nsclpos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nsclcolli() As Boolean
            Get
                Return CType(Me("nsclcolli"),Boolean)
            End Get
            Set
                Me("nsclcolli") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nscltarga() As Boolean
            Get
                Return CType(Me("nscltarga"),Boolean)
            End Get
            Set
                Me("nscltarga") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nsclntrg() As Boolean
            Get
                Return CType(Me("nsclntrg"),Boolean)
            End Get
            Set
                Me("nsclntrg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nsclposz() As Boolean
            Get
                Return CType(Me("nsclposz"),Boolean)
            End Get
            Set
                Me("nsclposz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property versione() As String
            Get
                Return CType(Me("versione"),String)
            End Get
            Set
                Me("versione") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("70")>  _
        Public Property lgnop() As Double
            Get
                Return CType(Me("lgnop"),Double)
            End Get
            Set
                Me("lgnop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("70")>  _
        Public Property lgnopsian() As Double
            Get
                Return CType(Me("lgnopsian"),Double)
            End Get
            Set
                Me("lgnopsian") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property lgdtop() As Double
            Get
                Return CType(Me("lgdtop"),Double)
            End Get
            Set
                Me("lgdtop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("150")>  _
        Public Property lgcausale() As Double
            Get
                Return CType(Me("lgcausale"),Double)
            End Get
            Set
                Me("lgcausale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property lgtipodoc() As Double
            Get
                Return CType(Me("lgtipodoc"),Double)
            End Get
            Set
                Me("lgtipodoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property lgmagdesr() As Double
            Get
                Return CType(Me("lgmagdesr"),Double)
            End Get
            Set
                Me("lgmagdesr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public Property lgndoc() As Double
            Get
                Return CType(Me("lgndoc"),Double)
            End Get
            Set
                Me("lgndoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property lgdtdoc() As Double
            Get
                Return CType(Me("lgdtdoc"),Double)
            End Get
            Set
                Me("lgdtdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public Property lgsg() As Double
            Get
                Return CType(Me("lgsg"),Double)
            End Get
            Set
                Me("lgsg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("200")>  _
        Public Property lgart() As Double
            Get
                Return CType(Me("lgart"),Double)
            End Get
            Set
                Me("lgart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("150")>  _
        Public Property lgtp() As Double
            Get
                Return CType(Me("lgtp"),Double)
            End Get
            Set
                Me("lgtp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property orperanno() As Boolean
            Get
                Return CType(Me("orperanno"),Boolean)
            End Get
            Set
                Me("orperanno") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nscltotale() As Boolean
            Get
                Return CType(Me("nscltotale"),Boolean)
            End Get
            Set
                Me("nscltotale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nscltotsaldo() As Boolean
            Get
                Return CType(Me("nscltotsaldo"),Boolean)
            End Get
            Set
                Me("nscltotsaldo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property accorciaang() As Boolean
            Get
                Return CType(Me("accorciaang"),Boolean)
            End Get
            Set
                Me("accorciaang") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property accorcianom() As Boolean
            Get
                Return CType(Me("accorcianom"),Boolean)
            End Get
            Set
                Me("accorcianom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nasccolpagprod() As Boolean
            Get
                Return CType(Me("nasccolpagprod"),Boolean)
            End Get
            Set
                Me("nasccolpagprod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nasccoddoc() As Boolean
            Get
                Return CType(Me("nasccoddoc"),Boolean)
            End Get
            Set
                Me("nasccoddoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nasccodumdoc() As Boolean
            Get
                Return CType(Me("nasccodumdoc"),Boolean)
            End Get
            Set
                Me("nasccodumdoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property nasccodcollidoc() As Boolean
            Get
                Return CType(Me("nasccodcollidoc"),Boolean)
            End Get
            Set
                Me("nasccodcollidoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FTP_USER")>  _
        Public Property ftp_user() As String
            Get
                Return CType(Me("ftp_user"),String)
            End Get
            Set
                Me("ftp_user") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FTP_PASSWORD")>  _
        Public Property ftp_password() As String
            Get
                Return CType(Me("ftp_password"),String)
            End Get
            Set
                Me("ftp_password") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.qualera.My.MySettings
            Get
                Return Global.qualera.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
