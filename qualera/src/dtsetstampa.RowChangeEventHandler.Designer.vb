Option Strict Off
Option Explicit On

Partial Public Class dtsetstampa
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub movimenti_fondiRowChangeEventHandler(ByVal sender As Object, ByVal e As movimenti_fondiRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub movimenti_magazzinoRowChangeEventHandler(ByVal sender As Object, ByVal e As movimenti_magazzinoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub pagamentiRowChangeEventHandler(ByVal sender As Object, ByVal e As pagamentiRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub righe_documentoRowChangeEventHandler(ByVal sender As Object, ByVal e As righe_documentoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub riepilogomolitureRowChangeEventHandler(ByVal sender As Object, ByVal e As riepilogomolitureRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub recipientiRowChangeEventHandler(ByVal sender As Object, ByVal e As recipientiRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub rateRowChangeEventHandler(ByVal sender As Object, ByVal e As rateRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub timbratureRowChangeEventHandler(ByVal sender As Object, ByVal e As timbratureRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub riepilogo_fondiRowChangeEventHandler(ByVal sender As Object, ByVal e As riepilogo_fondiRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub statistiche_righeRowChangeEventHandler(ByVal sender As Object, ByVal e As statistiche_righeRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub valoremagazzinoRowChangeEventHandler(ByVal sender As Object, ByVal e As valoremagazzinoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub riepmagRowChangeEventHandler(ByVal sender As Object, ByVal e As riepmagRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub tracc_frantoioRowChangeEventHandler(ByVal sender As Object, ByVal e As tracc_frantoioRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub riepfondRowChangeEventHandler(ByVal sender As Object, ByVal e As riepfondRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub stampa_imballiRowChangeEventHandler(ByVal sender As Object, ByVal e As stampa_imballiRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub riep_imb_posRowChangeEventHandler(ByVal sender As Object, ByVal e As riep_imb_posRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub recctRowChangeEventHandler(ByVal sender As Object, ByVal e As recctRowChangeEvent)
    
End Class
