Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELROVO.Windows.Web.Services
    
    ''' <summary>
    ''' SOAP client proxy for the template and license web service. Each operation has a blocking
    ''' method plus a Begin/End pair, all routed through the Invoke, BeginInvoke and EndInvoke
    ''' plumbing of SoapHttpClientProtocol. AuthorizationHeaderValue is attached as a SOAP header
    ''' only to CheckLicense and SetLastConnection; the template calls send no header.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="ReferInOutSoap", [Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Runtime.InteropServices.ComVisibleAttribute(false), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReferInOut
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public AuthorizationHeaderValue As AuthorizationHeader
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Default endpoint; a caller can assign Url after construction to point the proxy
            ' elsewhere.
            Me.Url = "https://www.welrovo.net/ws/WELROVOServices/ReferInOut.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplates", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplates() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length argument array, matching an operation with no
            ' parameters; Invoke finds the SOAP metadata by looking up the method named in its
            ' first argument on this class.
            Dim results() As Object = Me.Invoke("GetTemplates", New Object(-1) {})
            ' The operation's return value arrives as the first element of the results array.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTemplates(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke is given the name of the synchronous method, so the asynchronous pair
            ' reuses its attributes; renaming GetTemplates would break this call.
            Return Me.BeginInvoke("GetTemplates", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTemplates(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke waits for the call started by BeginGetTemplates to finish and raises any
            ' error from that call here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplate(ByVal TemplateID As Integer) As String
            ' TemplateID is boxed as the only element, and its position must match the parameter
            ' order of GetTemplate.
            Dim results() As Object = Me.Invoke("GetTemplate", New Object() {TemplateID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTemplate(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLicense() As Boolean
            ' Because the header direction is InOut, Invoke sends AuthorizationHeaderValue and
            ' then sets the field from the header the server returns, so the field may change
            ' after this call.
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckLicense(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous form also takes its header handling from CheckLicense's
            ' SoapHeaderAttribute, which is found through the method name.
            Return Me.BeginInvoke("CheckLicense", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue")>  _
        Public Sub SetLastConnection()
            ' The header uses the default In direction, so AuthorizationHeaderValue is sent but
            ' never updated; the operation returns no value, so the results array is ignored.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Function BeginSetLastConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetLastConnection", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSetLastConnection(ByVal asyncResult As System.IAsyncResult)
            ' Completes the call and surfaces any error raised by the server; there is no return
            ' value to read.
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
    
End Namespace
