Imports System.Net
Imports System.Reflection

''' <summary>
''' Runs the web-services stand-in (stubs/WebServices) on a free loopback port for the web-service
''' tests, with an update folder and a referral folder of its own, and points the company's
''' addresses at it for LabCase. The clients are bound late: this project does not reference
''' System.Web.Services.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ws" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Update() As Byte = Bytes(40000)
    Public ReadOnly Server As Object
    Public ReadOnly Redirect As Object

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "updates"))
        Directory.CreateDirectory(Path.Combine(Folder, "referrals"))
        File.WriteAllBytes(Path.Combine(Folder, "updates", "2.1.4.bin"), New Byte(9) {})
        File.WriteAllBytes(Path.Combine(Folder, "updates", "2.1.9.bin"), Update)
        File.SetLastWriteTime(Path.Combine(Folder, "updates", "2.1.9.bin"), #3/5/2024 2:30:00 PM#)
        File.WriteAllText(Path.Combine(Folder, "updates", "2.1.9.htm"), "<p>Release 2.1.9</p>")
        File.WriteAllText(Path.Combine(Folder, "referrals", "Oral surgeon.txt"), "Dear Doctor, please see our patient.")
        Dim Stub As Assembly = Assembly.LoadFrom(ServerPath())
        Server = Activator.CreateInstance(Stub.GetType("WebServices.SoapServer"), FreePort(), Folder)
        Server.Start()
        Redirect = Stub.GetType("WebServices.StandInRedirect").GetMethod("Register").Invoke(Nothing, New Object() {Server.BaseAddress})
    End Sub

    ''' <summary>A client of App (by type name) pointed at the stand-in's path for it.</summary>
    Public Function Client(ByVal TypeName As String, ByVal Asmx As String) As Object
        Dim C As Object = Make(TypeName)
        C.Url = Server.BaseAddress & "ws/WELROVOServices/" & Asmx
        Return C
    End Function

    Public Function Make(ByVal TypeName As String) As Object
        Return Activator.CreateInstance(GetType(Global.Interop.LabCase).Assembly.GetType(TypeName, True))
    End Function

    ''' <summary>Count bytes of made-up content.</summary>
    Public Shared Function Bytes(ByVal Count As Integer) As Byte()
        Dim B(Count - 1) As Byte
        Call New Random(Count).NextBytes(B)
        Return B
    End Function

    Public Shared Function FreePort() As Integer
        Dim Listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
    End Function

    ''' <summary>WebServices.exe beside the tests, else as built under stubs/WebServices.</summary>
    Private Shared Function ServerPath() As String
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        If File.Exists(Path.Combine(Dir, "WebServices.exe")) Then Return Path.Combine(Dir, "WebServices.exe")
        Do Until Dir Is Nothing OrElse Directory.Exists(Path.Combine(Dir, "stubs", "WebServices"))
            Dir = Path.GetDirectoryName(Dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        If Dir Is Nothing Then Throw New FileNotFoundException("stubs/WebServices not found; build it first")
        Return Path.Combine(Dir, "stubs", "WebServices", "bin", "Debug", "WebServices.exe")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Redirect.Target = Nothing
        Server.Stop()
        Directory.Delete(Folder, True)
    End Sub

End Class

<CollectionDefinition("StandIn", DisableParallelization:=True)>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandIn)
End Class
