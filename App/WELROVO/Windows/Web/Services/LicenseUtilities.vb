' Wraps the license SOAP service as a synchronous client. Each method puts its arguments into an
' array in parameter order, calls Invoke with the operation name, and casts element 0 of the reply
' to Boolean or DataSet. Every operation carries AuthorizationHeaderValue in both directions, so a
' header returned in a response replaces the field and later calls send that updated value. Most
' operations also take an AdminRole byte array, which is written into the request as a base64
' element.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELROVO.Windows.Web.Services
    
    <System.Runtime.InteropServices.ComVisibleAttribute(false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(name:="LicenseUtilitiesSoap", [Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class LicenseUtilities
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Set before calling. Because each operation declares this header InOut, a header read
        ''' back from a response overwrites the value that was sent.
        ''' </summary>
        Public AuthorizationHeaderValue As AuthorizationHeader
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New
            ' This is the default endpoint; it can be changed through Url before any call.
            Me.Url = "https://www.welrovo.net/ws/WELROVOServices/LicenseUtilities.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLicense() As Boolean
            ' The argument array is empty, so the request carries only the header. A SOAP fault or
            ' network error is raised as an exception, not returned as False.
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/AddLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddLicense(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte) As Boolean
            Dim results() As Object = Me.Invoke("AddLicense", New Object() {AdminRole})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLicenseOption", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetLicenseOption(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte, ByVal LicenseKey As String, ByVal Value As Integer, ByVal LicenseCreatedBy As String) As Boolean
            ' Argument order must match the parameter list, because Invoke binds the array to this
            ' method's parameters by position. Swapping LicenseKey and LicenseCreatedBy would
            ' still compile, since both are strings, but would send each value in the other's
            ' place.
            Dim results() As Object = Me.Invoke("SetLicenseOption", New Object() {AdminRole, LicenseKey, Value, LicenseCreatedBy})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetAvailableLicenseOptions", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAvailableLicenseOptions(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte) As System.Data.DataSet
            ' The returned DataSet is deserialized from the XML in the reply into a new
            ' client-side object.
            Dim results() As Object = Me.Invoke("GetAvailableLicenseOptions", New Object() {AdminRole})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetLicenseOptions", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseOptions(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte) As System.Data.DataSet
            ' Takes the same single AdminRole argument as GetAvailableLicenseOptions but calls a
            ' separate service operation.
            Dim results() As Object = Me.Invoke("GetLicenseOptions", New Object() {AdminRole})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/MarkLicenseOptionRetrieved", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MarkLicenseOptionRetrieved(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte, ByVal LicenseOptionID As Integer, ByVal RetrievedBy As String) As Boolean
            ' Three arguments, bound by position: AdminRole, then LicenseOptionID, then
            ' RetrievedBy.
            Dim results() As Object = Me.Invoke("MarkLicenseOptionRetrieved", New Object() {AdminRole, LicenseOptionID, RetrievedBy})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetPurchaseDate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetPurchaseDate(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte, ByVal PurchaseDate As Date) As Boolean
            ' The serializer writes PurchaseDate as an XML dateTime element next to the base64
            ' AdminRole.
            Dim results() As Object = Me.Invoke("SetPurchaseDate", New Object() {AdminRole, PurchaseDate})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLocationCount", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetLocationCount(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal AdminRole() As Byte, ByVal LocationCount As Integer) As Boolean
            ' LocationCount goes out as an integer element after AdminRole, in parameter order.
            Dim results() As Object = Me.Invoke("SetLocationCount", New Object() {AdminRole, LocationCount})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetLastConnection()
            ' Nothing is read from the result. Unlike SetLastConnection in the DentalLab client,
            ' this operation reads the header back as well.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub
    End Class
    
End Namespace
