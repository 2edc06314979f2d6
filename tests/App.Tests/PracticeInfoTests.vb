Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Reflection
Imports System.Windows.Forms
Imports WELROVO.Windows.Data
Imports Location = WELROVO.Windows.Data.PracticeInfo.LicenseLocations

''' <summary>
''' PracticeInfo keeps one object per process, so its tests stay in this one class and run one
''' after another. Each test gets a data folder of its own made by data/create.sh; the licence
''' stays as that script leaves it, absent.
''' </summary>
Public Class PracticeInfoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets a fresh database from create.sh
    ''' in its own temporary folder.
    ''' </summary>
    Private ReadOnly Folder As String = NewDataFolder()
    ' A message box that a fault brings up is closed, so the test fails instead of hanging.
    Private ReadOnly DialogCloser As New Threading.Timer(AddressOf CloseDialogs, Nothing, 2000, 2000)

    ''' <summary>
    ''' Drops the object cached for the process, so the next GetPracticeInfo reads this test's
    ''' folder, not the one an earlier test loaded.
    ''' </summary>
    Public Sub New()
        PracticeInfo.ClearPracticeInfo()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogCloser.Dispose()
        ' Cleared before the folder is deleted, so no later test gets an object loaded from a
        ' folder that no longer exists.
        PracticeInfo.ClearPracticeInfo()
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub LoadsPracticeDetails()
        ' Only Address2 carries the city, state and zip, and its lowercase city shows that the
        ' split capitalises it.
        Sql("UPDATE LicTable SET LicUseNam=?, LicUseAdd1=?, LicUseAdd2=?, LicUsePho=?", "Dr. Ann Lee", "12 Elm St", "springfield, IL 62704", "555-0100")
        Sql("INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (-1, 'PRACTICE_INFO', 'FAX_NUMBER', 0, '555-0101')")
        Sql("INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (-1, 'PRACTICE_INFO', 'EMAIL_ADDRESS', 0, 'ann@example.com')")
        ' A folder without the database gives Nothing, with or without OverrideReadOnly.
        Assert.Null(PracticeInfo.GetPracticeInfo(Path.Combine(Folder, "none")))
        Assert.Null(PracticeInfo.GetPracticeInfo(Path.Combine(Folder, "none"), OverrideReadOnly:=True))

        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        ' With no city, state or zip stored, they come from Address2.
        Assert.Equal({"Dr. Ann Lee", "12 Elm St", "", "Springfield", "IL", "62704", "555-0100", "555-0101", "ann@example.com"},
                     {P.Owner, P.Address1, P.Address2, P.City, P.State, P.Zip, P.Phone, P.Fax, P.eMail})
        ' While cached, each call returns the same object.
        Assert.Same(P, PracticeInfo.GetPracticeInfo(Folder))

        ' A stored city is taken as it is, and Address2 is left whole.
        Sql("INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (-1, 'PRACTICE_INFO', 'CITY', 0, 'Shelbyville')")
        PracticeInfo.ClearPracticeInfo()
        Dim Fresh As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        Assert.NotSame(P, Fresh)
        Assert.Equal({"Shelbyville", "", "", "springfield, IL 62704"}, {Fresh.City, Fresh.State, Fresh.Zip, Fresh.Address2})
    End Sub

    <Fact>
    Public Sub ChangedDetailsAreStoredUnlessReadOnly()
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        Assert.False(P.ReadOnly)
        P.Owner = "Dr. Bo Park" : P.Address1 = "9 Oak Ave" : P.Address2 = "Suite 4" : P.Phone = "555-0200"
        P.City = "Ogdenville" : P.State = "OR" : P.Zip = "97000" : P.Fax = "555-0201" : P.eMail = "bo@example.com"
        ' Dropping the cache and reloading shows that each setter wrote to MOGOWIN.MDB at once,
        ' with no separate save.
        PracticeInfo.ClearPracticeInfo()
        P = PracticeInfo.GetPracticeInfo(Folder)
        Assert.Equal({"Dr. Bo Park", "9 Oak Ave", "Suite 4", "Ogdenville", "OR", "97000", "555-0200", "555-0201", "bo@example.com"},
                     {P.Owner, P.Address1, P.Address2, P.City, P.State, P.Zip, P.Phone, P.Fax, P.eMail})

        ' Only a valid licence makes the object read-only, and no test makes one: the flag is set by hand.
        GetType(PracticeInfo).GetField("_ReadOnly", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(P, True)
        ' While ReadOnly is set, setters change neither the object nor the table.
        P.Owner = "Ignored" : P.City = "Ignored"
        Assert.Equal({"Dr. Bo Park", "Ogdenville"}, {P.Owner, P.City})
        Assert.Equal("Dr. Bo Park", Sql("SELECT LicUseNam FROM LicTable"))

        ' OverrideReadOnly on the cached object returns that same instance, now writable, and the
        ' next set reaches LicTable.
        Assert.Same(P, PracticeInfo.GetPracticeInfo(Folder, OverrideReadOnly:=True))
        P.Owner = "Dr. Cy Dunn"
        Assert.Equal("Dr. Cy Dunn", Sql("SELECT LicUseNam FROM LicTable"))
    End Sub

    <Fact>
    Public Sub DatabaseLicenseKeysAreReadAndWritten()
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        ' For a FlagTable key "A/B", A is FlaCat and B is FlaNam. A key with no row returns the
        ' default given, here 7.
        Assert.Equal(7, P.GetDatabaseLicense(Location.FlagTable, "TEST/COUNT", 7))
        ' True means the value changed. Writing the same 3 again changes nothing and gives False.
        Assert.True(P.SetDatabaseLicense(Location.FlagTable, "TEST/COUNT", 3, 7))
        Assert.False(P.SetDatabaseLicense(Location.FlagTable, "TEST/COUNT", 3, 7))
        Assert.Equal(3, P.GetDatabaseLicense(Location.FlagTable, "TEST/COUNT", 7))
        ' Apostrophes and double quotes come back unchanged.
        Assert.True(P.SetDatabaseLicense(Location.FlagTable, "NOTE", "Ann's ""own""", ""))
        Assert.Equal("Ann's ""own""", P.GetDatabaseLicense(Location.FlagTable, "NOTE", ""))

        ' The first station row found becomes the one practice-wide (-1) row.
        Sql("INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (2, 'TEST', 'STATION', 5, 'five')")
        Sql("INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (4, 'TEST', 'STATION', 6, 'six')")
        ' Of the station rows 2 and 4, the value read is from row 2 ("five"). Afterwards only one
        ' STATION row is left, with OffLocID -1.
        Assert.Equal("five", P.GetDatabaseLicense(Location.FlagTable, "TEST/STATION", ""))
        Assert.Equal(-1, CInt(Sql("SELECT OffLocID FROM FlagTable WHERE FlaNam='STATION'")))
        Assert.Equal(1, CInt(Sql("SELECT Count(*) FROM FlagTable WHERE FlaNam='STATION'")))

        ' For LicTable the key is a column name in its one row, here the location count.
        Assert.True(P.SetDatabaseLicense(Location.LicTable, "LicNumLoc", 4, 1))
        Assert.Equal(4, P.GetDatabaseLicense(Location.LicTable, "LicNumLoc", 1))
        Assert.True(P.SetDatabaseLicense(Location.LicTable, "LicUsePho", "555-0300", ""))
        Assert.Equal("555-0300", P.GetDatabaseLicense(Location.LicTable, "LicUsePho", ""))
    End Sub

    <Fact>
    Public Sub DatabaseGuidsAreKept()
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        Dim LocalGuid As Guid = P.DatabaseLocalGUIDValue
        ' The database from create.sh already holds a local GUID, and its remote GUID reads as
        ' empty text.
        Assert.NotEqual(Guid.Empty, LocalGuid)
        Assert.Equal("", P.DatabaseRemoteGUIDText)
        Dim RemoteGuid As Guid = Guid.NewGuid()
        Assert.True(P.SetDatabaseRemoteGUID(RemoteGuid))
        ' Text that is not a GUID is refused, and the in-memory local value becomes Guid.Empty.
        Assert.False(P.SetDatabaseLocalGUID("not a guid"))
        Assert.Equal(Guid.Empty, P.DatabaseLocalGUIDValue)

        ' After a reload, the stored local GUID is unchanged and the remote one is kept.
        PracticeInfo.ClearPracticeInfo()
        P = PracticeInfo.GetPracticeInfo(Folder)
        Assert.Equal(LocalGuid, P.DatabaseLocalGUIDValue)
        Assert.Equal(RemoteGuid.ToString, P.DatabaseRemoteGUIDText)
    End Sub

    <Fact>
    Public Sub GuidColumnsAreAddedToAnOlderLicTable()
        ' Dropping both GUID columns makes an older table. Loading adds them back, fills LicGUIDL
        ' with a new GUID and leaves LicGUIDR as DBNull.
        Sql("ALTER TABLE LicTable DROP COLUMN LicGUIDR")
        Sql("ALTER TABLE LicTable DROP COLUMN LicGUIDL")
        Sql("UPDATE LicTable SET LicUseNam='Dr. Di Fox'")
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        Assert.Equal("Dr. Di Fox", P.Owner)
        Assert.NotEqual(Guid.Empty, P.DatabaseLocalGUIDValue)
        Assert.Equal(P.DatabaseLocalGUIDValue, Sql("SELECT LicGUIDL FROM LicTable"))
        Assert.Equal(DBNull.Value, Sql("SELECT LicGUIDR FROM LicTable"))
    End Sub

    <Fact>
    Public Sub LicenceRecordIsReadAsStored()
        ' The script's row has no purchase date, which reads as today.
        Assert.Equal(Date.Today, PracticeInfo.GetPracticeInfo(Folder).License.PurchaseDate)
        PracticeInfo.ClearPracticeInfo()
        ' Jet binds the "?" values by position: the date first, then LicOptFul, LicOptTMD and
        ' LicOptX1.
        Sql("UPDATE LicTable SET LicNumLoc=3, LicPurDat=?, LicOptFul=?, LicOptTMD=?, LicOptX1=?", New Date(2005, 3, 4), True, True, True)
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        Dim L As PracticeInfo.LicenseObject = P.License
        Assert.Equal(3, L.Locations)
        Assert.Equal(New Date(2005, 3, 4), L.PurchaseDate)
        Assert.Equal({True, False}, {L.Type.Full, L.Type.Lite})
        ' As read here, LicOptTMD sets Options.TMD and LicOptX1 sets Options.Imaging, and the
        ' other options stay False.
        Assert.Equal({True, False, False, False, True, False},
                     {L.Options.TMD, L.Options.MultiUser, L.Options.CDSQRP, L.Options.Teacher, L.Options.Imaging, L.Options.Charting})
        ' A number of fifteen zeros is not valid, so the object stays writable and the client ID
        ' is 0.
        Assert.Equal("000000000000000", L.Number)
        Assert.False(L.IsValid)
        Assert.False(P.ReadOnly)
        Assert.Equal(0, P.WELROVOClientID)
    End Sub

    <Fact>
    Public Sub LicTableWithoutRowsLoadsUnlicensed()
        Sql("DELETE FROM LicTable")
        Dim P As PracticeInfo = PracticeInfo.GetPracticeInfo(Folder)
        ' With no licence row, License is Nothing, but the object still loads and its setters
        ' still write to FlagTable.
        Assert.Null(P.License)
        Assert.False(P.ReadOnly)
        Assert.Equal(0, P.WELROVOClientID)
        Assert.Same(P, PracticeInfo.GetPracticeInfo(Folder, OverrideReadOnly:=True))
        P.Fax = "555-0401"
        Assert.Equal("555-0401", P.GetDatabaseLicense(Location.FlagTable, "PRACTICE_INFO/FAX_NUMBER", ""))
    End Sub

    ''' <summary>
    ''' Runs Jet SQL with "?" values on the folder's MOGOWIN.MDB and gives back the first value read.
    ''' </summary>
    Private Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        ' A new connection for each statement, so nothing holds the file open between a statement
        ' and the code under test.
        Using CN As New OleDbConnection(JetDataAccess.Connect_Jet40(Path.Combine(Folder, "MOGOWIN.MDB")))
            Dim CM As New OleDbCommand(Text, CN)
            For Each Value As Object In Values
                ' OleDb ignores parameter names, so the values fill the "?" marks in the order
                ' they are added.
                CM.Parameters.AddWithValue("?", Value)
            Next
            CN.Open()
            ' Returns the first column of the first row, or Nothing for a statement without a
            ' result set.
            Return CM.ExecuteScalar()
        End Using
    End Function

    Private Shared Function NewDataFolder() As String
        Dim Root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test output folder until it finds the folder that holds
        ' data/create.sh.
        Do Until File.Exists(Path.Combine(Root, "data", "create.sh"))
            Root = Path.GetDirectoryName(Root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "practice" & Guid.NewGuid().ToString("N"))
        ' Each path is quoted so that spaces in it reach the script as one argument.
        Dim Script As New ProcessStartInfo("sh", """" & Path.Combine(Root, "data", "create.sh") & """ """ & Folder & """")
        Script.UseShellExecute = False
        Using Run As Process = Process.Start(Script)
            Run.WaitForExit()
            ' If the script fails, the test fails while its instance is being built, before it
            ' runs.
            Assert.Equal(0, Run.ExitCode)
        End Using
        Return Folder
    End Function

    Private Shared Sub CloseDialogs(ByVal State As Object)
        Try
            For Each Dialog As Form In Application.OpenForms
                ' BeginInvoke posts Close to each form's own thread. Any exception is ignored, and
                ' the timer tries again every 2 seconds.
                Dialog.BeginInvoke(New MethodInvoker(AddressOf Dialog.Close))
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
