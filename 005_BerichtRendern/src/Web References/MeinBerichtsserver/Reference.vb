Namespace MeinBerichtsserver

    '''<summary>
    ''' Proxy of the report server's ReportExecution2005 web service, with the operations that
    ''' frmBerichtAlsExcelRendern calls. Its address is My.Settings.BerichtRendern_MeinBerichtsserver_ReportExecutionService.
    ''' LoadReport keeps the execution id that the server answers in ExecutionHeaderValue; Render
    ''' sends it back, so it renders the report last loaded on this proxy.
    '''</summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="ReportExecutionServiceSoap", [Namespace]:=ReportExecutionService.ServiceNamespace)>  _
    Partial Public Class ReportExecutionService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Used as the XML namespace of requests, responses, the header and every type here, and as
        ''' the prefix of each SOAPAction, so it must match the server's schema exactly.
        ''' </summary>
        Friend Const ServiceNamespace As String = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices"

        ''' <summary>
        ''' Set from the LoadReport response because that header is Out only, and sent with Render
        ''' because its header attribute has the default In direction; it is Nothing until
        ''' LoadReport has run.
        ''' </summary>
        Public ExecutionHeaderValue As ExecutionHeader

        Public Sub New()
            MyBase.New
            ' The URL is read from settings each time a proxy is constructed, so a changed setting
            ' only affects proxies created afterwards.
            Me.Url = Global.BerichtRendern.My.MySettings.Default.BerichtRendern_MeinBerichtsserver_ReportExecutionService
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ExecutionHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute(ServiceNamespace & "/LoadReport", RequestNamespace:=ServiceNamespace, ResponseNamespace:=ServiceNamespace)>  _
        Public Function LoadReport(ByVal Report As String, ByVal HistoryID As String) As <System.Xml.Serialization.XmlElementAttribute("executionInfo")> ExecutionInfo
            ' Invoke serializes the arguments in parameter order into the LoadReport request;
            ' results(0) is the deserialized executionInfo element.
            Dim results() As Object = Me.Invoke("LoadReport", New Object() {Report, HistoryID})
            Return CType(results(0), ExecutionInfo)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ExecutionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute(ServiceNamespace & "/Render", RequestNamespace:=ServiceNamespace, ResponseNamespace:=ServiceNamespace)>  _
        Public Function Render(ByVal Format As String, ByVal DeviceInfo As String, <System.Runtime.InteropServices.Out()> ByRef Extension As String, <System.Runtime.InteropServices.Out()> ByRef MimeType As String, <System.Runtime.InteropServices.Out()> ByRef Encoding As String, <System.Runtime.InteropServices.Out()> ByRef Warnings() As Warning, <System.Runtime.InteropServices.Out()> ByRef StreamIds() As String) As <System.Xml.Serialization.XmlElementAttribute("Result", DataType:="base64Binary")> Byte()
            ' Only Format and DeviceInfo are sent. Invoke returns the return value first and then
            ' the out parameters in declaration order, which is why indexes 1 to 5 map to
            ' Extension through StreamIds, and why reordering the parameters would misassign them.
            Dim results() As Object = Me.Invoke("Render", New Object() {Format, DeviceInfo})
            Extension = CType(results(1), String)
            MimeType = CType(results(2), String)
            Encoding = CType(results(3), String)
            Warnings = CType(results(4), Warning())
            StreamIds = CType(results(5), String())
            ' The Result element travels as base64Binary and arrives here as the raw bytes of the
            ' rendered file.
            Return CType(results(0), Byte())
        End Function
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:=ReportExecutionService.ServiceNamespace),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:=ReportExecutionService.ServiceNamespace, IsNullable:=False)>  _
    Partial Public Class ExecutionHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        Public ExecutionID As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:=ReportExecutionService.ServiceNamespace)>  _
    Partial Public Class ExecutionInfo

        ''' <summary>
        ''' Only these two elements of the response are mapped; XmlSerializer skips any others
        ''' without failing.
        ''' </summary>
        Public ExecutionID As String

        Public ReportPath As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:=ReportExecutionService.ServiceNamespace)>  _
    Partial Public Class Warning

        ''' <summary>
        ''' Instances arrive through Render's Warnings out parameter.
        ''' </summary>
        Public Code As String

        Public Message As String
    End Class
End Namespace
