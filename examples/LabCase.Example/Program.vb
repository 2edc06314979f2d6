' Example host for App: does a COM host's part for the dental-lab class Interop.LabCase (creates it,
' sends an order with a file, shows the progress and the status) and calls one web-service client.
' Runs against the web-services stand-in (stubs/WebServices) at WebServicesStandIn in
' LabCase.Example.exe.config. LabCase's own client keeps the company's address; StandInRedirect
' maps that address to the stand-in.
' Usage: LabCase.Example.exe DOCUMENT [IMAGE]
Imports System.Configuration

Module Program

    Private WithEvents Lab As Global.Interop.LabCase

    Function Main(ByVal args() As String) As Integer
        If args.Length < 1 Then
            Console.WriteLine("Usage: LabCase.Example.exe DOCUMENT [IMAGE]")
            Return 2
        End If
        Dim StandIn As String = ConfigurationManager.AppSettings("WebServicesStandIn")
        WebServices.StandInRedirect.Register(StandIn)

        ' A client whose Url the caller sets.
        Dim Updates As New WELROVO.Windows.Web.Services.Updates
        Updates.Url = StandIn & "WS/WELROVOServices/updates.asmx"
        Console.WriteLine("Update for 1.0.0: " & Updates.CheckForUpdate(1, 0, 0))

        Lab = New Global.Interop.LabCase
        Console.WriteLine("Connected: " & Lab.ConnectedToInternet())
        Console.WriteLine("Licence: " & Lab.CheckLicense())
        Lab.Order.Number = "EX-1"
        Lab.Patient.FirstName = "Jane"
        Lab.Patient.LastName = "Doe"
        Lab.AttachedDocument = File.ReadAllBytes(args(0))
        If args.Length > 1 Then Lab.AttachedImage = File.ReadAllBytes(args(1))
        Console.WriteLine("Sent: " & Lab.SendOrder(Lab.Order, Lab.Patient) & ", order " & Lab.Order.ServerID)

        Dim Description As String = Nothing
        Dim StatusDate As Date
        Dim Status As Global.Interop.LabCaseStatus = Lab.GetOrderStatus(Lab.Order.ServerID, Description, StatusDate)
        Console.WriteLine("Status: " & Status.ToString() & " (" & Description & ") " & StatusDate)
        Lab.Dispose()
        Return 0
    End Function

    Private Sub Lab_StartOrderProgress(ByVal Args As Global.Interop.LabCase.SendOrderEventArgs, ByRef Cancel As Boolean) Handles Lab.StartOrderProgress
        Console.WriteLine("  step " & Args.CurrentStep & " of " & Args.TotalSteps & ":" & Args.StepDescription & Args.ProgressPercent() & "%")
    End Sub

End Module
