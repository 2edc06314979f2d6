' Stand-in for the WELROVO web services (not the company's server, which cannot be had).
' Answers the SOAP 1.1 document/literal/wrapped calls of App's clients (namespace
' http://welrovo.net/WebServices/) over HTTP on 127.0.0.1, each service at its own path
' (…/updates.asmx, ClinicalDocumentation.asmx, ReferInOut.asmx, DentalLab.asmx,
' LicenseUtilities.asmx). State is kept in memory; update files and referral templates are served
' from the data folder. Every licence call refuses.
Imports System.Globalization
Imports System.Threading

Public Class SoapServer

    Public Const NS As String = "http://welrovo.net/WebServices/"
    Private Const SoapNS As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Public ReadOnly Port As Integer
    Public ReadOnly Folder As String
    Public ReadOnly Updates As UpdateService
    Public ReadOnly ClinicalDocumentation As New TemplateStore
    Public ReadOnly ReferInOut As ReferralService
    Public ReadOnly DentalLab As New DentalLabService
    Public ReadOnly LicenseUtilities As New LicenseService
    ''' <summary>The last AuthorizationHeader each service received, and when it last called SetLastConnection.</summary>
    Public ReadOnly LastHeader As New Dictionary(Of String, XmlElement)
    Public ReadOnly LastConnection As New Dictionary(Of String, Date)

    Private ReadOnly _Listener As New HttpListener

    Public Sub New(ByVal Port As Integer, ByVal Folder As String)
        Me.Port = Port
        Me.Folder = Path.GetFullPath(Folder)
        Updates = New UpdateService(Path.Combine(Me.Folder, "updates"))
        ReferInOut = New ReferralService(Path.Combine(Me.Folder, "referrals"))
    End Sub

    Public ReadOnly Property BaseAddress() As String
        Get
            Return "http://127.0.0.1:" & Port & "/"
        End Get
    End Property

    Public Sub Start()
        _Listener.Prefixes.Add(BaseAddress)
        _Listener.Start()
        Dim Worker As New Thread(AddressOf Listen)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public Sub [Stop]()
        _Listener.Close()
    End Sub

    Private Sub Listen()
        Do While _Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = _Listener.GetContext()
            Catch
                Exit Do
            End Try
            ThreadPool.QueueUserWorkItem(Sub(State) Answer(CType(State, HttpListenerContext)), Context)
        Loop
    End Sub

    Private Sub Answer(ByVal Context As HttpListenerContext)
        Dim Response As HttpListenerResponse = Context.Response
        Try
            Dim Service As String = Path.GetFileNameWithoutExtension(Context.Request.Url.AbsolutePath).ToLowerInvariant()
            If Context.Request.HttpMethod = "GET" Then
                ServePage(Context)
                Return
            End If
            Dim Request As New XmlDocument
            Request.Load(Context.Request.InputStream)
            Dim Names As New XmlNamespaceManager(Request.NameTable)
            Names.AddNamespace("soap", SoapNS)
            Dim Call_ As XmlElement = CType(Request.SelectSingleNode("/soap:Envelope/soap:Body/*", Names), XmlElement)
            Dim Header As XmlElement = CType(Request.SelectSingleNode("/soap:Envelope/soap:Header/*[local-name()='AuthorizationHeader']", Names), XmlElement)
            Dim Result As Object = Nothing
            Try
                Result = Invoke(Service, Call_.LocalName, New SoapParams(Call_, Header), Context.Request.Url)
            Catch ex As Exception
                WriteEnvelope(Response, 500, Nothing, Sub(w) WriteFault(w, ex.Message))
                Return
            End Try
            WriteEnvelope(Response, 200, Header, Sub(w) WriteResult(w, Call_.LocalName, Result))
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Response.StatusCode = 500
        Finally
            Response.Close()
        End Try
    End Sub

    ''' <summary>Hands one call to its service. CheckLicense refuses on every service.</summary>
    Private Function Invoke(ByVal Service As String, ByVal Method As String, ByVal P As SoapParams, ByVal Url As Uri) As Object
        If Array.IndexOf({"updates", "clinicaldocumentation", "referinout", "dentallab", "licenseutilities"}, Service) < 0 Then
            Throw New InvalidOperationException("No service at " & Url.AbsolutePath)
        End If
        If P.Header IsNot Nothing Then SyncLock LastHeader : LastHeader(Service) = P.Header : End SyncLock
        Console.WriteLine(Now.ToString("s") & " " & Service & "." & Method)
        Select Case Method
            Case "CheckLicense"
                Return False
            Case "SetLastConnection"
                SyncLock LastConnection : LastConnection(Service) = Now : End SyncLock
                Return Nothing
        End Select
        Select Case Service
            Case "updates" : Return Updates.Answer(Method, P, Url.GetLeftPart(UriPartial.Authority) & "/updates/")
            Case "clinicaldocumentation" : Return ClinicalDocumentation.Answer(Method, P)
            Case "referinout" : Return ReferInOut.Answer(Method, P)
            Case "dentallab" : Return DentalLab.Answer(Method, P)
            Case Else : Return LicenseUtilities.Answer(Method, P)
        End Select
    End Function

    ''' <summary>GET: a release-notes file from updates\, else a short page naming the services.</summary>
    Private Sub ServePage(ByVal Context As HttpListenerContext)
        Dim Parts() As String = Context.Request.Url.AbsolutePath.Trim("/"c).Split("/"c)
        Dim Body() As Byte
        If Parts.Length = 2 AndAlso Parts(0) = "updates" AndAlso File.Exists(Path.Combine(Updates.Folder, Parts(1))) Then
            Body = File.ReadAllBytes(Path.Combine(Updates.Folder, Parts(1)))
        Else
            Body = Text.Encoding.UTF8.GetBytes("<html><body>WELROVO web-services stand-in: updates, ClinicalDocumentation, ReferInOut, DentalLab, LicenseUtilities</body></html>")
        End If
        Context.Response.ContentType = "text/html"
        Context.Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub

    Private Shared Sub WriteEnvelope(ByVal Response As HttpListenerResponse, ByVal Status As Integer, ByVal Header As XmlElement, ByVal Body As Action(Of XmlWriter))
        Dim Buffer As New MemoryStream
        Using w As XmlWriter = XmlWriter.Create(Buffer, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNS)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            If Header IsNot Nothing Then
                ' InOut headers: the client reads the header back from the reply.
                w.WriteStartElement("Header", SoapNS)
                Header.WriteTo(w)
                w.WriteEndElement()
            End If
            w.WriteStartElement("Body", SoapNS)
            Body(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Response.StatusCode = Status
        Response.ContentType = "text/xml; charset=utf-8"
        Response.ContentLength64 = Buffer.Length
        Response.OutputStream.Write(Buffer.ToArray(), 0, CInt(Buffer.Length))
    End Sub

    Private Shared Sub WriteFault(ByVal w As XmlWriter, ByVal Message As String)
        w.WriteStartElement("Fault", SoapNS)
        w.WriteElementString("faultcode", "", "soap:Server")
        w.WriteElementString("faultstring", "", Message)
        w.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The wrapped reply: MethodResponse holding MethodResult, written in the form the client's
    ''' XmlSerializer reads. Nothing leaves the result out (the client reads Nothing / 0).
    ''' </summary>
    Private Shared Sub WriteResult(ByVal w As XmlWriter, ByVal Method As String, ByVal Result As Object)
        w.WriteStartElement(Method & "Response", NS)
        Dim Name As String = Method & "Result"
        If TypeOf Result Is DataSet Then
            w.WriteStartElement(Name, NS)
            CType(Result, DataSet).WriteXmlSchema(w)
            CType(Result, DataSet).WriteXml(w, XmlWriteMode.DiffGram)
            w.WriteEndElement()
        ElseIf TypeOf Result Is XmlElement Then
            w.WriteStartElement(Name, NS)
            For Each Child As XmlNode In CType(Result, XmlElement).ChildNodes
                Child.WriteTo(w)
            Next
            w.WriteEndElement()
        ElseIf TypeOf Result Is Byte() Then
            w.WriteElementString(Name, NS, Convert.ToBase64String(CType(Result, Byte())))
        ElseIf TypeOf Result Is Date Then
            w.WriteElementString(Name, NS, XmlConvert.ToString(CDate(Result), XmlDateTimeSerializationMode.RoundtripKind))
        ElseIf TypeOf Result Is Boolean Then
            w.WriteElementString(Name, NS, XmlConvert.ToString(CBool(Result)))
        ElseIf Result IsNot Nothing Then
            w.WriteElementString(Name, NS, Convert.ToString(Result, CultureInfo.InvariantCulture))
        End If
        w.WriteEndElement()
    End Sub

End Class

''' <summary>The parameters of one wrapped call, read by element name, and its AuthorizationHeader.</summary>
Public Class SoapParams

    Private ReadOnly _Call As XmlElement
    Public ReadOnly Header As XmlElement

    Public Sub New(ByVal CallElement As XmlElement, ByVal Header As XmlElement)
        _Call = CallElement
        Me.Header = Header
    End Sub

    Public Function Element(ByVal Name As String) As XmlElement
        For Each Child As XmlNode In _Call.ChildNodes
            If Child.NodeType = XmlNodeType.Element AndAlso Child.LocalName = Name Then Return CType(Child, XmlElement)
        Next
        Return Nothing
    End Function

    Public Function Text(ByVal Name As String) As String
        Dim E As XmlElement = Element(Name)
        Return If(E Is Nothing, Nothing, E.InnerText)
    End Function

    Public Function Int(ByVal Name As String) As Integer
        Dim T As String = Text(Name)
        Return If(String.IsNullOrEmpty(T), 0, XmlConvert.ToInt32(T))
    End Function

    Public Function Bytes(ByVal Name As String) As Byte()
        Dim T As String = Text(Name)
        Return If(T Is Nothing, New Byte() {}, Convert.FromBase64String(T))
    End Function

    ''' <summary>The header's ClientID, "0" when none was sent.</summary>
    Public Function Client() As String
        Dim Id As XmlNode = If(Header Is Nothing, Nothing, Header.SelectSingleNode("*[local-name()='ClientID']"))
        Return If(Id Is Nothing, "0", Id.InnerText)
    End Function

End Class
