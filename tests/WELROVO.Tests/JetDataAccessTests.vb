Imports System.Data
Imports System.Data.OleDb

' DATA_PATH, the STATION variable and the registry are shared by every test of this assembly.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds its own data folder through NewDataFolder, and xUnit disposes the class after
''' each test, which deletes every folder made.
''' </summary>
Public Class JetDataAccessTests
    Implements IDisposable

    Private ReadOnly Folders As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Folder As String In Folders
            ' Deletes recursively, so the database files go with the folder.
            Directory.Delete(Folder, True)
        Next
    End Sub

    ' A practice data folder holding the databases made by data/create.sh.
    Private Function NewDataFolder() As String
        ' A GUID-named folder per call keeps each test, and each call within a test, on its own
        ' databases.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "welrovo-" & Guid.NewGuid().ToString("N"))
        ' Recorded before the script runs, so Dispose removes the folder even when the script
        ' fails.
        Folders.Add(Folder)
        Dim Root As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binaries' folder to the first directory holding data/create.sh;
        ' if no ancestor has it, Root becomes Nothing and the next check throws.
        Do Until File.Exists(Path.Combine(Root.FullName, "data", "create.sh"))
            Root = Root.Parent
        Loop
        ' Both the script path and the target folder are quoted, so paths with spaces reach sh as
        ' single arguments.
        Dim Info As New System.Diagnostics.ProcessStartInfo("sh", """" & Path.Combine(Root.FullName, "data", "create.sh") & """ """ & Folder & """")
        Info.UseShellExecute = False
        Using P As System.Diagnostics.Process = System.Diagnostics.Process.Start(Info)
            P.WaitForExit()
            ' A non-zero exit fails the test before any database is touched.
            Assert.Equal(0, P.ExitCode)
        End Using
        Return Folder
    End Function

    ''' <summary>
    ''' Opens CN, copies every row of SQL into an object array of its field values, then closes CN
    ''' again. CN must be closed on entry, because Open throws on an already open connection.
    ''' </summary>
    Private Shared Function Rows(ByVal CN As OleDbConnection, ByVal SQL As String) As List(Of Object())
        Dim Result As New List(Of Object())
        CN.Open()
        Using DR As OleDbDataReader = New OleDbCommand(SQL, CN).ExecuteReader()
            While DR.Read()
                ' VB array bounds are inclusive, so FieldCount - 1 gives exactly one slot per
                ' column.
                Dim Values(DR.FieldCount - 1) As Object
                DR.GetValues(Values)
                Result.Add(Values)
            End While
        End Using
        CN.Close()
        Return Result
    End Function

    <Fact>
    Public Sub BuildsJetConnectionStringAndOpensTheDatabase()
        Dim Folder As String = NewDataFolder()
        ' The expected string shows the path kept as given, with locking mode 1 and an empty
        ' database password appended.
        Dim Connect As String = Connect_Jet40(Folder & "\mogowin.mdb")
        Assert.Equal("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Folder & "\mogowin.mdb;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Database Password=", Connect)
        Using CN As New OleDbConnection(Connect)
            CN.Open()
            Assert.Equal(ConnectionState.Open, CN.State)
        End Using
    End Sub

    <Fact>
    Public Sub RunsNonQueryLeavingTheConnectionAsPassed()
        Dim CN As New OleDbConnection(Connect_Jet40(NewDataFolder() & "\MOGOWIN.MDB"))
        ' Passed closed, the connection is expected to come back closed after a successful
        ' command.
        Assert.True(Issue_NonQuery_Command(CN, "INSERT INTO EmpTable (EmpNam) VALUES ('Acme')"))
        Assert.Equal(ConnectionState.Closed, CN.State)
        CN.Open()
        ' Passed open, it stays open even though the command fails on an unknown table and returns
        ' False.
        Assert.False(Issue_NonQuery_Command(CN, "INSERT INTO NoSuchTable (EmpNam) VALUES ('Acme')"))
        Assert.Equal(ConnectionState.Open, CN.State)
        CN.Close()
        ' A database file that does not exist and a Nothing connection both give False rather than
        ' an exception.
        Assert.False(Issue_NonQuery_Command(New OleDbConnection(Connect_Jet40(NewDataFolder() & "\none.mdb")), "DELETE * FROM EmpTable"))
        Assert.False(Issue_NonQuery_Command(Nothing, "DELETE * FROM EmpTable"))
        ' Only the first insert landed, so one row; CN was closed above, as Rows needs.
        Assert.Equal(1, Rows(CN, "SELECT EmpNam FROM EmpTable").Count)
    End Sub

    <Fact>
    Public Sub AddsAColumnOfEachTypeOnceWithItsIndex()
        Dim CN As New OleDbConnection(Connect_Jet40(NewDataFolder() & "\MOGOWIN.MDB"))
        Dim Types() As OleDbType = {OleDbType.Boolean, OleDbType.TinyInt, OleDbType.SmallInt, OleDbType.Integer, OleDbType.Single,
            OleDbType.Double, OleDbType.Decimal, OleDbType.Currency, OleDbType.Date, OleDbType.Guid, OleDbType.VarWChar,
            OleDbType.LongVarChar, OleDbType.LongVarBinary}
        For Each T As OleDbType In Types
            ' Only the Integer column asks for an index.
            Add_Jet40_Column(CN, "FlagTable", "x" & T.ToString(), T, T = OleDbType.Integer)
        Next
        ' Adding xInteger a second time must not fail or add a second column; the single select
        ' below reads each column once.
        Add_Jet40_Column(CN, "FlagTable", "xInteger", OleDbType.Integer, True)
        Assert.Equal(ConnectionState.Closed, CN.State)
        ' The index exists only where it was asked for.
        Assert.False(Issue_NonQuery_Command(CN, "CREATE INDEX [IX_xInteger] ON [FlagTable] (xInteger)"))
        Assert.True(Issue_NonQuery_Command(CN, "CREATE INDEX [IX_xDouble] ON [FlagTable] (xDouble)"))

        Dim Id As Guid = Guid.NewGuid()
        ' -1 is Jet's True, and 200 fits the TinyInt column because Jet stores it as an unsigned
        ' byte. The #...# literal is read month first.
        Assert.True(Issue_NonQuery_Command(CN, "INSERT INTO FlagTable (xBoolean, xTinyInt, xSmallInt, xInteger, xSingle, xDouble, xDecimal, xCurrency, xDate, xGuid, xVarWChar, xLongVarChar) " &
            "VALUES (-1, 200, -300, 70000, 1.5, 2.25, 35, 12.34, #2/3/2020 10:30#, '" & Id.ToString("B") & "', 'text', 'memo')"))
        ' xLongVarBinary is left out of the insert, so it reads back as DBNull.
        Dim Values() As Object = Rows(CN, "SELECT xBoolean, xTinyInt, xSmallInt, xInteger, xSingle, xDouble, xDecimal, xCurrency, xDate, xGuid, xVarWChar, xLongVarChar, xLongVarBinary FROM FlagTable")(0)
        ' Each value must come back with the CLR type its OleDbType maps to: Single as 1.5F,
        ' Decimal and Currency as Decimal, Guid as a Guid.
        Assert.Equal(New Object() {True, CByte(200), CShort(-300), 70000, 1.5F, 2.25, 35D, 12.34D, New Date(2020, 2, 3, 10, 30, 0), Id, "text", "memo", DBNull.Value}, Values)
    End Sub

    <Fact>
    Public Sub SetsFlagOptionsReplacingTheOldRow()
        ' SetFlagTableOption works on DATA_PATH\MOGOWIN.MDB and reads the STATION variable.
        DATA_PATH = NewDataFolder()
        Environment.SetEnvironmentVariable("STATION", "5")
        Dim CN As New OleDbConnection(Connect_Jet40(DATA_PATH & "\MOGOWIN.MDB"))
        ' A seeded Title row with OffLocID 3 and a NULL category, which a later call must replace
        ' rather than duplicate.
        Assert.True(Issue_NonQuery_Command(CN, "INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla) VALUES (3, NULL, 'Title', 1)"))

        ' The category is trimmed, and a Boolean True is stored in FlaFla as -1.
        Assert.True(SetFlagTableOption(" Print ", "Duplex", True, False))
        Assert.Equal(-1, CInt(Rows(CN, "SELECT FlaFla FROM FlagTable WHERE FlaNam='Duplex'")(0)(0)))
        ' With False, the shared Duplex row is overwritten, here with 3.
        Assert.True(SetFlagTableOption("Print", "Duplex", 3, False))
        ' With True, the row is named with STATION appended (Duplex5), so a per-station value sits
        ' beside the shared one.
        Assert.True(SetFlagTableOption("Print", "Duplex", 4, True))
        ' A String value goes to FlaMem with FlaFla 0, its quote kept. The seeded Title row is
        ' replaced, leaving OffLocID -1 and an empty category.
        Assert.True(SetFlagTableOption("", "Title", "O'Neil", False))
        ' Cleared so no later test sees station 5.
        Environment.SetEnvironmentVariable("STATION", Nothing)

        Dim Flags As List(Of Object()) = Rows(CN, "SELECT OffLocID, FlaCat, FlaNam, FlaFla, FlaMem FROM FlagTable ORDER BY FlaNam")
        ' Three rows mean every call replaced its row instead of adding one.
        Assert.Equal(3, Flags.Count)
        Assert.Equal(New Object() {-1, "Print", "Duplex", 3, DBNull.Value}, Flags(0))
        Assert.Equal(New Object() {-1, "Print", "Duplex5", 4, DBNull.Value}, Flags(1))
        Assert.Equal(New Object() {-1, "", "Title", 0, "O'Neil"}, Flags(2))
    End Sub

    <Fact>
    Public Sub QuotesTextThatIsStoredAndReadBackUnchanged()
        Dim Text As String = "O'Neil said ""hi"""
        ' Each quote character becomes a +Chr(39)+ or +Chr(34)+ joint between plain literals, so
        ' no quote ever sits inside a literal. Text ending in a quote still closes with an empty
        ' ''.
        Assert.Equal("'O'+Chr(39)+'Neil said '+Chr(34)+'hi'+Chr(34)+''", String_to_SQL(Text))
        Dim CN As New OleDbConnection(Connect_Jet40(NewDataFolder() & "\MOGOWIN.MDB"))
        Assert.True(Issue_NonQuery_Command(CN, "INSERT INTO EmpTable (EmpNam) VALUES (" & String_to_SQL(Text) & ")"))
        ' The quoted form also works in a WHERE comparison and matches the stored text exactly.
        Assert.Equal(Text, Rows(CN, "SELECT EmpNam FROM EmpTable WHERE EmpNam=" & String_to_SQL(Text))(0)(0))
        ' Nothing throws instead of producing an empty literal.
        Assert.Throws(Of NullReferenceException)(Function() String_to_SQL(Nothing))
    End Sub

End Class
