Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DentalLab

    ''' <summary>
    ''' Step Into passes over these members in the debugger. Breakpoints are needed to stop inside
    ''' them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DentalLabSoap", [Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseTemplateObject))>  _
    Public Class DentalLab
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Every call whose method carries a SoapHeaderAttribute sends this object as a SOAP
        ''' header. With InOut, the header returned by the service is written back into this same
        ''' field after the call. A caller reading it afterwards sees the service's copy, not the
        ''' one it set.
        ''' </summary>
        Public AuthorizationHeaderValue As AuthorizationHeader

        ''' <summary>
        ''' The base constructor sets up the protocol defaults. Nothing here assigns
        ''' AuthorizationHeaderValue, so it stays Nothing until a caller sets it before the calls
        ''' that carry the header.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Calls go to this address until Url is changed on the instance. Set it after
            ' construction and before the first call.
            Me.Url = "http://localhost/ws/WELROVOServices/dentallab.asmx"
        End Sub

        ''' <summary>
        ''' The request is document-literal with wrapped parameters. The body is one Submit element
        ''' in the service namespace with one child per argument, and the action string must equal
        ''' the one the service declares.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/Submit", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Submit(ByVal ID As Integer) As Boolean
            ' Invoke finds this method's SOAP settings by the name "Submit", so the string must
            ' stay equal to the method name. The array must list the arguments in signature order.
            Dim results() As Object = Me.Invoke("Submit", New Object() {ID})
            ' Invoke returns the return value first, followed by any out parameters. This
            ' operation has none, so index 0 is the only element.
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The callback receives the IAsyncResult to pass to EndSubmit, together with asyncState
        ''' unchanged.
        ''' </summary>
        Public Function BeginSubmit(ByVal ID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once while the request runs in the background. The callback fires when
            ' the reply arrives or the call fails. The name string selects the mapping declared on
            ' Submit, so both paths send the same message.
            Return Me.BeginInvoke("Submit", New Object() {ID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Blocks the calling thread if the call has not finished yet.
        ''' </summary>
        Public Function EndSubmit(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows any error from the call, such as a SoapException, here rather
            ' than in BeginSubmit. It must be given the IAsyncResult from the matching Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply value arrives boxed and is unboxed here. results has exactly one element,
            ' because Submit has a return value and no out parameters.
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The base64Binary data type makes the bytes travel inside the XML as text, about four
        ''' characters per three bytes. A 3000-byte image becomes 4000 characters, all in one
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/AddImage", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddImage(ByVal ID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Image() As Byte) As Boolean
            ' ID comes before Image to match the order of the parameters declared on AddImage.
            Dim results() As Object = Me.Invoke("AddImage", New Object() {ID, Image})
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The Begin overload's Image parameter carries no DataType attribute. BeginInvoke looks up
        ''' "AddImage" and uses the base64 mapping declared on the synchronous method.
        ''' </summary>
        Public Function BeginAddImage(ByVal ID As Integer, ByVal Image() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddImage", New Object() {ID, Image}, callback, asyncState)
        End Function

        Public Function EndAddImage(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' A SOAP fault or network error from the upload is thrown here, not from
            ' BeginAddImage.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Same shape as AddImage: the whole document is base64-encoded into a single request body,
        ''' with no splitting into parts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/AddDocument", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDocument(ByVal ID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Document() As Byte) As Boolean
            ' The array must hold ID first, then Document, matching AddDocument's parameters.
            Dim results() As Object = Me.Invoke("AddDocument", New Object() {ID, Document})
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginAddDocument(ByVal ID As Integer, ByVal Document() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddDocument", New Object() {ID, Document}, callback, asyncState)
        End Function

        Public Function EndAddDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' The Person is written as one element holding its public fields in declaration order.
        ''' String fields left Nothing are left out of the XML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/AddPatient", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPatient(ByVal ID As Integer, ByVal Patient As Person) As Boolean
            ' Only the reference to Patient goes into the array. Serialization reads its fields
            ' when the request is written, during this call.
            Dim results() As Object = Me.Invoke("AddPatient", New Object() {ID, Patient})
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginAddPatient(ByVal ID As Integer, ByVal Patient As Person, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPatient", New Object() {ID, Patient}, callback, asyncState)
        End Function

        Public Function EndAddPatient(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Start exchanges one LabOrder for another and, like the other order methods, sends and
        ''' refreshes the header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/Start", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Start(ByVal Order As LabOrder) As LabOrder
            Dim results() As Object = Me.Invoke("Start", New Object() {Order})
            ' The returned LabOrder is a new object built from the reply, not the Order passed in.
            ' Values the service sets, such as ID, are seen only on the result.
            Return CType(results(0),LabOrder)
        End Function

        Public Function BeginStart(ByVal Order As LabOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Order is serialized when the request is written, so changing it before EndStart
            ' returns risks sending changed values.
            Return Me.BeginInvoke("Start", New Object() {Order}, callback, asyncState)
        End Function

        Public Function EndStart(ByVal asyncResult As System.IAsyncResult) As LabOrder
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with Start, the result is a fresh instance, separate from the argument given to
            ' BeginStart.
            Return CType(results(0),LabOrder)
        End Function

        ''' <summary>
        ''' The attributes are listed in the opposite order to Submit's. That has no effect: this
        ''' call still sends the header and takes back the service's copy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckStatus", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut)>  _
        Public Function CheckStatus(ByVal OrderID As Integer) As String
            Dim results() As Object = Me.Invoke("CheckStatus", New Object() {OrderID})
            ' The status comes back as free text, and nothing here checks or maps its value.
            Return CType(results(0),String)
        End Function

        Public Function BeginCheckStatus(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The single OrderID is the only argument. The header is still taken from
            ' AuthorizationHeaderValue when the request is written.
            Return Me.BeginInvoke("CheckStatus", New Object() {OrderID}, callback, asyncState)
        End Function

        Public Function EndCheckStatus(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Unlike the order methods, the template lookups and SaveTemplate send no authorization
        ''' header. Setting AuthorizationHeaderValue has no effect on these calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplates", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplates() As DataSet
            ' An upper bound of -1 makes a zero-length array, because the operation takes no
            ' parameters.
            Dim results() As Object = Me.Invoke("GetTemplates", New Object(-1) {})
            ' The DataSet is rebuilt from the schema and data in the reply, so any tables or
            ' columns the service adds appear without changes here.
            Return CType(results(0),DataSet)
        End Function

        ''' <summary>
        ''' Like GetTemplates, the asynchronous form sends no authorization header and an empty
        ''' argument array.
        ''' </summary>
        Public Function BeginGetTemplates(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplates", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetTemplates(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Here too the DataSet is rebuilt from the schema and rows carried in the reply.
            Return CType(results(0),DataSet)
        End Function

        ''' <summary>
        ''' No header is sent. The id travels as the single TemplateID child of the request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplateText", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplateText(ByVal TemplateID As Integer) As String
            ' The string must equal the method name, since Invoke reads this method's attributes
            ' by that name.
            Dim results() As Object = Me.Invoke("GetTemplateText", New Object() {TemplateID})
            Return CType(results(0),String)
        End Function

        Public Function BeginGetTemplateText(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplateText", New Object() {TemplateID}, callback, asyncState)
        End Function

        Public Function EndGetTemplateText(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Returns the full template object, with the inherited base fields, rather than the bare
        ''' string from GetTemplateText.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplate(ByVal TemplateID As Integer) As TemplateObject
            Dim results() As Object = Me.Invoke("GetTemplate", New Object() {TemplateID})
            ' The reply element is read as a TemplateObject, including the fields it inherits from
            ' BaseTemplateObject.
            Return CType(results(0),TemplateObject)
        End Function

        Public Function BeginGetTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function

        Public Function EndGetTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),TemplateObject)
        End Function

        ''' <summary>
        ''' ResponseTypeObject's Type is read by enum member name. A name missing from ResponseTypes
        ''' makes deserialization throw, and that surfaces from this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetResponseType", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetResponseType(ByVal ResponseTypeID As Integer) As ResponseTypeObject
            Dim results() As Object = Me.Invoke("GetResponseType", New Object() {ResponseTypeID})
            Return CType(results(0),ResponseTypeObject)
        End Function

        Public Function BeginGetResponseType(ByVal ResponseTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetResponseType", New Object() {ResponseTypeID}, callback, asyncState)
        End Function

        Public Function EndGetResponseType(ByVal asyncResult As System.IAsyncResult) As ResponseTypeObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ResponseTypeObject)
        End Function

        ''' <summary>
        ''' GetQuestion and GetAnswer below follow the same pattern: one integer id in, one derived
        ''' template object out, and no header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQuestion(ByVal QuestionID As Integer) As QuestionObject
            Dim results() As Object = Me.Invoke("GetQuestion", New Object() {QuestionID})
            Return CType(results(0),QuestionObject)
        End Function

        Public Function BeginGetQuestion(ByVal QuestionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetQuestion", New Object() {QuestionID}, callback, asyncState)
        End Function

        Public Function EndGetQuestion(ByVal asyncResult As System.IAsyncResult) As QuestionObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),QuestionObject)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAnswer(ByVal AnswerID As Integer) As AnswerObject
            ' The id is the only argument. An empty array here would not match the declared
            ' parameter.
            Dim results() As Object = Me.Invoke("GetAnswer", New Object() {AnswerID})
            Return CType(results(0),AnswerObject)
        End Function

        Public Function BeginGetAnswer(ByVal AnswerID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAnswer", New Object() {AnswerID}, callback, asyncState)
        End Function

        Public Function EndGetAnswer(ByVal asyncResult As System.IAsyncResult) As AnswerObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),AnswerObject)
        End Function

        ''' <summary>
        ''' The whole object, Text and all inherited fields, goes in one request without a header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveTemplate(ByVal Template As TemplateObject) As TemplateObject
            Dim results() As Object = Me.Invoke("SaveTemplate", New Object() {Template})
            ' The saved template returns as a separate object, and the caller's Template is not
            ' updated. Values the service fills in, such as RecordID, are only on this result.
            Return CType(results(0),TemplateObject)
        End Function

        Public Function BeginSaveTemplate(ByVal Template As TemplateObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveTemplate", New Object() {Template}, callback, asyncState)
        End Function

        Public Function EndSaveTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),TemplateObject)
        End Function

        ''' <summary>
        ''' With no parameters, the header is the only data this call sends beyond the empty wrapper
        ''' element, and the reply's header replaces it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut)>  _
        Public Function CheckLicense() As Boolean
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function

        Public Function BeginCheckLicense(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The empty array matches CheckLicense's lack of parameters. The header is sent as for
            ' the synchronous call.
            Return Me.BeginInvoke("CheckLicense", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndCheckLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' No Direction is given, so it defaults to In. The header is sent, but nothing from the
        ''' reply is copied back into AuthorizationHeaderValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue")>  _
        Public Sub SetLastConnection()
            ' The operation returns nothing, so the results array is discarded.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub

        ''' <summary>
        ''' Like SetLastConnection, the header is sent one way only. The reply header is not copied
        ''' back.
        ''' </summary>
        Public Function BeginSetLastConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetLastConnection", New Object(-1) {}, callback, asyncState)
        End Function

        Public Sub EndSetLastConnection(ByVal asyncResult As System.IAsyncResult)
            ' Called only to finish the call and surface any error it raised.
            Me.EndInvoke(asyncResult)
        End Sub
    End Class

    ''' <summary>
    ''' As a SoapHeader, an instance is written into the SOAP Header section as one element in the
    ''' service namespace. Each public field becomes a child element named after it, so renaming a
    ''' field changes what the service receives.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://welrovo.net/WebServices/", IsNullable:=false)>  _
    Public Class AuthorizationHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' String fields set to Nothing are left out of the header, while an empty string is sent
        ''' as an empty element.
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

        ''' <summary>
        ''' Sent as plain text exactly as the caller set it. Nothing here formats or checks it.
        ''' </summary>
        Public DatabaseLicense As String

        ''' <summary>
        ''' A Guid left unset is serialized as the all-zero value rather than being omitted.
        ''' </summary>
        Public LocalGUIDValue As System.Guid

        ''' <summary>
        ''' Written as the standard hyphenated text form of the Guid, under the same rule as
        ''' LocalGUIDValue.
        ''' </summary>
        Public RemoteGUIDValue As System.Guid

        ''' <summary>
        ''' Value-type fields have no matching Specified member, so they are always serialized. A
        ''' header that was never filled in still sends ClientID, VersionMajor, VersionMinor and
        ''' VersionBuild as 0.
        ''' </summary>
        Public ClientID As Integer

        ''' <summary>
        ''' The version travels as three separate integers. No combined version string is built
        ''' here.
        ''' </summary>
        Public VersionMajor As Integer

        Public VersionMinor As Integer

        Public VersionBuild As Integer
    End Class

    ''' <summary>
    ''' Being MustInherit, only the derived classes are ever instantiated. The XmlInclude list lets
    ''' the serializer write and read each one where a BaseTemplateObject is expected, tagging it
    ''' with xsi:type. A new derived class needs its own XmlInclude here.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(TemplateObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuestionObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseTypeObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AnswerObject)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public MustInherit Class BaseTemplateObject

        ''' <summary>
        ''' Sent even on an object that has never been saved, so an unsaved template goes out with
        ''' RecordID 0 unless it is set.
        ''' </summary>
        Public RecordID As Integer

        ''' <summary>
        ''' OriginalID and CategoryID are plain integers, so like RecordID they are sent as 0 when
        ''' never set.
        ''' </summary>
        Public OriginalID As Integer

        Public CategoryID As Integer

        ''' <summary>
        ''' Title and Description are left out of the XML when Nothing.
        ''' </summary>
        Public Title As String

        Public Description As String

        ''' <summary>
        ''' Travels as a plain integer and is not applied by the serializer to Title, Description or
        ''' any text field.
        ''' </summary>
        Public CodePage As Integer
    End Class

    ''' <summary>
    ''' Inherits the six base fields. The serializer writes them before AnswerObject's own fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class AnswerObject
        Inherits BaseTemplateObject

        ''' <summary>
        ''' Both SingleSelect here and the one on QuestionObject are plain Booleans, so an unset
        ''' value is always sent as False.
        ''' </summary>
        Public SingleSelect As Boolean

        ''' <summary>
        ''' Separator, LastSeparator and Terminator are plain strings with no default or length
        ''' limit here. Each is omitted when Nothing.
        ''' </summary>
        Public Separator As String

        Public LastSeparator As String

        Public Terminator As String
    End Class

    ''' <summary>
    ''' ResponseTypeID is held as a plain number, with no ResponseTypeObject nested inside the
    ''' question.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class QuestionObject
        Inherits BaseTemplateObject

        ''' <summary>
        ''' PassingInteger goes out as 0 when unset. PassingString is omitted when Nothing. The two
        ''' are serialized independently.
        ''' </summary>
        Public PassingInteger As Integer

        Public PassingString As String

        Public SingleSelect As Boolean

        Public ResponseTypeID As Integer
    End Class

    ''' <summary>
    ''' Adds one field to the base. Its enum is the only non-primitive field among the template
    ''' types.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class ResponseTypeObject
        Inherits BaseTemplateObject

        ''' <summary>
        ''' Brackets are needed because Type is a keyword in Visual Basic. The enum value is
        ''' serialized by member name, so renaming a member changes what is sent.
        ''' </summary>
        Public [Type] As ResponseTypes
    End Class

    ''' <summary>
    ''' The only template type carrying a Text body and a modification date.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class TemplateObject
        Inherits BaseTemplateObject

        ''' <summary>
        ''' Omitted when Nothing, and sent as an empty element when set to "".
        ''' </summary>
        Public Text As String

        ''' <summary>
        ''' A Date is a value type and is always serialized. An unset value goes out as
        ''' DateTime.MinValue.
        ''' </summary>
        Public ModifiedDate As Date
    End Class

    ''' <summary>
    ''' LabOrder does not derive from BaseTemplateObject, so it needs no XmlInclude. Its fields are
    ''' serialized in declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class LabOrder

        ''' <summary>The service's number for the order, given by Start.</summary>
        Public ID As Integer

        ''' <summary>
        ''' ClientID is a String here, while AuthorizationHeader.ClientID is an Integer. Nothing in
        ''' this file converts between them.
        ''' </summary>
        Public ClientID As String

        ''' <summary>
        ''' Number is text, so leading zeros survive the round trip.
        ''' </summary>
        Public Number As String
    End Class

    ''' <summary>
    ''' In this proxy, only AddPatient sends a Person.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class Person

        ''' <summary>
        ''' Text, like LabOrder.ClientID. It is omitted when Nothing.
        ''' </summary>
        Public ClientID As String

        Public FirstName As String

        Public LastName As String

        ''' <summary>
        ''' Sent as a full date-and-time value, not a bare date, so any time of day travels too.
        ''' Unset, it goes out as DateTime.MinValue.
        ''' </summary>
        Public BirthDay As Date

        ''' <summary>
        ''' Free text. No allowed values are checked here.
        ''' </summary>
        Public Gender As String
    End Class
End Namespace
