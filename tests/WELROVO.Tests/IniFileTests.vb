''' <summary>
''' Exercises GetINIValue against INI files written to temporary paths. One test checks lookups by
''' section and key, and the other checks which copy of a bare file name is read. The expectations
''' show that section and key names match without regard to case. The text after "=" comes back
''' without the spaces around it, and the caller's default comes back when the section or key is
''' absent.
''' </summary>
Public Class IniFileTests

    <Fact>
    Public Sub ReadsStringsAndIntegersWithDefaults()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "ini" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Ini As String = Path.Combine(Folder, "TEST.INI")
        File.WriteAllText(Ini, "[WELROVO Windows]" & vbLf & "DataPath = C:\MOGO" & vbLf & "Count=42" & vbLf & "Bad=x1" & vbLf)
        Assert.Equal("C:\MOGO", GetINIValue(Ini, "welrovo windows", "DATAPATH", "none"))
        Assert.Equal("none", GetINIValue(Ini, "WELROVO Windows", "Missing", "none"))
        Assert.Equal("none", GetINIValue(Ini, "Other", "DataPath", "none"))
        Assert.Equal(42, GetINIValue(Ini, "WELROVO Windows", "Count", 7))
        Assert.Equal(7, GetINIValue(Ini, "WELROVO Windows", "Missing", 7))
        ' A key that is present but is not an integer yields 0, not the default 7; only an absent
        ' key yields the default.
        Assert.Equal(0, GetINIValue(Ini, "WELROVO Windows", "Bad", 7))
    End Sub

    <Fact>
    Public Sub CommonApplicationDataCopyTakesPrecedence()
        Dim Name As String = "T" & Guid.NewGuid().ToString("N") & ".INI"
        Dim Shared_ As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "WELROVO Windows")
        Dim Local As String = Path.Combine(Path.GetTempPath(), Name)
        File.WriteAllText(Local, "[A]" & vbLf & "K=local" & vbLf)
        ' The "local" expectation rests on WINDIR naming the temp folder, where the local copy was
        ' written, while no CommonApplicationData copy exists yet.
        Environment.SetEnvironmentVariable("WINDIR", Path.GetTempPath())
        Assert.Equal("local", GetINIValue(Name, "A", "K", ""))
        Directory.CreateDirectory(Shared_)
        Try
            File.WriteAllText(Path.Combine(Shared_, Name), "[A]" & vbLf & "K=shared" & vbLf)
            Assert.Equal("shared", GetINIValue(Name, "A", "K", ""))
        Finally
            ' The copy under CommonApplicationData is removed even if the assertion fails, since
            ' that folder outlives the test run.
            File.Delete(Path.Combine(Shared_, Name))
        End Try
    End Sub

End Class
