''' <summary>
''' Tests of how Sub Main picks its data folder. It first uses the DATAPATH in MOGOWIN.INI under
''' $WINDIR, and then the program's own folder when there is no INI. A folder counts only if it
''' holds MOGOWIN.MDB. When none qualifies, Main shows one message and exits without opening the
''' wizard.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_TakesTheIniDataPath_ElseTheProgramFolder_ElseTellsAndExits()
        Dim Root As String = Path.Combine(Path.GetTempPath(), "MelleRenTests", Guid.NewGuid.ToString("N"))
        Dim PracticeData As String = Path.Combine(Root, "practice")
        Directory.CreateDirectory(Path.Combine(PracticeData, "DT", "PR"))
        ' An empty MOGOWIN.MDB is enough for the folder to be accepted.
        File.WriteAllText(Path.Combine(PracticeData, "DT", "PR", "MOGOWIN.MDB"), "")
        WriteIni(Root, PracticeData)
        Dim FirstPage As BaseWizardPage = Nothing
        RunMain(Sub(F) FirstPage = F.Pages(0))
        ' DATA_PATH keeps a trailing backslash, so file names can be appended to it directly.
        Assert.Equal(PracticeData & "\", CCAppCode.DATA_PATH)
        Assert.Empty(Messages)
        Assert.IsType(Of CCAppWizWelcome)(FirstPage)
        Assert.True(FirstPage.Visible)

        ' Without MOGOWIN.INI the program's own folder is the default.
        Environment.SetEnvironmentVariable("WINDIR", PracticeData)
        ' WINDIR now points at a folder with no INI file.
        Dim ExeFolder As String = Path.GetDirectoryName(GetType(CCAppCode).Assembly.Location)
        File.WriteAllText(Path.Combine(ExeFolder, "MOGOWIN.MDB"), "")
        Try
            RunMain(Sub(F) Assert.True(F.Visible))
            Assert.Equal(ExeFolder & "\", CCAppCode.DATA_PATH)
        Finally
            File.Delete(Path.Combine(ExeFolder, "MOGOWIN.MDB"))
        End Try

        ' The INI names a folder without MOGOWIN.MDB, and neither the start-up folder nor the program's has one.
        WriteIni(Root, Path.Combine(Root, "empty"))
        ' The script fails the test if the wizard opens at all.
        RunMain(Sub(F) Assert.Fail("the wizard opened without a data folder"))
        Assert.Equal(1, Messages.Count)
        Assert.StartsWith("SOLDAVIK Merchant Application was unable to locate your copy of WELROVO Windows.", Messages(0))
    End Sub

End Class
