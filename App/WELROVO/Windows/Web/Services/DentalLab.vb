' Wraps a SOAP web service as a synchronous client. Each public operation puts its arguments into
' an array and passes them with the operation name to Invoke, which posts the request to Url and
' deserializes the reply. Element 0 of the result is then cast to the declared return type.
' Operations marked with the header attribute also carry AuthorizationHeaderValue. The order
' members at the end form a staged protocol that shares one SendOrderEventArgs and the _LabOrder
' field: StartOrder must finish both of its steps first, because AddDocument, AddImage and
' SubmitOrder all send to the order ID it stores. Those order calls go through a second client
' that OrderService builds on every call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports WELROVO.Windows

Namespace WELROVO.Windows.Web.Services
    
    ''' <summary>
    ''' The binding name and namespace set here are used for the SOAP action and body elements of
    ''' every request, so they must match what the service publishes.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(false),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(name:="DentalLabSoap", [Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class DentalLab
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Set before calling. For the InOut operations, a header in the response replaces this
        ''' value, so its contents can change after a call. OrderService copies it field by field
        ''' for the order calls.
        ''' </summary>
        Public AuthorizationHeaderValue As AuthorizationHeader
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New
            ' This is the default endpoint and callers may reassign Url. OrderService reads the
            ' current Url on each order call, so those calls follow the same endpoint.
            Me.Url = "https://www.welrovo.net/ws/WELROVOServices/DentalLab.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/LinkNote", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LinkNote() As Integer
            ' New Object(-1) {} is an empty argument array, so only the header goes with the
            ' request. Invoke returns the reply's values with the return value at index 0. A
            ' server fault or network error surfaces as an exception rather than as a result.
            Dim results() As Object = Me.Invoke("LinkNote", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveNote", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveNote() As Integer
            Dim results() As Object = Me.Invoke("SaveNote", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/LinkImage", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LinkImage() As Integer
            Dim results() As Object = Me.Invoke("LinkImage", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveImage", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveImage() As Integer
            Dim results() As Object = Me.Invoke("SaveImage", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/LinkPatient", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LinkPatient() As Integer
            Dim results() As Object = Me.Invoke("LinkPatient", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SavePatient", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SavePatient() As Integer
            Dim results() As Object = Me.Invoke("SavePatient", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/Create", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Create(ByVal LabID As Integer) As Integer
            ' Arguments must be in the same order as the method's parameters, because Invoke binds
            ' the array to this method's signature by position.
            Dim results() As Object = Me.Invoke("Create", New Object() {LabID})
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckStatus", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckStatus(ByVal CaseID As Integer) As String
            Dim results() As Object = Me.Invoke("CheckStatus", New Object() {CaseID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Neither this method nor the template, response-type, question and answer methods below
        ''' declare the header attribute, so these requests go out without AuthorizationHeaderValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplates", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplates() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetTemplates", New Object(-1) {})
            ' The DataSet is deserialized from the XML in the reply into a new client-side object.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplateText", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplateText(ByVal TemplateID As Integer) As String
            Dim results() As Object = Me.Invoke("GetTemplateText", New Object() {TemplateID})
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemplate(ByVal TemplateID As Integer) As TemplateObject
            Dim results() As Object = Me.Invoke("GetTemplate", New Object() {TemplateID})
            Return CType(results(0),TemplateObject)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetResponseType", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetResponseType(ByVal ResponseTypeID As Integer) As ResponseTypeObject
            Dim results() As Object = Me.Invoke("GetResponseType", New Object() {ResponseTypeID})
            Return CType(results(0),ResponseTypeObject)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetQuestion", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQuestion(ByVal QuestionID As Integer) As QuestionObject
            Dim results() As Object = Me.Invoke("GetQuestion", New Object() {QuestionID})
            Return CType(results(0),QuestionObject)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/GetAnswer", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAnswer(ByVal AnswerID As Integer) As AnswerObject
            Dim results() As Object = Me.Invoke("GetAnswer", New Object() {AnswerID})
            Return CType(results(0),AnswerObject)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SaveTemplate", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveTemplate(ByVal Template As TemplateObject) As TemplateObject
            ' The saved template comes back as a separately deserialized instance and the Template
            ' argument is not updated, so callers should use the return value.
            Dim results() As Object = Me.Invoke("SaveTemplate", New Object() {Template})
            Return CType(results(0),TemplateObject)
        End Function
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue",  _
            Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/CheckLicense", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLicense() As Boolean
            Dim results() As Object = Me.Invoke("CheckLicense", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlike the InOut methods above, this header uses the default direction, so it is only
        ''' sent and a header in the response does not replace AuthorizationHeaderValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthorizationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://welrovo.net/WebServices/SetLastConnection", RequestNamespace:="http://welrovo.net/WebServices/", ResponseNamespace:="http://welrovo.net/WebServices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetLastConnection()
            ' No return value is read, so the result array from Invoke is discarded.
            Me.Invoke("SetLastConnection", New Object(-1) {})
        End Sub
        
        ' The order SendOrder is sending (the service's copy from Start), and the size of the
        ' chunks AddDocument and AddImage send in one call.
        Private _LabOrder As Global.DentalLab.LabOrder
        Private Const ChunkSize As Integer = 16384

        ''' <summary>
        ''' The order calls go through the DentalLab.DentalLab client, at this client's Url and with
        ''' its header.
        ''' </summary>
        Private Function OrderService() As Global.DentalLab.DentalLab
            ' A new client is built on every call, so each chunk and each step of the order
            ' protocol uses its own client instance.
            Dim Service As New Global.DentalLab.DentalLab
            Service.Url = Me.Url
            ' When no header is set, the order client is left without one.
            If AuthorizationHeaderValue IsNot Nothing Then
                Service.AuthorizationHeaderValue = New Global.DentalLab.AuthorizationHeader
                ' Copies each public field of this namespace's header into the same-named field of
                ' the other client's header type. Every field name here must exist on that type,
                ' because GetField returns Nothing for a missing name and SetValue would then
                ' fail. Properties are not copied.
                For Each F As System.Reflection.FieldInfo In GetType(AuthorizationHeader).GetFields()
                    GetType(Global.DentalLab.AuthorizationHeader).GetField(F.Name).SetValue(Service.AuthorizationHeaderValue, F.GetValue(AuthorizationHeaderValue))
                Next
            End If
            Return Service
        End Function

        ''' <summary>
        ''' Sends the next chunk of Data (CurrentNumber of TotalNumber bytes sent; a stage starts
        ''' where the last one ended). True while there is more; a refused chunk cancels.
        ''' </summary>
        Private Function SendChunk(ByVal Data() As Byte, ByRef arg As Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean, ByVal Send As Func(Of Byte(), Boolean)) As Boolean
            ' The offset resets only when the previous stage reached its total. A stage that
            ' follows a finished one, for example after StartOrder left 2 of 2, therefore starts
            ' at byte 0, while an unfinished stage keeps its offset.
            If arg.CurrentNumber >= arg.TotalNumber Then arg.CurrentNumber = 0
            ' The total is taken from this Data on every call, so the same array must be passed
            ' until the stage ends. A Nothing or empty array gives a total of 0: nothing is sent
            ' and the method returns False.
            arg.TotalNumber = If(Data Is Nothing, 0, Data.Length)
            ' Example: 40000 bytes go out as 16384, 16384 and 7232 bytes over three calls.
            ' CurrentNumber becomes 16384, then 32768, then 40000, and only the third call returns
            ' False.
            Dim Count As Integer = Math.Min(ChunkSize, arg.TotalNumber - arg.CurrentNumber)
            If Count > 0 Then
                Dim Chunk(Count - 1) As Byte
                Array.Copy(Data, arg.CurrentNumber, Chunk, 0, Count)
                ' A refused chunk leaves CurrentNumber unchanged and sets Cancel, so the caller
                ' sees both the False result and the cancel flag.
                If Not Send(Chunk) Then
                    Cancel = True
                    Return False
                End If
                ' The offset advances only after the service accepted the chunk, so it counts
                ' accepted bytes only.
                arg.CurrentNumber += Count
            End If
            Return arg.CurrentNumber < arg.TotalNumber
        End Function

        Public Function AddDocument(ByVal ord As Interop.Order, ByVal Attachement() As Byte, ByRef arg As Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) As Boolean
            ' The chunk goes to the order opened by StartOrder, so _LabOrder must already hold
            ' that order.
            Return SendChunk(Attachement, arg, Cancel, Function(Chunk) OrderService().AddDocument(_LabOrder.ID, Chunk))
        End Function
        
        Public Function AddImage(ByVal pat As Interop.Patient, ByVal AttachedImage() As Byte, ByRef arg As Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) As Boolean
            ' Uses the same chunking and stage progress as AddDocument, but sends to the image
            ' operation of the same order.
            Return SendChunk(AttachedImage, arg, Cancel, Function(Chunk) OrderService().AddImage(_LabOrder.ID, Chunk))
        End Function
        
        Public Function SubmitOrder(ByVal ord As Interop.Order, ByRef arg As Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) As Boolean
            ' This is a single-step stage: progress shows 0 of 1 before the call and 1 of 1 after
            ' a successful submit. Reaching the total also lets a following SendChunk or
            ' StartOrder stage restart at 0.
            arg.TotalNumber = 1
            arg.CurrentNumber = 0
            ' A refused submit returns False with Cancel left as it was and CurrentNumber still at
            ' 0.
            If Not OrderService().Submit(_LabOrder.ID) Then Return False
            arg.CurrentNumber = 1
            Return True
        End Function
        
        ''' <summary>
        ''' Two calls: Start with the order (its ServerID comes back), then AddPatient.
        ''' </summary>
        Public Function StartOrder(ByVal ord As Interop.Order, ByVal pat As Interop.Patient, ByRef arg As Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) As Boolean
            ' Same stage reset as in SendChunk: after a finished stage, CurrentNumber starts again
            ' at 0.
            If arg.CurrentNumber >= arg.TotalNumber Then arg.CurrentNumber = 0
            arg.TotalNumber = 2
            ' Step 0 opens the order on the service and keeps the returned LabOrder in _LabOrder
            ' for the later stages. Step 1 attaches the patient to that order.
            If arg.CurrentNumber = 0 Then
                ' Only ClientID and Number from ord go into the new order; the patient and any
                ' attachments follow in later calls.
                _LabOrder = OrderService().Start(New Global.DentalLab.LabOrder With {.ClientID = ord.ClientID, .Number = ord.Number})
                ' The service-assigned ID is written back to ord as text.
                ord.ServerID = CStr(_LabOrder.ID)
            ElseIf Not OrderService().AddPatient(_LabOrder.ID, New Global.DentalLab.Person With {.ClientID = pat.ClientID, .FirstName = pat.FirstName, .LastName = pat.LastName, .BirthDay = pat.BirthDay, .Gender = pat.Gender.ToString()}) Then
                ' A refused patient cancels the send and stops at 1 of 2.
                Cancel = True
                Return False
            End If
            arg.CurrentNumber += 1
            ' Trace: the first call runs Start and returns True at 1 of 2. The second call runs
            ' AddPatient and returns False at 2 of 2, which ends the stage.
            Return arg.CurrentNumber < arg.TotalNumber
        End Function
    End Class
    
End Namespace
