Option Explicit On
Option Strict On

Imports System.Data.OleDb
Imports System.Windows.Forms


Namespace CodeModules
Public Module JetDataAccess
    ' Module used for simple direct database access to Jet databases.
    ' Also contains code that returns useful ConnectionStrings.

    Public Function Connect_Jet40(ByVal sDatabasePathName As String) As String
        ' Passwords are fetched only while AccessPassword is still empty.
        If AccessPassword = "" Then GetPasswords()
        ' In Jet OLE DB, Locking Mode 1 selects row-level locking.
        Connect_Jet40 = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source=" & sDatabasePathName & ";" & _
                        "Jet OLEDB:Database Locking Mode=1;" & _
                        "Jet OLEDB:Database Password=" & AccessPassword
    End Function
    Public Sub Add_Jet40_Column(ByVal CN As OleDbConnection, ByVal TableName As String, ByVal FieldName As String, ByVal FieldType As OleDbType, ByVal CreateIndex As Boolean)
        Dim SQL As String

        SQL = "ALTER Table [" & TableName & "] " & "Add COLUMN [" & FieldName & "] " & DataType_2_Jet40SQL(FieldType) & ";"
        ' Issue_NonQuery_Command returns False instead of throwing. An existing column is skipped
        ' quietly, and the index step still runs.
        Issue_NonQuery_Command(CN, SQL)
        ' DoEvents pumps window messages, so UI event handlers can run between the DDL steps.
        Application.DoEvents()

        If CreateIndex Then
            SQL = "CREATE INDEX [IX_" & FieldName & "] ON [" & TableName & "] ([" & FieldName & "])"
            Issue_NonQuery_Command(CN, SQL)
            Application.DoEvents()
        End If

    End Sub
    Private Function DataType_2_Jet40SQL(ByVal FieldType As OleDbType) As String
        Return DataType_2_Jet40SQL(FieldType, 0)
    End Function
    Private Function DataType_2_Jet40SQL(ByVal FieldType As OleDbType, ByVal TextFieldSize As Short) As String
        ' This function returns the string used to append a table with the new column in
        ' the ALTER DDL for a Jet 4.0 Database.
        ' This function makes the large assumption that ONE default value works for a given
        ' DataType, which may or may not be the case.
        ' This DataType_2_SQL mapping from ADO to Jet databases is most often very direct.
        ' Some other DB's map much less directly due chiefly to vagaries in the implementation.
        ' In this Jet case, the data_type is sent literally into the SQL but in some cases
        ' might need mapping.
        ' Throw exceptions on issues rather than hiding problems in here.
        Dim SQL As String
        Select Case FieldType
            Case OleDbType.Boolean
                SQL = "BIT"
            Case OleDbType.TinyInt
                SQL = "BYTE"
            Case OleDbType.SmallInt
                SQL = "SHORT"
            Case OleDbType.Integer
                SQL = "LONG"
            Case OleDbType.Single
                SQL = "SINGLE"
            Case OleDbType.Double
                SQL = "DOUBLE"
            Case OleDbType.Decimal
                SQL = "DECIMAL"
            Case OleDbType.Currency
                SQL = "CURRENCY"
            Case OleDbType.Date
                SQL = "DATETIME"
            Case OleDbType.Guid
                SQL = "GUID"
            Case OleDbType.Char, OleDbType.VarChar, OleDbType.VarWChar, OleDbType.WChar
                ' Text sizes are clamped to 1 to 255, and 0 or less means 50. For example, 0 gives
                ' TEXT (50) and 300 gives TEXT (255).
                If TextFieldSize < 1 Then TextFieldSize = 50
                If TextFieldSize > 255 Then TextFieldSize = 255
                SQL = "TEXT (" & CStr(TextFieldSize) & ") WITH COMPRESSION "
            Case OleDbType.LongVarWChar, OleDbType.LongVarChar
                SQL = "LONGTEXT WITH COMPRESSION "
            Case OleDbType.LongVarBinary
                SQL = "LONGBINARY "
        End Select

        ' Every result ends in exactly one space, so callers can append to it directly. A type not
        ' listed leaves SQL as Nothing, and Trim then throws.
        Return SQL.Trim & " "

    End Function
    Public Function Issue_NonQuery_Command(ByRef CN As OleDbConnection, ByVal SQL As String) As Boolean
        Dim Cmd As OleDbCommand
        Dim ConnectionWasAlreadyOpen As Boolean

        If CN Is Nothing Then Return False
        ' The connection is opened and closed only if the caller passed it closed. A connection
        ' that was already open is left open.
        ConnectionWasAlreadyOpen = CN.State = ConnectionState.Open
        Try
            Cmd = New OleDbCommand(SQL, CN)
            If Not ConnectionWasAlreadyOpen Then CN.Open()
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' Any error, including a failed Open, is reported only as False.
            Return False
        Finally
            If Not ConnectionWasAlreadyOpen Then CN.Close()
        End Try
    End Function
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, ByVal OptionValue As Boolean, ByVal StationSpecific As Boolean) As Boolean
        ' In VB, CInt(True) is -1 and CInt(False) is 0, so a set flag is stored as -1.
        Return SetFlagTableOption(Category, FlagName, CInt(OptionValue), StationSpecific)
    End Function
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, ByVal OptionValue As Integer, ByVal StationSpecific As Boolean) As Boolean
        Dim OLECN As New OleDbConnection(Connect_Jet40(AddBackslash(DATA_PATH) & "mogowin.mdb"))
        Dim bResult As Boolean
        Dim SQL As String


        ' Only Category is trimmed. FlagName is used exactly as given.
        Category = Category.Trim

        If StationSpecific Then
            ' Appending the station ID gives each station its own row for the same flag.
            FlagName &= StnID()
        End If
        ' first delete old record with CatID and FlagName
        ' make certain keys are not corrupted by key-injection attack
        Try
            Dim sqlCategory As String = Replace(Category, "'", "''")
            Dim sqlFlagName As String = Replace(FlagName, "'", "''")
            ' An empty category matches rows whose FlaCat is either '' or NULL.
            If Category = "" Then
                SQL = "DELETE * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam='" & sqlFlagName & "'));"
            Else
                SQL = "DELETE * FROM FlagTable WHERE  ((FlaCat='" & sqlCategory & "') AND (FlaNam='" & sqlFlagName & "'));"
            End If
            ' Delete and insert are separate commands. If the insert fails, the old row is already
            ' gone, and only the insert result is returned.
            bResult = Issue_NonQuery_Command(OLECN, SQL)

            ' insert new value into flag table
            SQL = "INSERT INTO FlagTable " & _
                 "(OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) " & _
                 "VALUES " & _
                 "(-1, '" & sqlCategory & "', '" & sqlFlagName & "', " & OptionValue & ", NULL);"
            bResult = Issue_NonQuery_Command(OLECN, SQL)

        Catch ex As Exception
            ' don't much care if it doesn't take!
            bResult = False
        Finally
            ' OLECN starts closed, so each command opened and closed it. Closing a closed
            ' connection does nothing.
            OLECN.Close()
        End Try
        Return bResult

    End Function

    ''' <summary>
    ''' Text values go into FlaMem with FlaFla set to 0. Delete and insert behave as in the Integer
    ''' overload.
    ''' </summary>
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, ByVal OptionValue As String, ByVal StationSpecific As Boolean) As Boolean
        Dim OLECN As New OleDbConnection(Connect_Jet40(AddBackslash(DATA_PATH) & "mogowin.mdb"))
        Dim bResult As Boolean
        Dim SQL As String

        Category = Category.Trim

        If StationSpecific Then
            FlagName &= StnID()
        End If
        ' first delete old record with CatID and FlagName
        ' make certain keys are not corrupted by key-injection attack
        Try
            Dim sqlCategory As String = Replace(Category, "'", "''")
            Dim sqlFlagName As String = Replace(FlagName, "'", "''")
            Dim sqlOptionValue As String = Replace(OptionValue, "'", "''")
            If Category = "" Then
                SQL = "DELETE * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam='" & sqlFlagName & "'));"
            Else
                SQL = "DELETE * FROM FlagTable WHERE  ((FlaCat='" & sqlCategory & "') AND (FlaNam='" & sqlFlagName & "'));"
            End If
            bResult = Issue_NonQuery_Command(OLECN, SQL)

            ' insert new value into flag table
            SQL = "INSERT INTO FlagTable " & _
                 "(OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) " & _
                 "VALUES " & _
                 "(-1, '" & sqlCategory & "', '" & sqlFlagName & "', 0, '" & sqlOptionValue & "');"
            bResult = Issue_NonQuery_Command(OLECN, SQL)

        Catch ex As Exception
            ' don't much care if it doesn't take!
            bResult = False
        Finally
            OLECN.Close()
        End Try
        Return bResult

    End Function

    ''' <summary>
    ''' Each quote is spliced in as a Chr call. For example, O'Neil becomes 'O'+Chr(39)+'Neil'.
    ''' Nothing as input throws.
    ''' </summary>
    Public Function String_to_SQL(ByVal Inp As String) As String
        ' encapsulates SQL Quotes in the input string
        ' warning, in some DB servers returnes with single quotes to encapsulate SQL...
        Dim sb As New System.Text.StringBuilder(Inp, Inp.Length * 2)
        ' first pass, replace embedded SINGLE-quotes
        sb.Replace("'"c.ToString, "'+Chr(39)+'")
        ' second pass, replace embedded DOUBLE-quotes
        sb.Replace(""""c.ToString, "'+Chr(34)+'")
        Return "'" & sb.ToString & "'"
    End Function
End Module
End Namespace
