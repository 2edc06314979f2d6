' Stand-in for System.Data.OleDb.OleDbConnection with the Microsoft.Jet.OLEDB.4.0 provider. Jet
' and OLE DB do not exist here; the .mdb file named by "Data Source" is an SQLite database
' (data/create.sh makes them) opened through Mono.Data.Sqlite. Provider and Jet OLEDB options,
' the database password among them, are ignored.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _inner As SqliteConnection

        Shared Sub New()
            JetSql.RegisterFunctions()
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The "Data Source" of the connection string, as written.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                For Each part In _connectionString.Split(";"c)
                    Dim eq = part.IndexOf("="c)
                    If eq > 0 AndAlso part.Substring(0, eq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return part.Substring(eq + 1).Trim().Trim(""""c, "'"c)
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return _inner
            End Get
        End Property

        Public Overrides Sub Open()
            If _inner IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim file = FindPath(DataSource.Replace("\"c, "/"c))
            If file Is Nothing OrElse Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & DataSource & "'.", DataSource)
            ' Write-ahead logging lets one connection write while another reads, as Jet's record
            ' locking does (PracticeInfo writes LicTable while its reader is open).
            Dim cn As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True;Journal Mode=WAL")
            cn.Open()
            _inner = cn
        End Sub

        Public Overrides Sub Close()
            If _inner Is Nothing Then Return
            _inner.Close()
            _inner.Dispose()
            _inner = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ' Windows finds files without regard to case (the parts write both mogowin.mdb and
        ' MOGOWIN.MDB), so each part of the path is matched ignoring case when it is not found as is.
        Private Shared Function FindPath(path As String) As String
            If path = "" Then Return Nothing
            If IO.File.Exists(path) OrElse Directory.Exists(path) Then Return path
            Dim parent = IO.Path.GetDirectoryName(path.TrimEnd("/"c))
            Dim name = IO.Path.GetFileName(path.TrimEnd("/"c))
            If String.IsNullOrEmpty(parent) Then parent = If(path.StartsWith("/"), "/", ".") Else parent = FindPath(parent)
            If parent Is Nothing OrElse Not Directory.Exists(parent) Then Return Nothing
            Return Directory.GetFileSystemEntries(parent).FirstOrDefault(Function(e) IO.Path.GetFileName(e).Equals(name, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

End Namespace
