' Defines a shared application-settings object with a module shortcut to it, a data class that
' holds one geolocation lookup result, and a SOAP service contract whose two operations return
' that class. The settings class keeps a single instance, and the module property hands out that
' same instance. XmlSerializer fills the data class in the element order set by each property's
' Order value. Each setter then raises PropertyChanged so listeners learn of the change. The
' contract's operations are matched by their SOAP Action values and use XmlSerializer formatting
' with fault support.
Option Strict On
Option Explicit On

Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' The instance is built once, when the class is first touched. Synchronized wraps it so
        ''' that calls from several threads are serialized. The CType is needed because Synchronized
        ''' returns the base ApplicationSettingsBase type.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        ''' <summary>
        ''' Every caller gets the same wrapped instance, so a value saved or changed here is visible
        ''' everywhere.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
    End Class

    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without naming this module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As MySettings
            Get
                ' This leads to the same object as MySettings.Default, so both paths read and
                ' write one shared store.
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

'''<remarks/>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.webservicex.net/")>  _
Public Class GeoIP
    Implements Global.System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' These backing fields hold the serialized values. Writing a field directly raises no event;
    ''' only the property setters notify.
    ''' </summary>
    Private returnCodeField As Integer

    Private ipField As String

    Private returnCodeDetailsField As String

    Private countryNameField As String

    Private countryCodeField As String

    '''<remarks/>
    <Global.System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property ReturnCode() As Integer
        Get
            Return Me.returnCodeField
        End Get
        Set
            ' The field is stored before the event is raised, so a handler that reads the property
            ' sees the new value.
            Me.returnCodeField = value
            ' There is no equality check, so assigning the same code twice raises two
            ' notifications.
            Me.RaisePropertyChanged("ReturnCode")
        End Set
    End Property

    '''<remarks/>
    <Global.System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property IP() As String
        Get
            Return Me.ipField
        End Get
        Set
            Me.ipField = value
            Me.RaisePropertyChanged("IP")
        End Set
    End Property

    '''<remarks/>
    <Global.System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
    <Global.System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
    <Global.System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
    ''' Handlers receive the sender and the changed property's name, which matches the property name
    ''' exactly, for example "CountryCode".
    ''' </summary>
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter in this class calls this method with its own property name. It is Protected so
    ''' derived classes can also raise the event.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' If no handler is attached, RaiseEvent does nothing, so setting a property never fails
        ' for lack of listeners.
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 Global.System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.webservicex.net/", ConfigurationName:="GeoIPS.GeoIPServiceSoap")>  _
Public Interface GeoIPServiceSoap

    '''<remarks/>
    <Global.System.ServiceModel.OperationContractAttribute(Action:="http://www.webservicex.net/GetGeoIP", ReplyAction:="*"),  _
     Global.System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetGeoIP(ByVal IPAddress As String) As GeoIP

    '''<remarks/>
    <Global.System.ServiceModel.OperationContractAttribute(Action:="http://www.webservicex.net/GetGeoIPContext", ReplyAction:="*"),  _
     Global.System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function GetGeoIPContext() As GeoIP
End Interface
