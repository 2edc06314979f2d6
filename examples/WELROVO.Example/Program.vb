' Example for the WELROVO helper library: reads the data folder from an INI file, checks an
' e-mail address and an SSN, and shows the station ID.
' Usage: WELROVO.Example.exe INIFILE EMAIL SSN
Module Program

    Sub Main(ByVal args() As String)
        If args.Length < 3 Then
            Console.WriteLine("Usage: WELROVO.Example.exe INIFILE EMAIL SSN")
            Return
        End If
        Console.WriteLine("DATAPATH: " & GetINIValue(args(0), "WELROVO Windows", "DATAPATH", "(not set)"))
        Console.WriteLine("E-mail " & args(1) & " is valid: " & CheckEmailAddress(args(1)))
        Console.WriteLine("SSN " & FormatSSN(args(2)) & " is valid: " & CheckSSN(FormatSSN(args(2))))
        Console.WriteLine("Station ID: " & StnID())
        Console.WriteLine(StandardCode.CurrentAssembly.Title & " " & StandardCode.CurrentAssembly.Version)
    End Sub

End Module
