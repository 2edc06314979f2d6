Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELROVO.Windows.Web.Services
    
    ''' <summary>
    ''' Synchronous SOAP client for the update service: version queries, whole or chunked update
    ''' downloads, three calls that send a LogCreatedBy string, and SetLastConnection.
    ''' CheckForUpdate, GetLatestUpdateDateShortTextFormat, GetLatestUpdateSize and
    ''' DownloadUpdateChunk use an InOut header and may replace AuthorizationHeaderValue with the
    ''' server's reply header. GetReleaseNotesURL sends no header at all. Unlike ReferInOut there
    ''' are no Begin/End methods, so each call blocks the calling thread until the response or an
    ''' exception arrives.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="UpdatesSoap", [Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Runtime.InteropServices.ComVisibleAttribute(false), System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Updates
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public AuthorizationHeaderValue As AuthorizationHeader
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint for the update service; it is a different address from the one
            ' ReferInOut uses, and each proxy keeps its own Url.
            Me.Url = "https://www.welrovo.net/WS/WELROVOServices/updates.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckForUpdate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForUpdate(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer, ByVal ClientBuild As Integer) As Boolean
            ' The three version parts are sent positionally in the order of CheckForUpdate's
            ' parameters; for a client at 3.2.150 the array is {3, 2, 150}. The header is InOut,
            ' so AuthorizationHeaderValue can be replaced after this returns.
            Dim results() As Object = Me.Invoke("CheckForUpdate", New Object() {ClientMajor, ClientMinor, ClientBuild})
            ' The operation's return value is the first element of the results array; CType turns
            ' the boxed value into a Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateVersion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateVersion(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As String
            ' Only major and minor are sent, so clients that differ only in build send the same
            ' request; 3.2.150 and 3.2.7 both send {3, 2}.
            Dim results() As Object = Me.Invoke("GetLatestUpdateVersion", New Object() {ClientMajor, ClientMinor})
            ' Version text comes back as a plain string whose layout is set by the server; nothing
            ' here parses it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateVersionBuild", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateVersionBuild(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As Integer
            ' The serializer has already read the response element as an Integer, so CType only
            ' unboxes it.
            Dim results() As Object = Me.Invoke("GetLatestUpdateVersionBuild", New Object() {ClientMajor, ClientMinor})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateDateValue", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateDateValue(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As Date
            ' The Date return type makes the serializer read the response as an XML dateTime, so
            ' the caller gets a Date value rather than text, unlike the three text-format calls
            ' below.
            Dim results() As Object = Me.Invoke("GetLatestUpdateDateValue", New Object() {ClientMajor, ClientMinor})
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateDateFullTextFormat", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateDateFullTextFormat(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As String
            ' The date text arrives already formatted by the server, so the client's culture
            ' settings play no part in producing it.
            Dim results() As Object = Me.Invoke("GetLatestUpdateDateFullTextFormat", New Object() {ClientMajor, ClientMinor})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateDateLongTextFormat", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateDateLongTextFormat(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As String
            ' Same request shape as the full-format call: major and minor only, with the header
            ' sent but never updated because the direction is In.
            Dim results() As Object = Me.Invoke("GetLatestUpdateDateLongTextFormat", New Object() {ClientMajor, ClientMinor})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateDateShortTextFormat", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateDateShortTextFormat(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As String
            ' This text variant uses an InOut header, so AuthorizationHeaderValue may be replaced
            ' after the call, unlike the full and long variants above.
            Dim results() As Object = Me.Invoke("GetLatestUpdateDateShortTextFormat", New Object() {ClientMajor, ClientMinor})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLatestUpdateSize", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdateSize(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As Integer
            ' The size is an Integer, so it cannot exceed 2,147,483,647; the header is InOut like
            ' the short-text call.
            Dim results() As Object = Me.Invoke("GetLatestUpdateSize", New Object() {ClientMajor, ClientMinor})
            ' Invoke throws on a SOAP fault or transport failure, so a zero here is a value the
            ' server returned rather than an error marker.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DownloadUpdate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadUpdate(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The base64Binary data type on the return tells the serializer to decode the response
            ' element from base64 into the byte array, so the whole update travels in one response
            ' and is held in memory at once.
            Dim results() As Object = Me.Invoke("DownloadUpdate", New Object() {ClientMajor, ClientMinor})
            ' Any failure before the full response arrives throws from Invoke, so no partial array
            ' is returned.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DownloadUpdateChunk", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadUpdateChunk(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer, ByVal StartPosition As Integer, ByVal ChunkSize As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' StartPosition and ChunkSize are sent as the third and fourth parameters, after the
            ' version; as Integers they share the 2,147,483,647 limit of GetLatestUpdateSize. The
            ' returned bytes are base64-decoded as in DownloadUpdate, and the InOut header may
            ' replace AuthorizationHeaderValue on each chunk.
            Dim results() As Object = Me.Invoke("DownloadUpdateChunk", New Object() {ClientMajor, ClientMinor, StartPosition, ChunkSize})
            ' CType converts the decoded element to Byte(); the length of each chunk is set by the
            ' server's reply, not by this method.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DownloadStarted", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadStarted(ByVal LogCreatedBy As String) As Boolean
            ' Sends LogCreatedBy as the only parameter; the Boolean result is whatever the server
            ' reports, and the client applies no logic to it.
            Dim results() As Object = Me.Invoke("DownloadStarted", New Object() {LogCreatedBy})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DownloadFinished", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadFinished(ByVal LogCreatedBy As String) As Boolean
            ' Same shape as DownloadStarted: one LogCreatedBy string in, header sent one-way,
            ' Boolean result out.
            Dim results() As Object = Me.Invoke("DownloadFinished", New Object() {LogCreatedBy})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DownloadInstalled", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadInstalled(ByVal LogCreatedBy As String) As Boolean
            ' Also takes only LogCreatedBy and, like the two calls before it, sends no version
            ' numbers.
            Dim results() As Object = Me.Invoke("DownloadInstalled", New Object() {LogCreatedBy})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.In),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetLastConnection()
            ' Shares its SOAP action with ReferInOut.SetLastConnection but goes to this class's
            ' Url; the header is one-way and no value comes back, so Invoke's result is dropped.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetReleaseNotesURL", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReleaseNotesURL(ByVal ClientMajor As Integer, ByVal ClientMinor As Integer, ByVal ClientBuild As Integer) As String
            ' There is no SoapHeaderAttribute here, so AuthorizationHeaderValue is not sent.
            ' Unlike the other GetLatest calls this one also takes the build number, so {3, 2,
            ' 150} and {3, 2, 7} are distinct requests.
            Dim results() As Object = Me.Invoke("GetReleaseNotesURL", New Object() {ClientMajor, ClientMinor, ClientBuild})
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
