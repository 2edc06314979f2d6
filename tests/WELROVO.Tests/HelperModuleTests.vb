Imports Microsoft.Win32

Public Class InputValidationTests

    <Fact>
    Public Sub ValidatesEmailSsnAndDates()
        Assert.True(CheckEmailAddress("dr.smith@example.com"))
        Assert.False(CheckEmailAddress("dr.smith"))
        ' A blank address fails unless the second argument allows empty input, as it does below.
        Assert.False(CheckEmailAddress("   "))
        Assert.True(CheckSSN("123-45-6789"))
        Assert.False(CheckSSN("12345678"))
        ' Extra digits on either side make the SSN fail.
        Assert.False(CheckSSN("1123-45-67890"))
        ' An address inside other text fails, so the whole string must be the address.
        Assert.False(CheckEmailAddress("see dr.smith@example.com now"))
        Assert.True(CheckEmailAddress("", True))
        Assert.True(CheckSSN("   ", True))
        Assert.Equal("123-45-6789", FormatSSN("123 45 6789"))
        ' Eight digits cannot be formatted and come back unchanged.
        Assert.Equal("12345678", FormatSSN("12345678"))
        Assert.True(CheckDate(Date.Today))
        ' A future date fails unless the second argument allows it; MinValue fails even then.
        Assert.False(CheckDate(Date.Today.AddDays(1)))
        Assert.True(CheckDate(Date.Today.AddDays(1), True))
        Assert.False(CheckBirthDate(Date.Today.AddDays(1)))
        Assert.False(CheckDate(Date.MinValue, True))
    End Sub

    <Fact>
    Public Sub ConvertsAndCleansStrings()
        Assert.Equal(12, String2Integer("12"))
        ' Text that is not a whole number converts to 0.
        Assert.Equal(0, String2Integer("1.5"))
        Assert.Equal(New Date(2020, 2, 3), String2Date(New Date(2020, 2, 3).ToShortDateString()))
        ' Unparsable text gives Date.MinValue.
        Assert.Equal(Date.MinValue, String2Date("not a date"))
        Assert.Equal("Smith Jones", StringCleanup("<Smith> (Jones);"))
        ' The second argument lists the characters to remove: "-" and "^" go, and "]" stays.
        Assert.Equal("a]b", StringCleanup("a-]b^", "-^"))
    End Sub

End Class

Public Class RegistryTests

    <Fact>
    Public Sub KeepsStringAndIntegerSettings()
        Dim Key As String = "Tests" & Guid.NewGuid().ToString("N")
        ' Reading a missing value writes the default and returns it, so a later default is
        ' ignored.
        Assert.Equal("first", GetKeyValue(Key, "Name", "first"))
        Assert.Equal("first", GetKeyValue(Key, "Name", "second"))
        ' A blank stored value counts as missing.
        SetKeyValue(Key, "Name", "   ")
        Assert.Equal("second", GetKeyValue(Key, "Name", "second"))
        SetKeyValue(Registry_Code.RegHive.LocalMachine, "", Key, "Count", 5)
        Assert.Equal(5, GetKeyValue(Registry_Code.RegHive.LocalMachine, "", Key, "Count", 9))
        ' A stored value that is not an integer reads as the default, and the default is written
        ' back over it.
        SetKeyValue(Key, "Count", "abc")
        Assert.Equal(9, GetKeyValue(Key, "Count", 9))
        Assert.Equal(9, CInt(Registry.CurrentUser.OpenSubKey(SW_ROOT & Key).GetValue("Count")))
        ' Missing integer values are written with their default too.
        Assert.Equal(3, GetKeyValue(Key, "Missing", 3))
        Assert.Equal(3, CInt(Registry.CurrentUser.OpenSubKey(SW_ROOT & Key).GetValue("Missing")))
        ' This path is taken from the CurrentUser root itself rather than under SW_ROOT.
        Assert.Equal("x", GetKeyValueFromRoot("Software\" & Key, "Root", "x"))
        Assert.Equal("x", CStr(Registry.CurrentUser.OpenSubKey("Software\" & Key).GetValue("Root")))
    End Sub

    <Fact>
    Public Sub ReadsTheDefaultWhereTheMachineKeyCannotBeCreated()
        ' A file where Mono's machine hive keeps the key's folder: the key can't be created, as
        ' for a user without write access to HKEY_LOCAL_MACHINE.
        Dim Key As String = "Tests" & Guid.NewGuid().ToString("N")
        Dim Blocker As String = "/etc/mono/registry/LocalMachine/software/welrovo, inc./" & Key.ToLower()
        Directory.CreateDirectory(Path.GetDirectoryName(Blocker))
        File.WriteAllText(Blocker, "")
        ' When the key cannot be created, both reads return their defaults instead of failing.
        Assert.Equal("x", GetKeyValue(Registry_Code.RegHive.LocalMachine, "", Key, "Name", "x"))
        Assert.Equal(4, GetKeyValue(Registry_Code.RegHive.LocalMachine, "", Key, "Count", 4))
        ' Removing the file lets later runs create keys there again.
        File.Delete(Blocker)
    End Sub

    <Fact>
    Public Sub StationIdComesFromEnvironmentElseRegistry()
        ' The STATION variable takes precedence; once it is cleared, the "Station ID" registry
        ' value is used.
        Environment.SetEnvironmentVariable("STATION", "7")
        Assert.Equal("7", StnID())
        Environment.SetEnvironmentVariable("STATION", Nothing)
        Registry.CurrentUser.CreateSubKey("SOFTWARE\WELROVO, Inc.\WELROVO Windows").SetValue("Station ID", "12")
        Assert.Equal("12", StnID())
    End Sub

End Class

Public Class AssemblyInfoTests

    <Fact>
    Public Sub DescribesTheGivenAssembly()
        ' Describes the assembly that contains the given type.
        Dim Info As New AssemblyInfo(GetType(IniFile))
        Assert.Equal("WELROVO", Info.Title)
        Assert.Equal("WELROVO, Inc.", Info.Company)
        Assert.Equal("WELROVO Windows", Info.Product)
        Assert.Equal("WELROVO helper library", Info.Description)
        Assert.Equal("1.0.0.0", Info.Version)
        Assert.EndsWith("WELROVO.dll", Info.FileName)
        Assert.Equal("WELROVO", StandardCode.CurrentAssembly.AsmName)
    End Sub

End Class
