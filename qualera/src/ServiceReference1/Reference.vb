' Provides the SOAP client for the primoaccessoSoap contract and the tabella_aziende record that
' its elenco_aziende1 operation returns. tabella_aziende holds one company row as seven
' properties. Each setter stores the value and then raises PropertyChanged, and XmlElement Order
' attributes fix the sequence of the elements when the record is serialized.
' primoaccessoSoapClient forwards every contract method to the channel of its ClientBase, passing
' the arguments unchanged and returning the service's reply as it arrives. Only crea_notifica and
' elenco_notifiche route the channel call through senza_contesto, which clears the thread's
' synchronization context for the length of the call and then restores it.
Namespace ServiceReference1

    ''' <summary>
    ''' XmlType puts the record in the service's XML namespace, so the serializer matches elements
    ''' by that namespace as well as by name. INotifyPropertyChanged lets listeners such as data
    ''' bindings learn of each setter call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/dratezo/")>  _
    Public Class tabella_aziende
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private codiceField As String

        ''' <summary>
        ''' Declared as Object, so it can hold Nothing or whatever value the serializer reads for
        ''' the element; callers must check its runtime type before using it.
        ''' </summary>
        Private data_rinnovoField As Object

        ''' <summary>
        ''' Value types here and in stato and id keep their defaults of 0 or False until set, so an
        ''' absent element cannot be told apart from a zero or False value.
        ''' </summary>
        Private scade_traField As Integer

        Private statoField As Boolean

        Private denominazioneField As String

        Private partita_ivaField As String

        Private idField As Integer

        ''' <summary>
        ''' Order values 0 through 6 give the sequence of the child elements; changing one reorders
        ''' the XML, and the new order must still match what the service expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                ' The string must equal the property's name, or listeners keyed on that name miss
                ' the change. The event fires on every set, even when the new value equals the old
                ' one.
                Me.RaisePropertyChanged("codice")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property data_rinnovo() As Object
            Get
                Return Me.data_rinnovoField
            End Get
            Set
                Me.data_rinnovoField = value
                Me.RaisePropertyChanged("data_rinnovo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property scade_tra() As Integer
            Get
                Return Me.scade_traField
            End Get
            Set
                Me.scade_traField = value
                Me.RaisePropertyChanged("scade_tra")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property stato() As Boolean
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
                Me.RaisePropertyChanged("stato")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property denominazione() As String
            Get
                Return Me.denominazioneField
            End Get
            Set
                Me.denominazioneField = value
                Me.RaisePropertyChanged("denominazione")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property partita_iva() As String
            Get
                Return Me.partita_ivaField
            End Get
            Set
                Me.partita_ivaField = value
                Me.RaisePropertyChanged("partita_iva")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("id")
            End Set
        End Property

        ''' <summary>
        ''' Has no handlers until a listener subscribes; a record built by the serializer starts
        ''' with none.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' RaiseEvent with no handlers attached does nothing, so the setters work on a record
        ''' nobody listens to. Protected, so a derived class can raise the event for its own
        ''' properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Each contract method becomes a call on the channel that ClientBase builds for the
    ''' primoaccessoSoap interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class primoaccessoSoapClient
        Inherits System.ServiceModel.ClientBase(Of qualera.ServiceReference1.primoaccessoSoap)
        Implements qualera.ServiceReference1.primoaccessoSoap

        ''' <summary>
        ''' With no arguments the base reads the endpoint from the application's configuration. The
        ''' other overloads name a configuration entry, replace its address, or give binding and
        ''' address in code without any configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function crea_notifica(ByVal piva As String, ByVal az As String, ByVal mess As String, ByVal data As Date) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.crea_notifica
            ' The lambda captures the four arguments, so senza_contesto can run the call without
            ' knowing the contract; the Boolean reply comes back through the generic T.
            Return senza_contesto(Function() Channel.crea_notifica(piva, az, mess, data))
        End Function

        Public Function elenco_notifiche(ByVal piva As String) As System.Data.DataSet Implements qualera.ServiceReference1.primoaccessoSoap.elenco_notifiche
            ' Same route as crea_notifica; here T is DataSet, so one helper serves replies of any
            ' type.
            Return senza_contesto(Function() Channel.elenco_notifiche(piva))
        End Function

        ''' <summary>
        ''' Makes the call with no synchronization context on the thread, as a synchronous call on .NET
        ''' does. Mono's HTTP channel, called from a window's thread, at times hands the reply to that
        ''' window's context, which the waiting call itself blocks, so the call waited out its timeout.
        ''' </summary>
        Private Shared Function senza_contesto(Of T)(ByVal chiamata As Func(Of T)) As T
            ' Saved before clearing so that Finally can put back the exact context, which is
            ' itself Nothing on a thread that had none.
            Dim contesto As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                Return chiamata()
            Finally
                ' Runs whether the call returns or throws, so a failed service call still leaves
                ' the thread with its context. For example, a context C in place before the call
                ' is Nothing during it and C again afterwards.
                Threading.SynchronizationContext.SetSynchronizationContext(contesto)
            End Try
        End Function

        Public Function rispondi_notifica(ByVal DT As Date, ByVal PIVA As String, ByVal risposta As String) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.rispondi_notifica
            ' From here on the methods call the channel directly, under whatever synchronization
            ' context the calling thread has, unlike crea_notifica and elenco_notifiche.
            Return MyBase.Channel.rispondi_notifica(DT, PIVA, risposta)
        End Function

        Public Function attiva_codice(ByVal codice As String) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.attiva_codice
            Return MyBase.Channel.attiva_codice(codice)
        End Function

        Public Function part_iva_attiva(ByVal codice As String) As String Implements qualera.ServiceReference1.primoaccessoSoap.part_iva_attiva
            Return MyBase.Channel.part_iva_attiva(codice)
        End Function

        Public Function registra_azienda(ByVal Denominazione As String, ByVal Partita_Iva As String, ByVal stato As Boolean, ByVal scadetra As Integer, ByVal datarinnovo As Object, ByVal codice As String) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.registra_azienda
            ' datarinnovo travels as Object, matching the data_rinnovo property of
            ' tabella_aziende.
            Return MyBase.Channel.registra_azienda(Denominazione, Partita_Iva, stato, scadetra, datarinnovo, codice)
        End Function

        Public Function modifica_azienda(ByVal id As Integer, ByVal Denominazione As String, ByVal Partita_Iva As String, ByVal stato As Boolean, ByVal scadetra As Integer, ByVal datarinnovo As Object, ByVal codice As String) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.modifica_azienda
            ' Takes the same fields as registra_azienda plus the id that picks the row to change.
            Return MyBase.Channel.modifica_azienda(id, Denominazione, Partita_Iva, stato, scadetra, datarinnovo, codice)
        End Function

        Public Function elimina_azienda(ByVal id As Integer) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.elimina_azienda
            Return MyBase.Channel.elimina_azienda(id)
        End Function

        Public Function elenco_aziende() As System.Data.DataTable Implements qualera.ServiceReference1.primoaccessoSoap.elenco_aziende
            ' Returns a DataTable, while elenco_aziende1 below returns an array of typed
            ' tabella_aziende records.
            Return MyBase.Channel.elenco_aziende
        End Function

        Public Function elenco_aziende1() As qualera.ServiceReference1.tabella_aziende() Implements qualera.ServiceReference1.primoaccessoSoap.elenco_aziende1
            Return MyBase.Channel.elenco_aziende1
        End Function

        Public Function GetCustomers() As System.Data.DataSet Implements qualera.ServiceReference1.primoaccessoSoap.GetCustomers
            Return MyBase.Channel.GetCustomers
        End Function

        Public Function stato_attivazione(ByVal Partita_Iva As String) As Boolean Implements qualera.ServiceReference1.primoaccessoSoap.stato_attivazione
            Return MyBase.Channel.stato_attivazione(Partita_Iva)
        End Function

        Public Function giorni_lavorativi_software(ByVal Partita_Iva As String) As Integer Implements qualera.ServiceReference1.primoaccessoSoap.giorni_lavorativi_software
            Return MyBase.Channel.giorni_lavorativi_software(Partita_Iva)
        End Function

        Public Function data_registrazione(ByVal Partita_Iva As String) As Object Implements qualera.ServiceReference1.primoaccessoSoap.data_registrazione
            ' The reply is typed Object, so callers must check what came back before converting
            ' it.
            Return MyBase.Channel.data_registrazione(Partita_Iva)
        End Function
    End Class
End Namespace
