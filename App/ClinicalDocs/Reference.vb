' Exposes a remote clinical documentation SOAP service as ordinary method calls, and defines the
' data classes that cross the wire. Each operation comes as three members: a blocking call, and a
' Begin/End pair for asynchronous use. All three go through the base protocol's Invoke or
' BeginInvoke/EndInvoke, using the operation name. The base class matches that name to the
' attributed synchronous method to build the request and parse the reply. The license and
' last-connection calls also carry the AuthorizationHeader held in the shared
' AuthorizationHeaderValue field, so that field must be filled before either call. Template,
' category, question, answer and response-type records share BaseTemplateObject, and the
' XmlInclude lists let the serializer exchange them polymorphically.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ClinicalDocs

    ''' <summary>
    ''' The binding attribute ties every operation below to one SOAP binding and namespace.
    ''' XmlInclude of BaseTemplateObject lets its subclasses be serialized wherever the base type
    ''' appears. DebuggerStepThrough makes the debugger step over these wrappers.
    ''' DesignerCategory("code") opens the class in the code editor rather than a designer.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Web.Services.WebServiceBindingAttribute(Name:="ClinicalDocumentationSoap", [Namespace]:="http://welrovo.net/WebServices/"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseTemplateObject))> _
    Friend Class ClinicalDocumentation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Outgoing SOAP header for the operations marked with SoapHeaderAttribute naming this
        ''' field. The attribute string must match this field's name exactly, or those operations
        ''' cannot bind the header. Because one instance holds it, calls on the same client share
        ''' whatever header is set here.
        ''' </summary>
        Public AuthorizationHeaderValue As AuthorizationHeader

        ''' <summary>
        ''' Each new client points at a fixed default endpoint. Callers can assign Url before the
        ''' first call to target another server.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = "http://localhost/ws/WELROVOServices/ClinicalDocumentation.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplates", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTemplates() As System.Data.DataSet
            ' New Object(-1) {} is an empty argument array, matching the operation's zero
            ' parameters. The reply's return value arrives as element 0 of the results array.
            Dim results() As Object = Me.Invoke("GetTemplates", New Object(-1) {})
            ' The service returns a DataSet. If the reply carries no value, CType of Nothing
            ' yields Nothing rather than throwing.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts the same request without blocking. The callback fires on completion, and
        ''' asyncState is handed back through the IAsyncResult.
        ''' </summary>
        Public Function BeginGetTemplates(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplates", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetTemplates(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke blocks until the reply arrives if it has not yet. A fault raised by the
            ' server surfaces here rather than in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTemplate(ByVal TemplateID As Integer) As TemplateObject
            ' The argument array is positional. Its order must match the method's parameter list,
            ' because the serializer maps element i to parameter i inside the wrapped request
            ' element.
            Dim results() As Object = Me.Invoke("GetTemplate", New Object() {TemplateID})
            ' The reply is deserialized as a TemplateObject. The Text and ModifiedDate fields are
            ' filled alongside the inherited base fields.
            Return CType(results(0), TemplateObject)
        End Function

        Public Function BeginGetTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function

        Public Function EndGetTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), TemplateObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplateText", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTemplateText(ByVal TemplateID As Integer) As String
            ' Returns only the template's text string, a lighter request than GetTemplate when the
            ' other fields are not needed.
            Dim results() As Object = Me.Invoke("GetTemplateText", New Object() {TemplateID})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetTemplateText(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplateText", New Object() {TemplateID}, callback, asyncState)
        End Function

        Public Function EndGetTemplateText(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetResponseType", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetResponseType(ByVal ResponseTypeID As Integer) As ResponseTypeObject
            ' A response-type record carries its kind in the Type field as a ResponseTypes value.
            Dim results() As Object = Me.Invoke("GetResponseType", New Object() {ResponseTypeID})
            Return CType(results(0), ResponseTypeObject)
        End Function

        Public Function BeginGetResponseType(ByVal ResponseTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetResponseType", New Object() {ResponseTypeID}, callback, asyncState)
        End Function

        Public Function EndGetResponseType(ByVal asyncResult As System.IAsyncResult) As ResponseTypeObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), ResponseTypeObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetQuestion(ByVal QuestionID As Integer) As QuestionObject
            ' Fetches one question record by its integer ID.
            Dim results() As Object = Me.Invoke("GetQuestion", New Object() {QuestionID})
            Return CType(results(0), QuestionObject)
        End Function

        Public Function BeginGetQuestion(ByVal QuestionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetQuestion", New Object() {QuestionID}, callback, asyncState)
        End Function

        Public Function EndGetQuestion(ByVal asyncResult As System.IAsyncResult) As QuestionObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), QuestionObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAnswer(ByVal AnswerID As Integer) As AnswerObject
            ' Fetches one answer record by its integer ID.
            Dim results() As Object = Me.Invoke("GetAnswer", New Object() {AnswerID})
            Return CType(results(0), AnswerObject)
        End Function

        Public Function BeginGetAnswer(ByVal AnswerID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAnswer", New Object() {AnswerID}, callback, asyncState)
        End Function

        Public Function EndGetAnswer(ByVal asyncResult As System.IAsyncResult) As AnswerObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), AnswerObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SaveTemplate(ByVal Template As TemplateObject) As TemplateObject
            ' The passed object is serialized to XML and sent, and the reply is deserialized into
            ' a fresh TemplateObject. The caller's instance is not modified, so any values the
            ' server sets come back only through the return value.
            Dim results() As Object = Me.Invoke("SaveTemplate", New Object() {Template})
            Return CType(results(0), TemplateObject)
        End Function

        Public Function BeginSaveTemplate(ByVal Template As TemplateObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveTemplate", New Object() {Template}, callback, asyncState)
        End Function

        Public Function EndSaveTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), TemplateObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SaveQuestion(ByVal Question As QuestionObject) As QuestionObject
            ' As with SaveTemplate, read any values the server assigns from the returned
            ' QuestionObject, not from the one passed in.
            Dim results() As Object = Me.Invoke("SaveQuestion", New Object() {Question})
            Return CType(results(0), QuestionObject)
        End Function

        Public Function BeginSaveQuestion(ByVal Question As QuestionObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveQuestion", New Object() {Question}, callback, asyncState)
        End Function

        Public Function EndSaveQuestion(ByVal asyncResult As System.IAsyncResult) As QuestionObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), QuestionObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SaveAnswer(ByVal Answer As AnswerObject) As AnswerObject
            ' Returns a new AnswerObject built from the reply; the argument object is left as it
            ' was.
            Dim results() As Object = Me.Invoke("SaveAnswer", New Object() {Answer})
            Return CType(results(0), AnswerObject)
        End Function

        Public Function BeginSaveAnswer(ByVal Answer As AnswerObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveAnswer", New Object() {Answer}, callback, asyncState)
        End Function

        Public Function EndSaveAnswer(ByVal asyncResult As System.IAsyncResult) As AnswerObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), AnswerObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveCategory", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SaveCategory(ByVal Category As CategoryObject) As CategoryObject
            ' Returns a new CategoryObject built from the reply; the argument object is left as it
            ' was.
            Dim results() As Object = Me.Invoke("SaveCategory", New Object() {Category})
            Return CType(results(0), CategoryObject)
        End Function

        Public Function BeginSaveCategory(ByVal Category As CategoryObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveCategory", New Object() {Category}, callback, asyncState)
        End Function

        Public Function EndSaveCategory(ByVal asyncResult As System.IAsyncResult) As CategoryObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), CategoryObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DeleteTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteTemplate(ByVal TemplateID As Integer) As Boolean
            ' Only the integer ID is sent; the template object itself is not needed.
            Dim results() As Object = Me.Invoke("DeleteTemplate", New Object() {TemplateID})
            ' CType of Nothing to Boolean gives False. A reply without a value therefore reads the
            ' same as a False result.
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDeleteTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function

        Public Function EndDeleteTemplate(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DeleteCategory", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteCategory(ByVal CategoryID As Integer) As Boolean
            ' Sends only the category ID and returns the service's Boolean outcome.
            Dim results() As Object = Me.Invoke("DeleteCategory", New Object() {CategoryID})
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginDeleteCategory(ByVal CategoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteCategory", New Object() {CategoryID}, callback, asyncState)
        End Function

        Public Function EndDeleteCategory(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The InOut header direction sends AuthorizationHeaderValue with the request. It also
        ''' writes any header the service returns back into that field, so the field can change
        ''' after this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut)> _
        Public Function CheckLicense() As Boolean
            ' Takes no parameters; all the identifying data travels in the header rather than the
            ' body.
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' BeginInvoke looks up the operation by the name "CheckLicense". The header binding
        ''' declared on the synchronous method therefore applies to the asynchronous form as well.
        ''' </summary>
        Public Function BeginCheckLicense(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckLicense", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndCheckLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The header here uses the default direction, In. The header is sent with the request, but
        ''' nothing the service returns is copied back into AuthorizationHeaderValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue")> _
        Public Sub SetLastConnection()
            ' A Sub, so the results array from Invoke is ignored. Completion without an exception
            ' is the only signal of success.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub

        Public Function BeginSetLastConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetLastConnection", New Object(-1) {}, callback, asyncState)
        End Function

        Public Sub EndSetLastConnection(ByVal asyncResult As System.IAsyncResult)
            ' Called only to finish the call and let any server fault surface; there is no value
            ' to return.
            Me.EndInvoke(asyncResult)
        End Sub
    End Class

    ''' <summary>
    ''' SOAP header contract sent with the license and last-connection operations. Every public
    ''' field becomes a child element of the header, named after the field. IsNullable False on the
    ''' root means a Nothing header is not written as an explicit nil element.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://welrovo.net/WebServices/", IsNullable:=False)> _
    Public Class AuthorizationHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Each string field travels as free text. When a field is left as Nothing, the serializer
        ''' omits its element.
        ''' </summary>
        Public OfficeName As String

        Public PrimaryDoctorName As String

        Public Address1 As String

        Public Address2 As String

        Public City As String

        Public State As String

        Public Zip As String

        Public Phone As String

        Public Fax As String

        Public Email As String

        Public DatabaseLicense As String

        ''' <summary>
        ''' Guid is a value type, so an unset field is still serialized, as the empty GUID.
        ''' </summary>
        Public LocalGUIDValue As System.Guid

        Public RemoteGUIDValue As System.Guid

        ''' <summary>
        ''' The integer fields, including the three version parts below, are value types. Each is
        ''' always sent, as 0 when unset.
        ''' </summary>
        Public ClientID As Integer

        Public VersionMajor As Integer

        Public VersionMinor As Integer

        Public VersionBuild As Integer
    End Class

    ''' <summary>
    ''' Shared base for every record the service exchanges. MustInherit keeps callers from
    ''' instantiating it directly. Each XmlInclude names a subclass the serializer must recognize
    ''' when a field or return value is typed as this base; a subclass missing from the list could
    ''' not be serialized through the base type.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TemplateObject)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CategoryObject)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuestionObject)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AnswerObject)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseTypeObject)), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public MustInherit Class BaseTemplateObject

        ''' <summary>
        ''' Integer identifiers default to 0 when their element is missing from a reply, because the
        ''' serializer leaves unset fields at their defaults.
        ''' </summary>
        Public RecordID As Integer

        Public OriginalID As Integer

        Public CategoryID As Integer

        Public Title As String

        Public Description As String

        ''' <summary>
        ''' Sent and received as a plain integer; no conversion is applied to it here.
        ''' </summary>
        Public CodePage As Integer
    End Class

    ''' <summary>
    ''' Category record; the inherited CategoryID is kept alongside the ParentID and OfficeID below.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public Class CategoryObject
        Inherits BaseTemplateObject

        Public ParentID As Integer

        Public OfficeID As Integer

        ''' <summary>
        ''' Enum fields are serialized by member name. A reply naming a member that CategoryTypes
        ''' lacks makes deserialization fail.
        ''' </summary>
        Public CategoryType As CategoryTypes

        ''' <summary>
        ''' Follows the same enum serialization rule as CategoryType, using the CategoryFlags enum.
        ''' </summary>
        Public CategoryFlag As CategoryFlags
    End Class

    ''' <summary>
    ''' Answer record. The separator strings and the SingleSelect flag are stored and sent as given;
    ''' nothing in this class applies them.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public Class AnswerObject
        Inherits BaseTemplateObject

        Public SingleSelect As Boolean

        Public Separator As String

        Public LastSeparator As String

        Public Terminator As String
    End Class

    ''' <summary>
    ''' Question record. ResponseTypeID is the integer that GetResponseType accepts.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public Class QuestionObject
        Inherits BaseTemplateObject

        Public PassingInteger As Integer

        Public PassingString As String

        Public SingleSelect As Boolean

        Public ResponseTypeID As Integer
    End Class

    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public Class ResponseTypeObject
        Inherits BaseTemplateObject

        ''' <summary>
        ''' The member name Type is legal in Visual Basic as a field name and serializes as an
        ''' element named Type.
        ''' </summary>
        Public Type As ResponseTypes
    End Class

    ''' <summary>
    ''' Full template record, the type that GetTemplate, SaveTemplate and their Begin/End pairs send
    ''' and return.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")> _
    Public Class TemplateObject
        Inherits BaseTemplateObject

        Public Text As String

        ''' <summary>
        ''' Date is a value type and is always serialized as an XML dateTime. An unset value goes
        ''' out as the minimum date rather than being omitted.
        ''' </summary>
        Public ModifiedDate As Date
    End Class
End Namespace
