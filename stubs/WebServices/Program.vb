' Stand-in for the WELROVO web services (not the company's server): see SoapServer.vb.
' Usage: mono WebServices.exe PORT [DATAFOLDER]
'   DATAFOLDER (default: the current folder) holds updates\ (update files M.m.b.ext, release
'   notes M.m.b.htm) and referrals\ (referral templates, one text file each).
Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length < 1 OrElse Not IsNumeric(args(0)) Then
            Console.Error.WriteLine("Usage: mono WebServices.exe PORT [DATAFOLDER]")
            Return 2
        End If
        Dim Server As New SoapServer(CInt(args(0)), If(args.Length > 1, args(1), Environment.CurrentDirectory))
        Server.Start()
        Console.WriteLine("WELROVO web-services stand-in listening at " & Server.BaseAddress & " (data: " & Server.Folder & ")")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function

End Module
