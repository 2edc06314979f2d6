Imports Interop

''' <summary>
''' The dental-lab COM class as its host uses it: its own client keeps the company's address, which
''' the StandIn fixture maps to the stand-in server.
''' </summary>
<Collection("StandIn")>
Public Class LabCaseTests

    ''' <summary>
    ''' The shared "StandIn" fixture. xUnit passes one instance to every class in that collection,
    ''' so the server, its folder and its redirect are shared, and the collection's tests run one at
    ''' a time.
    ''' </summary>
    Private ReadOnly S As StandIn

    Public Sub New(ByVal S As StandIn)
        Me.S = S
    End Sub

    <Fact>
    Public Sub CaseIsCreatedLinkedSavedAndChecked()
        Using Lab As New LabCase
            ' Removing the key first means the check after Create shows that this Create sent the
            ' dentallab header, not an earlier call.
            S.Server.LastHeader.Remove("dentallab")
            Dim CaseID As Integer = Lab.Create(12)
            Assert.True(S.Server.LastHeader.ContainsKey("dentallab"))
            Dim Note As Integer = Lab.LinkNote()
            Assert.Equal(Note, Lab.SaveNote())
            ' A note that is already saved is not saved again, so a second SaveNote with nothing
            ' newly linked gives 0.
            Assert.Equal(0, Lab.SaveNote())
            Assert.Equal(Lab.LinkImage(), Lab.SaveImage())
            Assert.Equal(Lab.LinkPatient(), Lab.SavePatient())
            Assert.StartsWith("Received|lab 12, 1 note(s) saved, 1 image(s) saved, 1 patient(s) saved|", Lab.CheckStatus(CaseID))
            ' An ID the server never issued makes CheckStatus return Nothing.
            Assert.Null(Lab.CheckStatus(CaseID + 1000))
        End Using
    End Sub

    <Fact>
    Public Sub OrderIsSentInStagesAndReadBack()
        Using Lab As New LabCase
            Lab.Order.Number = "A-100"
            Lab.Patient.FirstName = "Jane"
            Lab.Patient.LastName = "Doe"
            Lab.AttachedDocument = StandIn.Bytes(40000)
            Lab.AttachedImage = StandIn.Bytes(20000)
            Dim Seen As New List(Of String)
            ' Records "step:percent" for each event. It cancels once more than 20 events arrive,
            ' so a staging loop ends the send instead of running on.
            AddHandler Lab.StartOrderProgress, Sub(Args As LabCase.SendOrderEventArgs, ByRef Cancel As Boolean)
                                                      Seen.Add(Args.CurrentStep & ":" & Args.ProgressPercent())
                                                      Cancel = Seen.Count > 20
                                                  End Sub
            Assert.True(Lab.SendOrder(Lab.Order, Lab.Patient))
            ' Steps 2 and 3 send the document and the image in parts of 16384 bytes. 16384/40000 ≈
            ' 41% and 32768/40000 ≈ 82% for the document, and 16384/20000 ≈ 82% for the image.
            ' Each step opens with a 100 event.
            Assert.Equal({"1:0", "1:50", "2:100", "2:41", "2:82", "3:100", "3:82", "4:100"}, Seen.ToArray())
            Dim Held As Object = S.Server.DentalLab.Cases(CInt(Lab.Order.ServerID))
            Assert.Equal(Lab.AttachedDocument, Held.Document.ToArray())
            Assert.Equal(Lab.AttachedImage, Held.Image.ToArray())
            Dim Description As String = Nothing
            Dim StatusDate As Date
            Assert.Equal(LabCaseStatus.SendToLab, Lab.GetOrderStatus(Lab.Order.ServerID, Description, StatusDate))
            Assert.Equal("order A-100, patient Jane Doe, document 40000 bytes, image 20000 bytes", Description)
            ' The server stamps StatusDate when the order is submitted, so it falls within the
            ' last minute.
            Assert.InRange(StatusDate, Now.AddMinutes(-1), Now)
            Dim Got As Order = Lab.GetOrder(Lab.Order.ServerID)
            Assert.Equal("SendToLab", Got.Status)
            Assert.Equal(StatusDate, Got.DateSubmitted)
            Assert.Null(Lab.GetOrder("99999"))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsTheOrderUnsubmitted()
        Using Lab As New LabCase
            Lab.AttachedDocument = StandIn.Bytes(40000)
            ' Cancels at the first step-2 event before the last part, so only one 16384-byte part
            ' of the document reaches the server.
            AddHandler Lab.StartOrderProgress, Sub(Args As LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) Cancel = (Args.CurrentStep = 2 AndAlso Args.CurrentNumber < Args.TotalNumber)
            Assert.False(Lab.SendOrder(Lab.Order, Lab.Patient))
            Dim Description As String = Nothing
            Assert.Equal(LabCaseStatus.Received, Lab.GetOrderStatus(Lab.Order.ServerID, Description, Nothing))
            Assert.EndsWith("document 16384 bytes", Description)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectedOnlyWhileTheServerAnswers()
        Using Lab As New LabCase
            Assert.True(Lab.ConnectedToInternet())
            ' The old target is kept and restored in Finally, because the other tests in the
            ' collection share this redirect.
            Dim Target As Object = S.Redirect.Target
            ' FreePort releases the port it finds, so nothing listens there and the request fails,
            ' as with no connection.
            S.Redirect.Target = "http://127.0.0.1:" & StandIn.FreePort() & "/"
            Try
                Assert.False(Lab.ConnectedToInternet())
            Finally
                S.Redirect.Target = Target
            End Try
        End Using
    End Sub

End Class
