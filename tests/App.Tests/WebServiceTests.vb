Imports WELROVO.Windows.Web.Services

''' <summary>The web-service clients against the stand-in server, as a caller uses them.</summary>
<Collection("StandIn")>
Public Class WebServiceTests

    ''' <summary>
    ''' The shared "StandIn" fixture, the same instance that the LabCase tests get.
    ''' </summary>
    Private ReadOnly S As StandIn

    Public Sub New(ByVal S As StandIn)
        Me.S = S
    End Sub

    <Fact>
    Public Sub UpdatesAreFoundDownloadedAndLogged()
        Dim U As Object = S.Client("WELROVO.Windows.Web.Services.Updates", "updates.asmx")
        ' The fixture holds 2.1.4 and 2.1.9 for major 2, minor 1. An update exists only for a
        ' version older than the newest, and 3.0.0 has none.
        Assert.True(U.CheckForUpdate(2, 1, 4))
        Assert.False(U.CheckForUpdate(2, 1, 9))
        Assert.False(U.CheckForUpdate(3, 0, 0))
        Assert.Equal("2.1.9", U.GetLatestUpdateVersion(2, 1))
        Assert.Equal(9, U.GetLatestUpdateVersionBuild(2, 1))
        ' The date is the last-write time that the fixture set on 2.1.9.bin.
        Assert.Equal(#3/5/2024 2:30:00 PM#, U.GetLatestUpdateDateValue(2, 1))
        Assert.Equal("Tuesday, March 5, 2024 2:30:00 PM", U.GetLatestUpdateDateFullTextFormat(2, 1))
        Assert.Equal("Tuesday, March 5, 2024", U.GetLatestUpdateDateLongTextFormat(2, 1))
        Assert.Equal("3/5/2024", U.GetLatestUpdateDateShortTextFormat(2, 1))
        ' The size and the bytes are those of the fixture's 40000-byte update file.
        Assert.Equal(S.Update.Length, U.GetLatestUpdateSize(2, 1))
        Assert.Equal(S.Update, U.DownloadUpdate(2, 1))
        Dim Chunks As New List(Of Byte)
        Do
            ' The offset is the count of bytes received so far. With 16000-byte chunks, 40000
            ' bytes come as 16000, 16000 and 8000, and the short 8000 ends the loop. If the size
            ' divided evenly, an empty final chunk would end it.
            Dim Chunk() As Byte = U.DownloadUpdateChunk(2, 1, Chunks.Count, 16000)
            Chunks.AddRange(Chunk)
            If Chunk.Length < 16000 Then Exit Do
        Loop
        Assert.Equal(S.Update, Chunks.ToArray())
        ' The notes URL is the server's base address plus the .htm path. Only 2.1.9 has an .htm,
        ' so 2.1.4 gives Nothing.
        Assert.Equal(S.Server.BaseAddress & "updates/2.1.9.htm", U.GetReleaseNotesURL(2, 1, 9))
        Assert.Null(U.GetReleaseNotesURL(2, 1, 4))
        Assert.True(U.DownloadStarted("tests"))
        Assert.True(U.DownloadFinished("tests"))
        Assert.True(U.DownloadInstalled("tests"))
        ' Each download call adds a line to download.log, so its last line names the last call.
        Dim Log() As String = File.ReadAllLines(Path.Combine(S.Folder, "updates", "download.log"))
        Assert.EndsWith("DownloadInstalled tests", Log(Log.Length - 1))
    End Sub

    <Fact>
    Public Sub ClinicalDocumentationKeepsWhatIsSaved()
        Dim C As Object = S.Client("WELROVO.Windows.Web.Services.ClinicalDocumentation", "ClinicalDocumentation.asmx")
        ' Each Save returns the object with a RecordID that the server assigns, above 0.
        Dim Folder As CategoryObject = C.SaveCategory(New CategoryObject With {.Title = "Exams", .CategoryType = CategoryTypes.TemplateFolders})
        Dim T As TemplateObject = C.SaveTemplate(New TemplateObject With {.Title = "New patient exam", .CategoryID = Folder.RecordID, .Text = "Patient presents with"})
        Dim Q As QuestionObject = C.SaveQuestion(New QuestionObject With {.Title = "Pain?", .ResponseTypeID = 1, .SingleSelect = True})
        Dim A As AnswerObject = C.SaveAnswer(New AnswerObject With {.Title = "Upper left", .Separator = ", ", .LastSeparator = " and "})
        Assert.True(Folder.RecordID > 0 AndAlso T.RecordID > 0 AndAlso Q.RecordID > 0 AndAlso A.RecordID > 0)
        ' Saving an object that already has a RecordID keeps that ID instead of adding a new
        ' record.
        Assert.Equal(T.RecordID, C.SaveTemplate(T).RecordID)
        Assert.Equal("Patient presents with", C.GetTemplateText(T.RecordID))
        Assert.Equal(Folder.RecordID, C.GetTemplate(T.RecordID).CategoryID)
        Assert.True(C.GetQuestion(Q.RecordID).SingleSelect)
        Assert.Equal(" and ", C.GetAnswer(A.RecordID).LastSeparator)
        Assert.Equal(ResponseTypes.EndUserSelection, C.GetResponseType(Q.ResponseTypeID).Type)
        ' One DataSet carries the tables Templates, Categories, Questions and Answers.
        Dim Listed As DataSet = C.GetTemplates()
        Assert.Equal("New patient exam", Listed.Tables("Templates").Select("RecordID = " & T.RecordID)(0)("Title"))
        Assert.Single(Listed.Tables("Categories").Select("RecordID = " & Folder.RecordID))
        Assert.Single(Listed.Tables("Questions").Select("RecordID = " & Q.RecordID))
        Assert.Single(Listed.Tables("Answers").Select("RecordID = " & A.RecordID))
        ' A deleted record reads back as Nothing, and a second delete of the same category returns
        ' False.
        Assert.True(C.DeleteTemplate(T.RecordID))
        Assert.Null(C.GetTemplate(T.RecordID))
        Assert.True(C.DeleteCategory(Folder.RecordID))
        Assert.False(C.DeleteCategory(Folder.RecordID))
    End Sub

    <Fact>
    Public Sub ReferralTemplatesAreListedAndRead()
        Dim R As Object = S.Client("WELROVO.Windows.Web.Services.ReferInOut", "ReferInOut.asmx")
        Dim Listed As DataTable = CType(R.GetTemplates(), DataSet).Tables("Templates")
        ' Each .txt in the referrals folder is a template titled by its file name, and its text is
        ' the file's content. An ID no file has gives Nothing.
        Dim ID As Integer = CInt(Listed.Select("Title = 'Oral surgeon'")(0)("RecordID"))
        Assert.Equal("Dear Doctor, please see our patient.", R.GetTemplate(ID))
        Assert.Null(R.GetTemplate(ID + 100))
    End Sub

    <Fact>
    Public Sub LicenceCallsGoThroughAndAreRefused()
        Dim L As Object = S.Client("WELROVO.Windows.Web.Services.LicenseUtilities", "LicenseUtilities.asmx")
        ' Make builds the header from the clients' own assembly, by type name.
        L.AuthorizationHeaderValue = S.Make("WELROVO.Windows.Web.Services.AuthorizationHeader")
        L.AuthorizationHeaderValue.OfficeName = "Smile Dental"
        Dim Role() As Byte = {1, 2, 3}
        Assert.False(L.CheckLicense())
        Assert.False(L.AddLicense(Role))
        Assert.False(L.SetLicenseOption(Role, "LOCATIONS", 5, "tests"))
        Assert.False(L.SetPurchaseDate(Role, Today))
        Assert.False(L.SetLocationCount(Role, 5))
        Assert.False(L.MarkLicenseOptionRetrieved(Role, 1, "tests"))
        Assert.Equal(0, CType(L.GetLicenseOptions(Role), DataSet).Tables.Count)
        Assert.Equal(0, CType(L.GetAvailableLicenseOptions(Role), DataSet).Tables.Count)
        Assert.Equal("Smile Dental", L.AuthorizationHeaderValue.OfficeName)
        Assert.False(S.Client("WELROVO.Windows.Web.Services.ClinicalDocumentation", "ClinicalDocumentation.asmx").CheckLicense())
        Assert.False(S.Client("WELROVO.Windows.Web.Services.ReferInOut", "ReferInOut.asmx").CheckLicense())
        Assert.False(S.Client("WELROVO.Windows.Web.Services.DentalLab", "DentalLab.asmx").CheckLicense())
        Assert.False(S.Client("DentalLab.DentalLab", "dentallab.asmx").CheckLicense())
        Using Lab As New Global.Interop.LabCase
            Assert.False(Lab.CheckLicense())
        End Using
    End Sub

End Class
