' Stand-in for the WELROVO web services (not the company's server): the services' own work, called
' by SoapServer. Objects the clients send are kept as the XML they arrive in and sent back the same.
Imports System.Globalization

''' <summary>Reads and sets a field (child element) of an object kept as XML.</summary>
Public Module XmlFields

    Public Function Field(ByVal E As XmlElement, ByVal Name As String) As String
        For Each Child As XmlNode In E.ChildNodes
            If Child.NodeType = XmlNodeType.Element AndAlso Child.LocalName = Name Then Return Child.InnerText
        Next
        Return Nothing
    End Function

    Public Sub SetField(ByVal E As XmlElement, ByVal Name As String, ByVal Value As String)
        For Each Child As XmlNode In E.ChildNodes
            If Child.NodeType = XmlNodeType.Element AndAlso Child.LocalName = Name Then
                Child.InnerText = Value
                Return
            End If
        Next
        E.AppendChild(E.OwnerDocument.CreateElement(Name, SoapServer.NS)).InnerText = Value
    End Sub

    Friend Function Unknown(ByVal Method As String) As Exception
        Return New InvalidOperationException("Server did not recognize the value of HTTP Header SOAPAction: " & SoapServer.NS & Method & ".")
    End Function

End Module

''' <summary>
''' Update files from a folder: M.m.b.ext is build b of version M.m (M.m.b.htm its release notes).
''' Download log lines are kept and appended to download.log there.
''' </summary>
Public Class UpdateService

    Public ReadOnly Folder As String
    Public ReadOnly Log As New List(Of String)
    Private Shared ReadOnly US As New CultureInfo("en-US")

    Public Sub New(ByVal Folder As String)
        Me.Folder = Folder
    End Sub

    ''' <summary>The update with the highest build for version Major.Minor, or Nothing.</summary>
    Private Function Latest(ByVal Major As Integer, ByVal Minor As Integer, ByRef Build As Integer) As FileInfo
        Dim Best As FileInfo = Nothing
        Build = 0
        If Not Directory.Exists(Folder) Then Return Nothing
        For Each F As FileInfo In New DirectoryInfo(Folder).GetFiles()
            Dim V As Version = Nothing
            If F.Extension.ToLowerInvariant() <> ".htm" AndAlso Version.TryParse(Path.GetFileNameWithoutExtension(F.Name), V) _
               AndAlso V.Major = Major AndAlso V.Minor = Minor AndAlso V.Build >= 0 AndAlso (Best Is Nothing OrElse V.Build > Build) Then
                Best = F
                Build = V.Build
            End If
        Next
        Return Best
    End Function

    Public Function Answer(ByVal Method As String, ByVal P As SoapParams, ByVal NotesAddress As String) As Object
        Dim Build As Integer
        Dim F As FileInfo = Latest(P.Int("ClientMajor"), P.Int("ClientMinor"), Build)
        Select Case Method
            Case "CheckForUpdate"
                Return F IsNot Nothing AndAlso Build > P.Int("ClientBuild")
            Case "GetLatestUpdateVersion"
                If F IsNot Nothing Then Return Path.GetFileNameWithoutExtension(F.Name)
            Case "GetLatestUpdateVersionBuild"
                Return Build
            Case "GetLatestUpdateDateValue"
                If F IsNot Nothing Then Return F.LastWriteTime
            Case "GetLatestUpdateDateFullTextFormat"
                If F IsNot Nothing Then Return F.LastWriteTime.ToString("F", US)
            Case "GetLatestUpdateDateLongTextFormat"
                If F IsNot Nothing Then Return F.LastWriteTime.ToString("D", US)
            Case "GetLatestUpdateDateShortTextFormat"
                If F IsNot Nothing Then Return F.LastWriteTime.ToString("d", US)
            Case "GetLatestUpdateSize"
                Return If(F Is Nothing, 0, CInt(F.Length))
            Case "DownloadUpdate"
                If F IsNot Nothing Then Return File.ReadAllBytes(F.FullName)
            Case "DownloadUpdateChunk"
                If F Is Nothing Then Return Nothing
                Dim All() As Byte = File.ReadAllBytes(F.FullName)
                Dim Start As Integer = Math.Min(Math.Max(P.Int("StartPosition"), 0), All.Length)
                Return All.Skip(Start).Take(Math.Max(P.Int("ChunkSize"), 0)).ToArray()
            Case "DownloadStarted", "DownloadFinished", "DownloadInstalled"
                Dim Line As String = Now.ToString("s") & " " & Method & " " & P.Text("LogCreatedBy")
                SyncLock Log
                    Log.Add(Line)
                    Directory.CreateDirectory(Folder)
                    File.AppendAllText(Path.Combine(Folder, "download.log"), Line & Environment.NewLine)
                End SyncLock
                Return True
            Case "GetReleaseNotesURL"
                Dim Name As String = P.Int("ClientMajor") & "." & P.Int("ClientMinor") & "." & P.Int("ClientBuild") & ".htm"
                If File.Exists(Path.Combine(Folder, Name)) Then Return NotesAddress & Name
            Case Else
                Throw Unknown(Method)
        End Select
        Return Nothing
    End Function

End Class

''' <summary>
''' Clinical documentation: templates, questions, answers and categories as the clients save them,
''' each kind with its own IDs; response types are the contract's ResponseTypes, one record each.
''' DentalLab's template calls use a store of their own.
''' </summary>
Public Class TemplateStore

    Private Shared ReadOnly Kinds() As String = {"Category", "Template", "Question", "Answer", "ResponseType"}
    Public ReadOnly Records As New Dictionary(Of String, SortedDictionary(Of Integer, XmlElement))
    Private ReadOnly _LastID As New Dictionary(Of String, Integer)

    Public Sub New()
        For Each Kind As String In Kinds
            Records(Kind) = New SortedDictionary(Of Integer, XmlElement)
            _LastID(Kind) = 0
        Next
        Dim Doc As New XmlDocument
        For Each Type_ As String In {"EndUserSelection", "AppDefinedSelection", "DataMerge", "VariableInsert", "MergeTemplate"}
            Dim E As XmlElement = Doc.CreateElement("ResponseType", SoapServer.NS)
            SetField(E, "RecordID", "0")
            SetField(E, "Title", Type_)
            SetField(E, "Type", Type_)
            Save("ResponseType", E)
        Next
    End Sub

    Public Function Answer(ByVal Method As String, ByVal P As SoapParams) As Object
        SyncLock Records
            Select Case Method
                Case "GetTemplates" : Return List()
                Case "GetTemplate" : Return Find("Template", P.Int("TemplateID"))
                Case "GetTemplateText"
                    Dim T As XmlElement = Find("Template", P.Int("TemplateID"))
                    Return If(T Is Nothing, Nothing, Field(T, "Text"))
                Case "GetResponseType" : Return Find("ResponseType", P.Int("ResponseTypeID"))
                Case "GetQuestion" : Return Find("Question", P.Int("QuestionID"))
                Case "GetAnswer" : Return Find("Answer", P.Int("AnswerID"))
                Case "SaveTemplate" : Return Save("Template", P.Element("Template"))
                Case "SaveQuestion" : Return Save("Question", P.Element("Question"))
                Case "SaveAnswer" : Return Save("Answer", P.Element("Answer"))
                Case "SaveCategory" : Return Save("Category", P.Element("Category"))
                Case "DeleteTemplate" : Return Records("Template").Remove(P.Int("TemplateID"))
                Case "DeleteCategory" : Return Records("Category").Remove(P.Int("CategoryID"))
            End Select
        End SyncLock
        Throw Unknown(Method)
    End Function

    Private Function Find(ByVal Kind As String, ByVal ID As Integer) As XmlElement
        Dim E As XmlElement = Nothing
        Records(Kind).TryGetValue(ID, E)
        Return E
    End Function

    ''' <summary>A new object (RecordID 0 or unknown) gets the next ID; a template is dated now.</summary>
    Private Function Save(ByVal Kind As String, ByVal E As XmlElement) As XmlElement
        If E Is Nothing Then Return Nothing
        Dim ID As Integer = CInt(Val(Field(E, "RecordID")))
        If Not Records(Kind).ContainsKey(ID) Then
            _LastID(Kind) += 1
            ID = _LastID(Kind)
        End If
        SetField(E, "RecordID", CStr(ID))
        If Kind = "Template" Then SetField(E, "ModifiedDate", XmlConvert.ToString(Now, XmlDateTimeSerializationMode.RoundtripKind))
        Records(Kind)(ID) = E
        Return E
    End Function

    ''' <summary>One table per kind (Categories, Templates, Questions, Answers, ResponseTypes), a column per field.</summary>
    Private Function List() As DataSet
        Dim Ds As New DataSet("Templates")
        For Each Kind As String In Kinds
            Dim Table As DataTable = Ds.Tables.Add(If(Kind = "Category", "Categories", Kind & "s"))
            Table.Columns.Add("RecordID", GetType(Integer))
            For Each E As XmlElement In Records(Kind).Values
                For Each F As XmlNode In E.ChildNodes
                    If F.NodeType = XmlNodeType.Element AndAlso Not Table.Columns.Contains(F.LocalName) Then Table.Columns.Add(F.LocalName, ColumnType(F.LocalName))
                Next
            Next
            For Each E As XmlElement In Records(Kind).Values
                Dim Row As DataRow = Table.NewRow()
                For Each F As XmlNode In E.ChildNodes
                    If F.NodeType = XmlNodeType.Element AndAlso F.InnerText <> "" Then Row(F.LocalName) = ToValue(F.InnerText, Table.Columns(F.LocalName).DataType)
                Next
                Table.Rows.Add(Row)
            Next
        Next
        Ds.AcceptChanges()
        Return Ds
    End Function

    Private Shared Function ColumnType(ByVal Name As String) As Type
        If Name.EndsWith("ID") OrElse Name = "CodePage" OrElse Name = "PassingInteger" Then Return GetType(Integer)
        If Name = "SingleSelect" Then Return GetType(Boolean)
        If Name.EndsWith("Date") Then Return GetType(Date)
        Return GetType(String)
    End Function

    Private Shared Function ToValue(ByVal Text As String, ByVal T As Type) As Object
        If T Is GetType(Integer) Then Return XmlConvert.ToInt32(Text)
        If T Is GetType(Boolean) Then Return XmlConvert.ToBoolean(Text)
        If T Is GetType(Date) Then Return XmlConvert.ToDateTime(Text, XmlDateTimeSerializationMode.RoundtripKind)
        Return Text
    End Function

End Class

''' <summary>Referral templates: the text files of a folder in name order, RecordID 1, 2, ….</summary>
Public Class ReferralService

    Public ReadOnly Folder As String

    Public Sub New(ByVal Folder As String)
        Me.Folder = Folder
    End Sub

    Public Function Answer(ByVal Method As String, ByVal P As SoapParams) As Object
        Dim Files() As String = If(Directory.Exists(Folder), Directory.GetFiles(Folder), New String() {})
        Array.Sort(Files, StringComparer.Ordinal)
        Select Case Method
            Case "GetTemplates"
                Dim Ds As New DataSet("Templates")
                Dim Table As DataTable = Ds.Tables.Add("Templates")
                Table.Columns.Add("RecordID", GetType(Integer))
                Table.Columns.Add("Title", GetType(String))
                Table.Columns.Add("ModifiedDate", GetType(Date))
                For i As Integer = 0 To Files.Length - 1
                    Table.Rows.Add(i + 1, Path.GetFileNameWithoutExtension(Files(i)), File.GetLastWriteTime(Files(i)))
                Next
                Ds.AcceptChanges()
                Return Ds
            Case "GetTemplate"
                Dim ID As Integer = P.Int("TemplateID")
                If ID >= 1 AndAlso ID <= Files.Length Then Return File.ReadAllText(Files(ID - 1))
                Return Nothing
        End Select
        Throw Unknown(Method)
    End Function

End Class

''' <summary>A dental lab case or order as the server holds it.</summary>
Public Class LabCaseRecord
    Public ID As Integer
    Public LabID As Integer
    Public Status As String = "Received"
    Public StatusDate As Date = Now
    Public Order As XmlElement
    Public Patient As XmlElement
    Public ReadOnly Document As New MemoryStream
    Public ReadOnly Image As New MemoryStream
    ''' <summary>Notes, images and patients linked to the case (Kind, ID, Saved).</summary>
    Public ReadOnly Links As New List(Of LinkRecord)
End Class

Public Class LinkRecord
    Public Kind As String
    Public ID As Integer
    Public Saved As Boolean
End Class

''' <summary>
''' Dental lab: cases (Create, then Link/Save of a note, image or patient on the caller's latest
''' case, the caller told apart by its header's ClientID) and orders (Start, AddPatient,
''' AddDocument and AddImage in chunks, Submit), one ID series for both. CheckStatus answers
''' "Status|description|date" (Status a LabCaseStatus name, date xsd:dateTime), Nothing for an
''' unknown ID. Template calls go to a TemplateStore.
''' </summary>
Public Class DentalLabService

    Public ReadOnly Templates As New TemplateStore
    Public ReadOnly Cases As New Dictionary(Of Integer, LabCaseRecord)
    Private ReadOnly _Latest As New Dictionary(Of String, LabCaseRecord)
    Private _LastLinkID As Integer

    Public Function Answer(ByVal Method As String, ByVal P As SoapParams) As Object
        SyncLock Cases
            Dim Found As LabCaseRecord = Nothing
            Cases.TryGetValue(P.Int("ID"), Found)
            Select Case Method
                Case "Create"
                    Return NewCase(P, P.Int("LabID")).ID
                Case "Start"
                    Dim Order As XmlElement = P.Element("Order")
                    If Order Is Nothing Then Return Nothing
                    Dim C As LabCaseRecord = NewCase(P, 0)
                    C.Order = Order
                    SetField(Order, "ID", CStr(C.ID))
                    Return Order
                Case "LinkNote", "LinkImage", "LinkPatient"
                    If Not _Latest.TryGetValue(P.Client(), Found) Then Return 0
                    _LastLinkID += 1
                    Found.Links.Add(New LinkRecord With {.Kind = Method.Substring(4), .ID = _LastLinkID})
                    Return _LastLinkID
                Case "SaveNote", "SaveImage", "SavePatient"
                    If Not _Latest.TryGetValue(P.Client(), Found) Then Return 0
                    Dim Link As LinkRecord = Found.Links.LastOrDefault(Function(L) L.Kind = Method.Substring(4) AndAlso Not L.Saved)
                    If Link Is Nothing Then Return 0
                    Link.Saved = True
                    Return Link.ID
                Case "CheckStatus"
                    Cases.TryGetValue(If(P.Element("CaseID") IsNot Nothing, P.Int("CaseID"), P.Int("OrderID")), Found)
                    If Found Is Nothing Then Return Nothing
                    Return Found.Status & "|" & Describe(Found) & "|" & XmlConvert.ToString(Found.StatusDate, XmlDateTimeSerializationMode.RoundtripKind)
                Case "AddPatient", "AddDocument", "AddImage", "Submit"
                    If Found Is Nothing Then Return False
                    Select Case Method
                        Case "AddPatient" : Found.Patient = P.Element("Patient")
                        Case "AddDocument", "AddImage"
                            Dim Chunk() As Byte = P.Bytes(Method.Substring(3))
                            Dim Into As MemoryStream = If(Method = "AddDocument", Found.Document, Found.Image)
                            Into.Write(Chunk, 0, Chunk.Length)
                        Case "Submit"
                            Found.Status = "SendToLab"
                            Found.StatusDate = Now
                    End Select
                    Return True
            End Select
        End SyncLock
        Return Templates.Answer(Method, P)
    End Function

    Private Function NewCase(ByVal P As SoapParams, ByVal LabID As Integer) As LabCaseRecord
        Dim C As New LabCaseRecord With {.ID = Cases.Count + 1, .LabID = LabID}
        Cases(C.ID) = C
        _Latest(P.Client()) = C
        Return C
    End Function

    Private Shared Function Describe(ByVal C As LabCaseRecord) As String
        Dim Parts As New List(Of String)
        If C.LabID <> 0 Then Parts.Add("lab " & C.LabID)
        If C.Order IsNot Nothing Then Parts.Add("order " & Field(C.Order, "Number"))
        If C.Patient IsNot Nothing Then Parts.Add("patient " & Field(C.Patient, "FirstName") & " " & Field(C.Patient, "LastName"))
        For Each Kind As String In {"Note", "Image", "Patient"}
            Dim Saved As Integer = C.Links.Where(Function(L) L.Kind = Kind AndAlso L.Saved).Count()
            If Saved > 0 Then Parts.Add(Saved & " " & Kind.ToLower() & "(s) saved")
        Next
        If C.Document.Length > 0 Then Parts.Add("document " & C.Document.Length & " bytes")
        If C.Image.Length > 0 Then Parts.Add("image " & C.Image.Length & " bytes")
        Return String.Join(", ", Parts)
    End Function

End Class

''' <summary>Licence administration: every call refuses; no licence is made, changed or handed out.</summary>
Public Class LicenseService

    Public Function Answer(ByVal Method As String, ByVal P As SoapParams) As Object
        Select Case Method
            Case "AddLicense", "SetLicenseOption", "SetPurchaseDate", "SetLocationCount", "MarkLicenseOptionRetrieved"
                Return False
            Case "GetLicenseOptions", "GetAvailableLicenseOptions"
                Return New DataSet("LicenseOptions")
        End Select
        Throw Unknown(Method)
    End Function

End Class
