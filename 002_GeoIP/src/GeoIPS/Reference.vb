' Defines the client side of a SOAP service that maps an IP address to a country. GeoIP holds one
' reply. The XML serializer fills its properties in the element order set by their attributes, and
' each setter raises PropertyChanged. The GeoIPServiceSoap interface names the two operations and
' their SOAP actions. GeoIPServiceSoapClient implements that interface by passing each call to the
' channel that ClientBase builds from the endpoint configuration or binding chosen in its
' constructor.
Option Strict On
Option Explicit On


Namespace GeoIPS
    
    ''' <summary>
    ''' The XmlType namespace must match the namespace of the service's reply, or its elements will
    ''' not bind to these properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.webservicex.net/")>  _
    Public Class GeoIP
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The fields are private and are written only through the property setters, so every
        ''' change raises PropertyChanged.
        ''' </summary>
        Private returnCodeField As Integer
        
        Private iPField As String
        
        Private returnCodeDetailsField As String
        
        Private countryNameField As String
        
        Private countryCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ReturnCode() As Integer
            Get
                Return Me.returnCodeField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' ReturnCode sees the new value.
                Me.returnCodeField = value
                Me.RaisePropertyChanged("ReturnCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IP() As String
            Get
                Return Me.iPField
            End Get
            Set
                Me.iPField = value
                Me.RaisePropertyChanged("IP")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ReturnCodeDetails() As String
            Get
                Return Me.returnCodeDetailsField
            End Get
            Set
                Me.returnCodeDetailsField = value
                Me.RaisePropertyChanged("ReturnCodeDetails")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CountryName() As String
            Get
                Return Me.countryNameField
            End Get
            Set
                Me.countryNameField = value
                Me.RaisePropertyChanged("CountryName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
                Me.RaisePropertyChanged("CountryCode")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is backed by the implicit PropertyChangedEvent field, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied into a local first, so a handler removed between the check
            ' and the call cannot turn the invoked reference into Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' When there are no subscribers the field is Nothing, and nothing is raised.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="GeoIPS.GeoIPServiceSoap", [Namespace]:="http://www.webservicex.net/")>  _
    Public Interface GeoIPServiceSoap
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.webservicex.net/GetGeoIP", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetGeoIP(ByVal IPAddress As String) As GeoIP
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.webservicex.net/GetGeoIPContext", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetGeoIPContext() As GeoIP
    End Interface
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GeoIPServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.GeoIP.GeoIPS.GeoIPServiceSoap)
        Implements Global.GeoIP.GeoIPS.GeoIPServiceSoap
        
        ''' <summary>
        ''' With no arguments, ClientBase looks up the endpoint for the GeoIPS.GeoIPServiceSoap
        ''' contract in the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Form1 passes "GeoIPServiceSoap" here, so an endpoint with that name must exist in the
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint's binding but replaces its address with the given string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry, because the binding and the address are both supplied in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetGeoIP(ByVal IPAddress As String) As Global.GeoIP.GeoIPS.GeoIP Implements Global.GeoIP.GeoIPS.GeoIPServiceSoap.GetGeoIP
            ' ClientBase creates the channel on first use, and any SOAP fault or transport error
            ' reaches the caller as an exception from this call.
            Return MyBase.Channel.GetGeoIP(IPAddress)
        End Function
        
        Public Function GetGeoIPContext() As Global.GeoIP.GeoIPS.GeoIP Implements Global.GeoIP.GeoIPS.GeoIPServiceSoap.GetGeoIPContext
            ' Sends no address, yet returns the same GeoIP reply type as GetGeoIP.
            Return MyBase.Channel.GetGeoIPContext
        End Function
    End Class
End Namespace
