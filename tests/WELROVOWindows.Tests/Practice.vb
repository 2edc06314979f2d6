''' <summary>
''' Test helpers: a fresh practice data folder made by data/create.sh, and closing the message boxes
''' that error paths show.
''' </summary>
Friend Module Practice

    ''' <summary>
    ''' Creates MOGOWIN.MDB, APPOINT.MDB and CCSetup.mdb in a new temporary folder and returns it.
    ''' </summary>
    Public Function NewDataFolder() As String
        Dim Dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Dir.FullName, "data", "create.sh"))
            Dir = Dir.Parent
        Loop
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "welrovo-windows-" & Guid.NewGuid().ToString("N"))
        Dim Script As Process = Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(Dir.FullName, "data", "create.sh") & """ """ & Folder & """") With {.UseShellExecute = False})
        Script.WaitForExit()
        Assert.Equal(0, Script.ExitCode)
        Return Folder
    End Function

    Public Function Exec(ByVal Cn As OleDbConnection, ByVal SQL As String, ByVal ParamArray Values() As Object) As Object
        Dim Opened As Boolean = (Cn.State = ConnectionState.Closed)
        If Opened Then Cn.Open()
        Try
            Dim Cmd As New OleDbCommand(SQL, Cn)
            For Each V As Object In Values
                Cmd.Parameters.AddWithValue("?", V)
            Next
            Return Cmd.ExecuteScalar()
        Finally
            If Opened Then Cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs Work and closes every window it opens modally (message boxes); returns their titles.
    ''' </summary>
    Public Function ClosingDialogs(ByVal Work As Action) As List(Of String)
        Dim Titles As New List(Of String)
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If F.Modal Then
                                            Titles.Add(F.Text)
                                            F.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Try
            Work()
        Finally
            Closer.Dispose()
        End Try
        Return Titles
    End Function

End Module
