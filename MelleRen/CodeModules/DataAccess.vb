Imports System.Data.OleDb

Namespace CodeModules
Module DataAccess


#Region "Jet Engine 4.0/ACE Provider Data Access"

    ''' <summary>
    '''   Returns a connection string for the Jet Engine 4.0 database provider.  Assumes the need to
    '''   connect to the local workstations copy of the MOGOWIN.MDB data.
    ''' </summary>
    ''' <returns>Connection string for local MOGOWIN data.</returns>
    ''' <remarks></remarks>
    Public Function Connect_Jet40(ByVal sDatabasePathName As String) As String
        ' The password is loaded only while Romulan.AccessPassword is empty, so later calls reuse
        ' the value already loaded.
        If Romulan.AccessPassword = "" Then Romulan.GetPasswords()
        ' The path goes into the string unchanged. Locking Mode=1 asks Jet for row-level locking.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDatabasePathName & ";Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:SFP=False;Jet OLEDB:Database Password=" & Romulan.AccessPassword
    End Function
    ''' <summary>
    '''   Add a new Column to the specified table, in the given data format.  Can also pass a boolean
    '''   True/False to create an index on the new column.  Cannot create a default value for an added
    '''   column.  Assumes Microsoft Jet 4.0/ACE Provider.
    ''' </summary>
    ''' <param name="CN">Connection to Data</param>
    ''' <param name="TableName">Table to add Column in</param>
    ''' <param name="FieldName">New Field Name</param>
    ''' <param name="FieldType">Data Type for New Field</param>
    ''' <param name="CreateIndex">Create an Index on this Column</param>
    ''' <remarks></remarks>
    Public Sub Add_Jet40_Column(ByVal CN As OleDbConnection, ByVal TableName As String, _
      ByVal FieldName As String, ByVal FieldType As OleDbType, ByVal CreateIndex As Boolean)
        Dim U As Boolean

        ' A failed ALTER, for example when the column already exists, does not raise because
        ' Issue_NonQuery_Command returns False instead. The index step below still runs.
        U = Issue_NonQuery_Command(CN, "ALTER Table [" & TableName & "] Add COLUMN [" & _
          FieldName & "] " & DataType_2_Jet40SQL(FieldType) & ";")
        ' Lets the UI repaint between the two schema statements.
        Application.DoEvents()
        If CreateIndex Then
            ' The index name is always "IX_" followed by the field name, so Phone gives IX_Phone.
            U = Issue_NonQuery_Command(CN, "CREATE INDEX [IX_" & FieldName & "] ON [" & _
              TableName & "] ([" & FieldName & "])")
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Converts an OLE Data Type to Microsoft Jet 4.0, ACE .v12 compatible SQL Create statement.
    ''' </summary>
    ''' <param name="FieldType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DataType_2_Jet40SQL(ByVal FieldType As OleDbType) As String
        ' A text size of 0 makes the two-argument form use its default width of 50 characters.
        Return DataType_2_Jet40SQL(FieldType, 0)
    End Function
    ''' <summary>
    ''' Converts an OLE Data Type to Microsoft Jet 4.0, ACE .v12 compatible SQL Create statement.
    ''' </summary>
    ''' <param name="FieldType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DataType_2_Jet40SQL(ByVal FieldType As OleDbType, ByVal TextFieldSize As Short) As String
        Dim F As String

        ' Any OleDbType not listed here leaves F unset, and F.Trim below then throws. Callers must
        ' pass one of these types.
        Select Case FieldType
            Case OleDbType.Boolean  'Yes/No = 0, -1
                F = "BIT"
            Case OleDbType.TinyInt  'Byte (0-255)
                F = "BYTE"
            Case OleDbType.SmallInt '~+- 32000 numbers
                F = "SHORT"
            Case OleDbType.Integer  '+- 2 BILLION numbers
                F = "LONG"
            Case OleDbType.Single   'SI = +- 340282346638528895986476977768589000000
                F = "SINGLE"
            Case OleDbType.Double   'DI = Very Large numbers
                F = "DOUBLE"
            Case OleDbType.Decimal
                F = "DECIMAL"
            Case OleDbType.Currency 'MI = -922337203685477.5808 <= x <= 922337203685477.5807
                F = "CURRENCY"
            Case OleDbType.Date
                F = "DATETIME"
            Case OleDbType.Guid '16 bytes
                F = "GUID"
            Case OleDbType.Char, OleDbType.VarChar, OleDbType.WChar, OleDbType.VarWChar '1-255 chars
                ' Clamps the width into 1..255, so 0 becomes 50 and 300 becomes 255.
                If TextFieldSize < 1 Then TextFieldSize = 50
                If TextFieldSize > 255 Then TextFieldSize = 255
                F = "TEXT (" & TextFieldSize & ") WITH COMPRESSION "
            Case OleDbType.LongVarWChar, OleDbType.LongVarChar  '2 Billion Characters
                F = "LONGTEXT WITH COMPRESSION "
            Case OleDbType.LongVarBinary 'Upto 2 GB Binary Object
                'Binary Object Real Data Type = LONGBINARY
                F = "LONGBINARY "
        End Select
        ' Trims, then adds one trailing space so the type can be followed directly by another SQL
        ' clause.
        Return F.Trim & " "
    End Function
    ''' <summary>
    ''' Issues a standard SQL query (no returned value).  Returns True for success or False for failure.
    ''' </summary>
    ''' <param name="CN">Connection to the Database with a SQL Command to Issue.</param>
    ''' <param name="SQL">SQL Command to Issue to the Database.</param>
    ''' <returns>True for Success, False for Failure</returns>
    ''' <remarks></remarks>
    Public Function Issue_NonQuery_Command(ByRef CN As OleDbConnection, ByVal SQL As String) As Boolean
        Dim CM As OleDbCommand
        Dim C As Boolean

        If CN Is Nothing Then Return False
        ' Records whether the caller already opened the connection, so that only a connection
        ' opened here is closed again.
        C = CN.State = ConnectionState.Open
        Try
            CM = New OleDbCommand(SQL, CN)
            If Not C Then CN.Open()
            CM.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' Every exception, including a failure to open, is reported as False and not rethrown.
            Return False
        Finally
            If Not C Then CN.Close()
        End Try
    End Function
    ''' <summary>
    ''' mogowin.mdb under DATA_PATH, or under its DT\PR subfolder when it is there only, as
    ''' DataPath_Is_Valid accepts.
    ''' </summary>
    Private Function MogowinPath() As String
        Dim A As String = Shlwapi_Paths.AddBackslash(DATA_PATH) & "mogowin.mdb"
        If Shlwapi_Paths.FileExists(A) Then Return A
        Return Shlwapi_Paths.AddBackslash(DATA_PATH) & "DT\PR\mogowin.mdb"
    End Function
    ''' <summary>
    ''' Sets a Flag Table Option to the given Value and returns a result.  True for success, False for failure.
    ''' </summary>
    ''' <param name="Category">Category Name</param>
    ''' <param name="FlagName">Flag/Option Name</param>
    ''' <param name="OptionValue">Integer Value to Set the Option To</param>
    ''' <param name="StationSpecific">Set a Flag/Option Specifically for This Station?</param>
    ''' <returns>True for Success, False for Failure</returns>
    ''' <remarks></remarks>
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, _
      ByVal OptionValue As Boolean, ByVal StationSpecific As Boolean) As Boolean
        ' CInt(True) is -1 and CInt(False) is 0, the same values Jet uses for Yes/No.
        Return SetFlagTableOption(Category, FlagName, CInt(OptionValue), StationSpecific)
    End Function
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, _
      ByVal OptionValue As Integer, ByVal StationSpecific As Boolean) As Boolean
        ' Each call builds its own connection to mogowin.mdb (see MogowinPath).
        Dim CN As New OleDbConnection(Connect_Jet40(MogowinPath()))
        Dim R As Boolean
        Dim SQL As String

        Category = Category.Trim
        ' Station-specific flags are told apart only by the name suffix: "Backup" on station "12"
        ' is stored as "Backup12". When StnID is empty, the flag is shared.
        If StationSpecific Then FlagName = FlagName & StnID()
        R = False
        Try
            ' With an empty category, rows holding either '' or Null are removed, so a stale row
            ' of either form is replaced.
            If Category = "" Then
                SQL = "DELETE * FROM FlagTable WHERE " & " (((FlaCat='')" & " or (FlaCat Is Null))" & _
                  " AND (FlaNam='" & Replace(FlagName, "'", "''") & "'));"
            Else
                SQL = "DELETE * FROM FlagTable WHERE " & " ((FlaCat='" & Replace(Category, "'", "''") & "')" & _
                  " AND (FlaNam='" & Replace(FlagName, "'", "''") & "'));"
            End If
            ' Delete followed by insert keeps one row per category and name. The delete result is
            ' overwritten, so only the insert result is returned.
            R = Issue_NonQuery_Command(CN, SQL)
            ' OffLocID is always -1. The integer goes in FlaFla and FlaMem is Null.
            SQL = "INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (" & _
              "-1, '" & Replace(Category, "'", "''") & "', '" & Replace(FlagName, "'", "''") & "', " & OptionValue & ", NULL" & ");"
            R = Issue_NonQuery_Command(CN, SQL)
            Return R
        Catch ex As Exception
            Return False
        Finally
            ' The helper already closed the connection it opened; calling Close again on a closed
            ' connection does nothing.
            CN.Close()
            Application.DoEvents()
        End Try
    End Function
    ''' <summary>
    ''' Sets a Flag Table Option to the given Value and returns a result.  True for success, False for failure.
    ''' </summary>
    ''' <param name="Category">Category Name</param>
    ''' <param name="FlagName">Flag/Option Name</param>
    ''' <param name="OptionValue">String Value to Set the Option To</param>
    ''' <param name="StationSpecific">Set a Flag/Option Specifically for This Station?</param>
    ''' <returns>True for Success, False for Failure</returns>
    ''' <remarks></remarks>
    Public Function SetFlagTableOption(ByVal Category As String, ByVal FlagName As String, _
      ByVal OptionValue As String, ByVal StationSpecific As Boolean) As Boolean
        Dim CN As New OleDbConnection(Connect_Jet40(MogowinPath()))
        Dim R As Boolean
        Dim SQL As String

        Category = Category.Trim
        If StationSpecific Then FlagName = FlagName & StnID()
        R = False
        Try
            If Category = "" Then
                SQL = "DELETE * FROM FlagTable WHERE " & " (((FlaCat='')" & " or (FlaCat Is Null))" & _
                  " AND (FlaNam='" & Replace(FlagName, "'", "''") & "'));"
            Else
                SQL = "DELETE * FROM FlagTable WHERE " & " ((FlaCat='" & Replace(Category, "'", "''") & "')" & _
                  " AND (FlaNam='" & Replace(FlagName, "'", "''") & "'));"
            End If
            R = Issue_NonQuery_Command(CN, SQL)
            ' Text options keep FlaFla at 0 and store the value in FlaMem.
            SQL = "INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) VALUES (" & _
              "-1, '" & Replace(Category, "'", "''") & "', '" & Replace(FlagName, "'", "''") & "', 0, '" & Replace(OptionValue, "'", "''") & "');"
            R = Issue_NonQuery_Command(CN, SQL)
            Return R
        Catch ex As Exception
            Return False
        Finally
            CN.Close()
            Application.DoEvents()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns the Workstation Name from the USER Environment Variables Collection.
    ''' </summary>
    ''' <returns>Workstation Name</returns>
    ''' <remarks></remarks>
    Public Function StnID() As String
        Dim F As Boolean
        Dim S As String
        Dim I As Integer
        Dim C As String

        ' Environ(I) returns "NAME=value" for the I-th variable and "" past the last one, which is
        ' what ends the scan.
        S = "" : F = False : I = 1
        C = Environ(I)
        Do Until Len(C) = 0
            ' The name match ignores case.
            If Left(C, 8).ToUpper = "STATION=" Then
                F = True : Exit Do
            End If
            I = I + 1 : C = Environ(I)
        Loop
        If F Then S = Environ("STATION")
        ' Falls back to the "Station ID" registry value. When that value is missing, an empty
        ' value is written back.
        If S = "" Then
            S = GetKeyValueFromRoot("SOFTWARE\WELROVO, Inc.\WELROVO Windows", "Station ID", "")
        End If
        Return S
    End Function
    ''' <summary>
    ''' Replaces The Single Quotation Mark with Chr(39), and converts data into SQL Compatible Strings.
    ''' </summary>
    ''' <param name="Inp">String to Convert to SQL Compatible Strings</param>
    ''' <returns>Converted String</returns>
    ''' <remarks></remarks>
    Public Function String_to_SQL(ByVal Inp As String) As String
        ' The result is a Jet expression, not a plain literal: O'Brien becomes
        ' 'O'+Chr(39)+'Brien'.
        Inp = Inp.Replace("'", "'" & "+" & "Chr(39)" & "+" & "'")
        Inp = Inp.Replace("""", "'" & "+" & "Chr(34)" & "+" & "'")
        Return "'" & Inp & "'"
    End Function

End Module
End Namespace
