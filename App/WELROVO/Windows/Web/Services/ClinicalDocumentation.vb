Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELROVO.Windows.Web.Services
    
    ''' <summary>
    ''' Wraps a remote SOAP service for templates, questions, answers, response types and
    ''' categories, and turns each typed method into a document-literal, wrapped request over HTTP.
    ''' Each operation comes in two forms: a blocking call through Invoke, and a Begin/End pair
    ''' through BeginInvoke and EndInvoke, where End must get the IAsyncResult that its matching
    ''' Begin returned. Every call passes its operation name as a string, and the base protocol uses
    ''' that string to find the method's SOAP attributes, so the string and the method name must
    ''' stay the same. Apart from Url, the only state shared between calls is
    ''' AuthorizationHeaderValue, which only the license-check and connection operations send as a
    ''' SOAP header. The XmlInclude registration lets the XML serializer write and read
    ''' BaseTemplateObject where a base type is declared.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ClinicalDocumentationSoap", [Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseTemplateObject)),  _
     System.Runtime.InteropServices.ComVisibleAttribute(false)>  _
    Public Class ClinicalDocumentation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Header payload for the operations whose SoapHeaderAttribute names this field. The base
        ''' class finds it by that exact name, so renaming it breaks those calls. Set it before
        ''' calling CheckLicense or SetLastConnection. CheckLicense declares the header InOut, so a
        ''' header in its response is written back here, and later calls then send that returned
        ''' value. Because this is instance state, overlapping calls on one instance all use the
        ''' same field.
        ''' </summary>
        Public AuthorizationHeaderValue As AuthorizationHeader
        
        '''<remarks/>
        Public Sub New()
            ' Sets the HTTP client protocol defaults, such as Timeout, which callers can still
            ' change on the instance before making calls.
            MyBase.New
            ' One fixed endpoint serves every operation below. No method takes an address, so to
            ' reach another server, assign Url on the instance after construction.
            Me.Url = "https://www.welrovo.net/ws/WELROVOServices/ClinicalDocumentation.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplates", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplates() As System.Data.DataSet
            ' Invoke uses the name string to look up this method's SOAP attributes, serializes the
            ' argument array in order as the wrapped request elements, and returns an array whose
            ' index 0 holds the return value. The zero-length array matches an operation with no
            ' parameters. A SOAP fault from the server is raised here as a SoapException.
            Dim results() As Object = Me.Invoke("GetTemplates", New Object(-1) {})
            ' CType of Nothing to DataSet gives Nothing, so a missing return element comes back as
            ' a null result and not as an error.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTemplates(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same request without blocking and returns at once. The callback, if one is
            ' given, runs when the call completes, and asyncState can be read back from
            ' IAsyncResult.AsyncState.
            Return Me.BeginInvoke("GetTemplates", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTemplates(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke waits for the request from BeginGetTemplates if it has not finished yet.
            ' Any fault or transport error is raised here, not in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplate(ByVal TemplateID As Integer) As TemplateObject
            ' The Integer is boxed into the argument array, and its position maps it to the
            ' TemplateID parameter of this method, which becomes the single request element.
            Dim results() As Object = Me.Invoke("GetTemplate", New Object() {TemplateID})
            ' The cast depends on the serializer having built a TemplateObject from the response.
            ' If the template is absent from the reply, this gives Nothing, so callers should
            ' check the result before using it.
            Return CType(results(0),TemplateObject)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same name lookup as GetTemplate, so the blocking and async forms send the
            ' same request and expect the same response shape.
            Return Me.BeginInvoke("GetTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Needs the IAsyncResult returned by BeginGetTemplate. A result from a different Begin
            ' method cannot be mapped to this operation's response.
            Return CType(results(0),TemplateObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplateText", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplateText(ByVal TemplateID As Integer) As String
            ' Same request shape as GetTemplate, keyed by TemplateID, but the response is read as
            ' a single string instead of a structured object.
            Dim results() As Object = Me.Invoke("GetTemplateText", New Object() {TemplateID})
            ' The string passes through as received. A missing return element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTemplateText(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async counterpart of GetTemplateText. Finish it with EndGetTemplateText to get the
            ' string or the raised fault.
            Return Me.BeginInvoke("GetTemplateText", New Object() {TemplateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTemplateText(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetResponseType", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetResponseType(ByVal ResponseTypeID As Integer) As ResponseTypeObject
            ' Fetches a single response-type record by its ID, using the same one-integer request
            ' pattern as the other lookup calls.
            Dim results() As Object = Me.Invoke("GetResponseType", New Object() {ResponseTypeID})
            Return CType(results(0),ResponseTypeObject)
        End Function
        
        '''<remarks/>
        Public Function BeginGetResponseType(ByVal ResponseTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the ResponseTypeID lookup without blocking. The integer is boxed into the
            ' argument array just as in the blocking form.
            Return Me.BeginInvoke("GetResponseType", New Object() {ResponseTypeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetResponseType(ByVal asyncResult As System.IAsyncResult) As ResponseTypeObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with the other lookups, an absent object in the reply becomes Nothing here.
            Return CType(results(0),ResponseTypeObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQuestion(ByVal QuestionID As Integer) As QuestionObject
            ' Looks up one question by QuestionID. The request and response follow the same
            ' positional, index-0 pattern as GetTemplate.
            Dim results() As Object = Me.Invoke("GetQuestion", New Object() {QuestionID})
            Return CType(results(0),QuestionObject)
        End Function
        
        '''<remarks/>
        Public Function BeginGetQuestion(ByVal QuestionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of GetQuestion. It uses the same operation name, so the SOAP action and
            ' namespaces are the same.
            Return Me.BeginInvoke("GetQuestion", New Object() {QuestionID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetQuestion(ByVal asyncResult As System.IAsyncResult) As QuestionObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 0 holds the deserialized QuestionObject. The result array has no other
            ' entries, because the method has no ByRef parameters.
            Return CType(results(0),QuestionObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAnswer(ByVal AnswerID As Integer) As AnswerObject
            ' Looks up one answer by AnswerID using the same single-integer request.
            Dim results() As Object = Me.Invoke("GetAnswer", New Object() {AnswerID})
            Return CType(results(0),AnswerObject)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAnswer(ByVal AnswerID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of GetAnswer. callback and asyncState go straight to BeginInvoke.
            Return Me.BeginInvoke("GetAnswer", New Object() {AnswerID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAnswer(ByVal asyncResult As System.IAsyncResult) As AnswerObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns Nothing when the reply carries no answer object.
            Return CType(results(0),AnswerObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveTemplate(ByVal Template As TemplateObject) As TemplateObject
            ' The whole TemplateObject is serialized into the request, and the server's copy comes
            ' back as a separate instance. The argument is not updated in place, so callers must
            ' use the returned object to see any changes the server made.
            Dim results() As Object = Me.Invoke("SaveTemplate", New Object() {Template})
            Return CType(results(0),TemplateObject)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveTemplate(ByVal Template As TemplateObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Serializes the template when the request is written. Changing the object while the
            ' call is still running can affect what is sent.
            Return Me.BeginInvoke("SaveTemplate", New Object() {Template}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveTemplate(ByVal asyncResult As System.IAsyncResult) As TemplateObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The returned TemplateObject is a new instance read from the response, not the one
            ' passed to BeginSaveTemplate.
            Return CType(results(0),TemplateObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveQuestion(ByVal Question As QuestionObject) As QuestionObject
            ' Sends the full QuestionObject and returns the server's copy. As with SaveTemplate,
            ' the argument itself is left unchanged.
            Dim results() As Object = Me.Invoke("SaveQuestion", New Object() {Question})
            Return CType(results(0),QuestionObject)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveQuestion(ByVal Question As QuestionObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of SaveQuestion. Complete it with EndSaveQuestion to get the saved
            ' object.
            Return Me.BeginInvoke("SaveQuestion", New Object() {Question}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveQuestion(ByVal asyncResult As System.IAsyncResult) As QuestionObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Casts index 0 to QuestionObject. A missing element gives Nothing.
            Return CType(results(0),QuestionObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveAnswer(ByVal Answer As AnswerObject) As AnswerObject
            ' Sends the full AnswerObject and returns the server's version of it as a new
            ' instance.
            Dim results() As Object = Me.Invoke("SaveAnswer", New Object() {Answer})
            Return CType(results(0),AnswerObject)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveAnswer(ByVal Answer As AnswerObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of SaveAnswer, using the same argument packing.
            Return Me.BeginInvoke("SaveAnswer", New Object() {Answer}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveAnswer(ByVal asyncResult As System.IAsyncResult) As AnswerObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the reply has no answer object, this returns Nothing.
            Return CType(results(0),AnswerObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveCategory", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveCategory(ByVal Category As CategoryObject) As CategoryObject
            ' Sends a CategoryObject and returns the server's copy. This file has a save and a
            ' delete for categories, but no get for a single category.
            Dim results() As Object = Me.Invoke("SaveCategory", New Object() {Category})
            Return CType(results(0),CategoryObject)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveCategory(ByVal Category As CategoryObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of SaveCategory.
            Return Me.BeginInvoke("SaveCategory", New Object() {Category}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveCategory(ByVal asyncResult As System.IAsyncResult) As CategoryObject
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 0 holds the returned category, read as a new instance.
            Return CType(results(0),CategoryObject)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DeleteTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteTemplate(ByVal TemplateID As Integer) As Boolean
            ' Removes the template identified by TemplateID. The server reports the outcome as a
            ' Boolean in the response.
            Dim results() As Object = Me.Invoke("DeleteTemplate", New Object() {TemplateID})
            ' CType of Nothing to Boolean is False, so a missing return element looks the same to
            ' callers as a reported failure.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteTemplate(ByVal TemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of DeleteTemplate. The outcome is known only after EndDeleteTemplate.
            Return Me.BeginInvoke("DeleteTemplate", New Object() {TemplateID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteTemplate(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same False-on-missing rule applies to the async result.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/DeleteCategory", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteCategory(ByVal CategoryID As Integer) As Boolean
            ' Removes the category identified by CategoryID, with the same Boolean reply pattern
            ' as DeleteTemplate.
            Dim results() As Object = Me.Invoke("DeleteCategory", New Object() {CategoryID})
            ' A missing or false result both come back as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteCategory(ByVal CategoryID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteCategory", New Object() {CategoryID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteCategory(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke raises any fault before the cast, so a False here came from a reply that
            ' did arrive.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut)>  _
        Public Function CheckLicense() As Boolean
            ' Only this operation and SetLastConnection carry AuthorizationHeaderValue. With
            ' Direction InOut, the header is sent with the request, and a header in the response
            ' is copied back into the field.
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            ' The license result is read from index 0. A missing element reads as False, the same
            ' as a refused license.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckLicense(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the name lookup for CheckLicense, so the same InOut header rules apply to the
            ' async form.
            Return Me.BeginInvoke("CheckLicense", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns the same Boolean as CheckLicense once the async request has finished.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue")>  _
        Public Sub SetLastConnection()
            ' The operation returns no value, so the result array is discarded. Invoke still waits
            ' for the reply and raises any fault. The header is In only: the field is sent but is
            ' not refreshed from the response.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Function BeginSetLastConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Async form of SetLastConnection. The header comes from AuthorizationHeaderValue in
            ' the same way.
            Return Me.BeginInvoke("SetLastConnection", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndSetLastConnection(ByVal asyncResult As System.IAsyncResult)
            ' EndInvoke must still be called to finish the request and raise any fault, even
            ' though no value comes back.
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://welrovo.net/WebServices/", IsNullable:=false),  _
     System.Runtime.InteropServices.ComVisibleAttribute(false)>  _
    Public Class AuthorizationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        '''<remarks/>
        Public VersionMinor As Integer
        
        '''<remarks/>
        Public VersionBuild As Integer
        
        '''<remarks/>
        Public State As String
        
        '''<remarks/>
        Public OfficeName As String
        
        '''<remarks/>
        Public PrimaryDoctorName As String
        
        '''<remarks/>
        Public Address1 As String
        
        '''<remarks/>
        Public Address2 As String
        
        '''<remarks/>
        Public City As String
        
        '''<remarks/>
        Public Zip As String
        
        '''<remarks/>
        Public Phone As String
        
        '''<remarks/>
        Public Fax As String
        
        '''<remarks/>
        Public Email As String
        
        '''<remarks/>
        Public DatabaseLicense As String
        
        '''<remarks/>
        Public LocalGUIDValue As System.Guid
        
        '''<remarks/>
        Public RemoteGUIDValue As System.Guid
        
        '''<remarks/>
        Public ClientID As Integer
        
        '''<remarks/>
        Public VersionMajor As Integer
    End Class
    
End Namespace
