' Declares the WCF service contract a client uses to talk to a SOAP service, with the
' XmlSerializer formatting every message. Each operation carries an explicit SOAP Action that the
' server uses to route the request, so these strings must match the service description exactly. A
' channel or generated client built on this interface turns each method call into one synchronous
' request and reply, and errors from the service reach the caller as exceptions.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' ConfigurationName is the value an endpoint entry in the application configuration must give
    ''' as its contract; renaming it without updating that entry stops the channel from finding its
    ''' binding and address. Namespace sets the XML namespace of every request and reply body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://service.example/dratezo/", ConfigurationName:="ServiceReference1.primoaccessoSoap")>  _
    Public Interface primoaccessoSoap
        
        ''' <summary>
        ''' ReplyAction "*" accepts a reply carrying any action, and SupportFaults makes the
        ''' XmlSerializer also handle fault details, so a server-side error reaches the caller as a
        ''' FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/crea_notifica", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function crea_notifica(ByVal piva As String, ByVal az As String, ByVal mess As String, ByVal data As Date) As Boolean
        
        ''' <summary>
        ''' DataSet and DataTable results travel as serialized XML with their schema and are rebuilt
        ''' on the client, so the caller gets a detached copy and changes made to it are not sent
        ''' back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/elenco_notifiche", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elenco_notifiche(ByVal piva As String) As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/rispondi_notifica", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function rispondi_notifica(ByVal DT As Date, ByVal PIVA As String, ByVal risposta As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/attiva_codice", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function attiva_codice(ByVal codice As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/part_iva_attiva", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function part_iva_attiva(ByVal codice As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/registra_azienda", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registra_azienda(ByVal Denominazione As String, ByVal Partita_Iva As String, ByVal stato As Boolean, ByVal scadetra As Integer, ByVal datarinnovo As Object, ByVal codice As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/modifica_azienda", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function modifica_azienda(ByVal id As Integer, ByVal Denominazione As String, ByVal Partita_Iva As String, ByVal stato As Boolean, ByVal scadetra As Integer, ByVal datarinnovo As Object, ByVal codice As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/elimina_azienda", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elimina_azienda(ByVal id As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/elenco_aziende", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elenco_aziende() As System.Data.DataTable
        
        ''' <summary>
        ''' Unlike elenco_aziende, this returns an array of tabella_aziende objects instead of a
        ''' DataTable, so callers get typed rows.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/elenco_aziende1", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function elenco_aziende1() As tabella_aziende()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/GetCustomers", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetCustomers() As System.Data.DataSet
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/stato_attivazione", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function stato_attivazione(ByVal Partita_Iva As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/giorni_lavorativi_software", ReplyAction:="*")> _
         <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function giorni_lavorativi_software(ByVal Partita_Iva As String) As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.example/dratezo/data_registrazione", ReplyAction:="*")> _
    <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function data_registrazione(ByVal Partita_Iva As String) As Object
    End Interface
End Namespace
