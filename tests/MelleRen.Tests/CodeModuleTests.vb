Imports Microsoft.Win32

''' <summary>
''' MelleRen's registry settings (Mono keeps the registry in files: ~/.mono/registry and
''' /etc/mono/registry), its flag writes to MOGOWIN.MDB, and the bound-form save.
''' </summary>
Public Class CodeModuleTests

    <Fact>
    Public Sub RegistryReads_ReturnAndStoreTheDefault()
        Dim Key As String = "Tests" & Guid.NewGuid().ToString("N")
        Assert.Equal(3, MelleRen.CodeModules.Registry_Code.GetKeyValue(Key, "Count", 3))
        Assert.Equal(3, CInt(Registry.CurrentUser.OpenSubKey(MelleRen.CodeModules.Registry_Code.SW_ROOT & Key).GetValue("Count")))
        Assert.Equal(3, MelleRen.CodeModules.Registry_Code.GetKeyValue(Key, "Count", 7))

        ' A file where Mono's machine hive keeps the key's folder: the key can't be created, as
        ' for a user without write access to HKEY_LOCAL_MACHINE.
        Dim Blocker As String = "/etc/mono/registry/LocalMachine/software/welrovo, inc./" & Key.ToLower()
        Directory.CreateDirectory(Path.GetDirectoryName(Blocker))
        File.WriteAllText(Blocker, "")
        Try
            Assert.Equal("x", MelleRen.CodeModules.Registry_Code.GetKeyValue(MelleRen.CodeModules.Registry_Code.RegHive.LocalMachine, "", Key, "Name", "x"))
            Assert.Equal(4, MelleRen.CodeModules.Registry_Code.GetKeyValue(MelleRen.CodeModules.Registry_Code.RegHive.LocalMachine, "", Key, "Count", 4))
        Finally
            File.Delete(Blocker)
        End Try
    End Sub

    <Fact>
    Public Sub FlagWrite_FindsMogowinInTheDataFolderItsSubfolder()
        Dim Folder As String = NewDataFolder()
        Directory.CreateDirectory(Path.Combine(Folder, "DT", "PR"))
        File.Move(Path.Combine(Folder, "MOGOWIN.MDB"), Path.Combine(Folder, "DT", "PR", "MOGOWIN.MDB"))
        CCAppCode.DATA_PATH = Folder & "\"
        Assert.True(CCAppCode.DataPath_Is_Valid())
        Assert.True(MelleRen.CodeModules.DataAccess.SetFlagTableOption("Tests", "Flag", 5, False))
        Dim T As New DataTable
        Using CN As New OleDb.OleDbConnection(Connect_Jet40(Folder & "\DT\PR\MOGOWIN.MDB"))
            Call New OleDb.OleDbDataAdapter("SELECT FlaFla FROM FlagTable WHERE FlaCat='Tests' AND FlaNam='Flag'", CN).Fill(T)
        End Using
        Assert.Equal(5, CInt(T.Rows.Cast(Of DataRow).Single()(0)))
    End Sub

    <Fact>
    Public Sub BoundFormSave_KeyZeroAddsARowBesideTheOnesFound()
        CCAppCode.DATA_PATH = NewDataFolder() & "\"
        Using F As New MelleRen.UI.BaseForm, T As New FormattedTextBox With {.DBCColumn = "cca2BusNam"}
            F.Controls.Add(T)
            F.DBConnection = New OleDb.OleDbConnection(Connect_Jet40(CCAppCode.DATA_PATH & "CCSetup.mdb"))
            F.DBSource = "CCApp2Table" : F.DBKeyColumn = "cca2ID" : F.DBSearchColumn = "cca2AppID" : F.DBSearchValue = 7
            T.Text = "First"
            Assert.True(New MelleRen.Data.DataBoundControlUtilities().SaveDBForm(F))
            ' Key 0 is a new record, though the search column finds the first one.
            T.Text = "Second"
            Assert.True(New MelleRen.Data.DataBoundControlUtilities().SaveDBForm(F))
        End Using
        Assert.Equal({"First", "Second"}, Query("SELECT cca2BusNam FROM CCApp2Table WHERE cca2AppID=7 ORDER BY cca2ID").Rows.Cast(Of DataRow).Select(Function(R) CStr(R(0))))
    End Sub

End Class
