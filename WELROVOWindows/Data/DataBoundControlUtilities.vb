' Moves values between a tree of bound child controls and an OLE DB database along two paths. For
' forms that implement IDataBoundForm, a SELECT is built from the DBCColumn of every bound child
' plus the form's source, where clause, key and search settings; it is then either read into the
' children or used to fill a DataSet whose row is written back through a command builder. For
' DataBoundControl panels, the SQL comes from the panel's GetCommandText and is run as a reader, a
' non-query or a DataSet fill. Each entry point opens the connection only when it finds it closed,
' so a connection the caller opened stays in the caller's hands.
Imports WELROVO.Windows.Data
Imports System.Data.OleDb
Imports WELROVO.Windows.UI
Imports WELROVO.CodeModules
Imports System.Windows.Forms

Namespace Data
	Public Class DataBoundControlUtilities

		Public Function LoadDBForm(ByRef WinForm As BaseForm) As Boolean
			Return LoadOrSaveBoundForm(WinForm, True)
		End Function

		Public Function SaveDBForm(ByRef WinForm As BaseForm) As Boolean
			Return LoadOrSaveBoundForm(WinForm, False)
        End Function

        ''' <summary>
        ''' Shared by load and save so both build the same SELECT. It returns False only from the
        ''' early checks. After those checks it returns True whether or not a row was found, and
        ''' database exceptions are not caught here.
        ''' </summary>
        Private Function LoadOrSaveBoundForm(ByRef WinForm As BaseForm, ByVal bLoadData As Boolean) As Boolean
            If Not TypeOf WinForm Is IDataBoundForm Then Return False
            With CType(WinForm, IDataBoundForm)
                Dim DBConn As OleDbConnection = .DBConnection
                If DBConn Is Nothing Then Return False
                If DBConn.ConnectionString = "" Then Return False
                If .DBSource = "" Then Return False
                ' OpenedHere is True when the connection was closed on entry. Only then does this
                ' method open it here and close it at the end, so a connection the caller already
                ' opened stays open.
                Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
                If OpenedHere Then DBConn.Open()

                Dim SQL As String
                Dim SQLSource As String = "FROM " & .DBSource & " "
                Dim SQLFields As String
                Dim SQLWhere As String = .DBWhereClause
                Dim UseSearchParam As Boolean = False
                ' An explicit where clause wins. Otherwise a nonzero key selects by key, with the
                ' value written into the text: DBKeyColumn "ID" and DBKeyValue 42 give "WHERE
                ' ID=42". Failing that, the search column is matched through a ? parameter. With
                ' none of these, SQLWhere stays empty and every row of the source is selected.
                If SQLWhere = "" Then
                    If .DBKeyColumn <> "" AndAlso .DBKeyValue <> 0 Then
                        SQLWhere = "WHERE " & .DBKeyColumn & "=" & .DBKeyValue
                    ElseIf .DBSearchColumn <> "" Then
                        SQLWhere = "WHERE " & .DBSearchColumn & "=?"
                        UseSearchParam = True
                    End If
                End If
                ' GetDataBoundFields leaves a trailing separator, e.g. "NAME,CITY,", which TrimEnd
                ' removes. With no bound columns the query falls back to *.
                SQLFields = GetDataBoundFields(WinForm.Controls)
                SQLFields = SQLFields.TrimEnd(","c, " "c)
                If SQLFields = "" Then
                    SQLFields = "*"
                Else
                    ' The search and key columns are appended so the reader or row always carries
                    ' them. The check matches whole names, so "ID" is still appended when only
                    ' "CUSTOMERID" is listed.
                    If .DBSearchColumn <> "" AndAlso ("," & SQLFields.ToUpper & ",").IndexOf("," & .DBSearchColumn.ToUpper & ",") < 0 Then
                        SQLFields = SQLFields & "," & .DBSearchColumn
                    End If
                    If .DBKeyColumn <> "" AndAlso ("," & SQLFields.ToUpper & ",").IndexOf("," & .DBKeyColumn.ToUpper & ",") < 0 Then
                        SQLFields = SQLFields & "," & .DBKeyColumn
                    End If
                End If
                SQLFields = "SELECT " & SQLFields & " "
                SQL = SQLFields & SQLSource & SQLWhere & ";"
                ' Only the first row is used. After loading, DBKeyValue is refreshed from the key
                ' column, so a form found by its search value learns its key for the next save.
                If bLoadData Then
                    Dim DBCmd As New OleDbCommand(SQL, DBConn)
                    Dim DBReader As OleDbDataReader
                    DBCmd.CommandType = CommandType.Text
                    If UseSearchParam Then DBCmd.Parameters.AddWithValue("SearchValue", .DBSearchValue)
                    DBReader = DBCmd.ExecuteReader
                    If DBReader.Read Then
                        LoadDataToBoundFields(WinForm.Controls, DBReader)
                        If .DBKeyColumn <> "" Then
                            .DBKeyValue = DBReader(.DBKeyColumn)
                        End If
                    End If
                    DBReader.Close()
                Else
                    ' The save path fills a table with the same SELECT. FillSchema loads column
                    ' types and the key, which the OleDbCommandBuilder relies on to generate the
                    ' INSERT and UPDATE statements that Update runs.
                    Dim DBAdapter As New OleDbDataAdapter(SQL, DBConn)
                    Dim DBSet As DataSet
                    DBAdapter.SelectCommand = New OleDbCommand(SQL, DBConn)
                    If UseSearchParam Then DBAdapter.SelectCommand.Parameters.AddWithValue("SearchValue", .DBSearchValue)
                    DBAdapter.TableMappings.Add(.DBSource, .DBSource)
                    Dim DBUpdater As OleDbCommandBuilder = New OleDbCommandBuilder(DBAdapter)
                    DBSet = New DataSet
                    DBAdapter.FillSchema(DBSet, SchemaType.Mapped, .DBSource)
                    DBAdapter.Fill(DBSet, .DBSource)
                    Dim DBTable As DataTable = DBSet.Tables(.DBSource)
                    Dim DBRow As DataRow
                    ' A zero key means a new record, so a fresh row is made even if the search
                    ' filter matched existing rows. Otherwise the first fetched row is edited, or
                    ' a new one is made when nothing matched.
                    If (.DBKeyValue = 0) OrElse (DBSet.Tables(.DBSource).Rows.Count = 0) Then
                        DBRow = DBTable.NewRow
                    Else
                        DBRow = DBTable.Rows(0)
                    End If
                    ' The search value is written into the row itself so that a newly inserted row
                    ' carries it.
                    If .DBSearchColumn <> "" Then DBRow(.DBSearchColumn) = .DBSearchValue
                    SaveBoundFieldsToDatabase(WinForm.Controls, DBRow)
                    ' A row from NewRow stays detached until it is added. Adding it marks it Added
                    ' so that Update inserts it, while an edited fetched row is Modified and gets
                    ' an UPDATE.
                    If DBRow.RowState = DataRowState.Detached Then
                        DBTable.Rows.Add(DBRow)
                    End If
                    ' Only added and modified rows are passed, so unchanged rows produce no
                    ' statements.
                    DBAdapter.Update(DBTable.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                End If

                If OpenedHere Then DBConn.Close()
            End With
            Return True
        End Function

        ''' <summary>
        ''' Walks the control tree depth first, appending each bound child's column followed by a
        ''' comma. Nested containers are searched too, so columns from panels inside the form are
        ''' included. Duplicate column names are not removed.
        ''' </summary>
        Private Function GetDataBoundFields(ByRef Controls As Control.ControlCollection) As String
            Dim SQLDBC As IDataBoundObject
            Dim I As Integer
            Dim SQLFields As String = ""
            For I = 0 To Controls.Count - 1
                If TypeOf Controls(I) Is IDataBoundObject Then
                    SQLDBC = CType(Controls(I), IDataBoundObject)
                    If SQLDBC.DBCColumn <> "" Then
                        SQLFields = SQLFields & SQLDBC.DBCColumn & ","
                    End If
                End If
                If Controls(I).Controls.Count > 0 Then
                    SQLFields = SQLFields & GetDataBoundFields(Controls(I).Controls)
                End If
            Next
            Return SQLFields
        End Function

        ''' <summary>
        ''' Copies each bound child's value from the current reader row by column name, passing the
        ''' same reader into nested containers. For text boxes bound to string columns, MaxLength is
        ''' set from the schema's ColumnSize so typing cannot exceed the column width. A failure for
        ''' one control, such as a column missing from the query, is swallowed and the walk goes on.
        ''' </summary>
        Private Sub LoadDataToBoundFields(ByRef Controls As Control.ControlCollection, ByVal DR As OleDbDataReader)
            Dim DBC As IDataBoundObject
            Dim DataRow As DataRow
            Dim DataTable As DataTable
            Dim I As Integer
            Dim SQLFields As String = ""
            DataTable = DR.GetSchemaTable
            For I = 0 To Controls.Count - 1
                If TypeOf Controls(I) Is IDataBoundObject Then
                    DBC = CType(Controls(I), IDataBoundObject)
                    If DBC.DBCColumn <> "" Then
                        Try
                            DBC.DBCDataValue = DR(DBC.DBCColumn)
                            If TypeOf Controls(I) Is TextBoxBase Then
                                DataRow = DataTable.Rows(DR.GetOrdinal(DBC.DBCColumn))
                                If DataRow("DataType").ToString = "System.String" Then
                                    Dim TB As TextBoxBase
                                    TB = CType(Controls(I), TextBoxBase)
                                    TB.MaxLength = DataRow("ColumnSize")
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
                If Controls(I).Controls.Count > 0 Then
                    LoadDataToBoundFields(Controls(I).Controls, DR)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Sets every bound child's value to an empty string throughout nested containers. Controls
        ''' with no column are left unchanged.
        ''' </summary>
        Public Sub ClearBoundFields(ByRef Controls As Control.ControlCollection)
            Dim DBC As IDataBoundObject
            Dim I As Integer
            Dim SQLFields As String = ""

            For I = 0 To Controls.Count - 1
                If TypeOf Controls(I) Is IDataBoundObject Then
                    DBC = CType(Controls(I), IDataBoundObject)
                    If DBC.DBCColumn <> "" Then
                        DBC.DBCDataValue = ""
                    End If
                End If
                If Controls(I).Controls.Count > 0 Then
                    ClearBoundFields(Controls(I).Controls)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Writes each bound child's value into the row's matching column, nested containers
        ''' included. A Nothing value leaves the column as it was, so an existing value is kept or a
        ''' new row keeps its default. A column absent from the row raises an exception, which stops
        ''' the save.
        ''' </summary>
        Private Sub SaveBoundFieldsToDatabase(ByRef Controls As Control.ControlCollection, ByRef DR As DataRow)
            Dim DBC As IDataBoundObject
            Dim I As Integer
            Dim SQLFields As String = ""
            Dim ColVal As Object

            For I = 0 To Controls.Count - 1
                If TypeOf Controls(I) Is IDataBoundObject Then
                    DBC = CType(Controls(I), IDataBoundObject)
                    If DBC.DBCColumn <> "" Then
                        ColVal = DBC.DBCDataValue
                        If ColVal IsNot Nothing Then
                            DR(DBC.DBCColumn) = ColVal
                        End If
                    End If
                End If
                If Controls(I).Controls.Count > 0 Then
                    SaveBoundFieldsToDatabase(Controls(I).Controls, DR)
                End If
                'Very important so the data value is correctly calculated.
                Application.DoEvents()
            Next
        End Sub

		''' <summary>
		''' Runs the panel's read command and loads the first row into its bound children. It needs
		''' Read in SupportedOps and a nonempty command, and returns True only when a row was read.
		''' </summary>
		Public Function DataBoundControl_Read(ByRef dbcUserControl As DataBoundControl) As Boolean
            If (dbcUserControl.SupportedOps And CRUD_OPS.READ) = 0 Then Return False
            Dim SQL As String = dbcUserControl.GetCommandText(CRUD_OPS.READ)
			If SQL = "" Then Return False
			Dim DBConn As OleDbConnection = dbcUserControl.Connection
            If DBConn Is Nothing Then Return False
            If DBConn.ConnectionString = "" Then Return False
            Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
            If OpenedHere Then DBConn.Open()

            Dim DBCmd As New OleDbCommand(SQL, DBConn)
            Dim DBReader As OleDbDataReader = Nothing
            DBCmd.CommandType = CommandType.Text

            ' When this method opened the connection, the reader is created with CloseConnection,
            ' so closing it in Finally also closes the connection. The second Finally check covers
            ' a failure before any reader existed.
            Try
                If OpenedHere Then
                    DBReader = DBCmd.ExecuteReader(CommandBehavior.CloseConnection)
                Else
                    DBReader = DBCmd.ExecuteReader
                End If
                If DBReader.Read Then
                    LoadDataToBoundFields(dbcUserControl.Controls, DBReader)
                    Return True
                End If
            Catch ex As Exception
                ' Errors are swallowed and reported only as False.
                Return False
            Finally
                If DBReader IsNot Nothing Then DBReader.Close()
                If DBReader Is Nothing AndAlso OpenedHere Then DBConn.Close()
            End Try
            Return False
		End Function

		''' <summary>
		''' Runs the panel's update command as a non-query. Every "##" in the text becomes NULL
		''' first, so "SET NOTE=##" becomes "SET NOTE=NULL". True means at least one row was
		''' affected. Zero rows or an error give False, and an error is also shown to the user.
		''' </summary>
		Public Function DataBoundControl_Update(ByRef dbcUserControl As DataBoundControl) As Boolean
            If (dbcUserControl.SupportedOps And CRUD_OPS.UPDATE) = 0 Then Return False
            Dim SQL As String = dbcUserControl.GetCommandText(CRUD_OPS.UPDATE)
            If SQL = "" Then Return False
            SQL = SQL.Replace("##", "NULL")
			Dim DBConn As OleDbConnection = dbcUserControl.Connection
            If DBConn Is Nothing Then Return False
            If DBConn.ConnectionString = "" Then Return False

            Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
            Try
                If OpenedHere Then DBConn.Open()
                Dim DBCmd As New OleDbCommand(SQL, DBConn)
                DBCmd.CommandType = CommandType.Text
                Return (DBCmd.ExecuteNonQuery <> 0)
            Catch ex As Exception
                StandardCode.DisplayErrorMessage(ex)
            Finally
                If OpenedHere Then DBConn.Close()
            End Try
            Return False
		End Function

		''' <summary>
		''' Same pattern as the update, but with the create command and no ## replacement. A base
		''' DataBoundControl returns "" for Create, so only panels that override GetCommandText and
		''' include Create in SupportedOps get past the checks.
		''' </summary>
		Public Function DataBoundControl_Create(ByRef dbcUserControl As DataBoundControl) As Boolean
            If (dbcUserControl.SupportedOps And CRUD_OPS.CREATE) = 0 Then Return False
            Dim SQL As String = dbcUserControl.GetCommandText(CRUD_OPS.CREATE)
            If SQL = "" Then Return False
            Dim DBConn As OleDbConnection = dbcUserControl.Connection
            If DBConn Is Nothing Then Return False
            If DBConn.ConnectionString = "" Then Return False

            Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
            Try
                If OpenedHere Then DBConn.Open()
                Dim DBCmd As New OleDbCommand(SQL, DBConn)
                DBCmd.CommandType = CommandType.Text
                Return (DBCmd.ExecuteNonQuery <> 0)
            Catch ex As Exception
                StandardCode.DisplayErrorMessage(ex)
            Finally
                If OpenedHere Then DBConn.Close()
            End Try
            Return False
		End Function

		''' <summary>
		''' Fills a new DataSet with every result table of the read command and hands it to the
		''' caller. Nothing means either a check or the fill failed.
		''' </summary>
		Public Function DataBoundControl_ReadDataSet(ByRef dbcUserControl As DataBoundControl) As DataSet
            If (dbcUserControl.SupportedOps And CRUD_OPS.READ) = 0 Then Return Nothing
            Dim SQL As String = dbcUserControl.GetCommandText(CRUD_OPS.READ)
			If SQL = "" Then Return Nothing
			Dim DBConn As OleDbConnection = dbcUserControl.Connection
            If DBConn Is Nothing Then Return Nothing
            If DBConn.ConnectionString = "" Then Return Nothing
            Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
            If OpenedHere Then DBConn.Open()

            Dim DBCmd As New OleDbCommand(SQL, DBConn)
			DBCmd.CommandType = CommandType.Text
			Dim DBAdapter As New OleDbDataAdapter(DBCmd)
			Dim DBSet As New DataSet
            Try
                ' A fill error gives Nothing, as the other failures do, rather than an empty or
                ' partly filled DataSet.
                DBAdapter.Fill(DBSet)
            Catch ex As Exception
                DBSet = Nothing
            End Try
            If OpenedHere Then DBConn.Close()
            Return DBSet
		End Function

		''' <summary>
		''' Unlike the other read entry points, this one does not check SupportedOps.
		''' </summary>
		Public Function DataBoundControl_ReadDataReader(ByRef dbcUserControl As DataBoundControl) As OleDbDataReader
            Return DataBoundControl_GetDataReader(dbcUserControl, dbcUserControl.GetCommandText(CRUD_OPS.READ))
		End Function

		''' <summary>
		''' Runs the given SQL on the panel's connection and returns the open reader, which the
		''' caller must close. If the connection was closed on entry, the reader owns it through
		''' CloseConnection, and closing the reader closes the connection. Otherwise the connection
		''' stays open after the reader closes. Exceptions propagate to the caller.
		''' </summary>
		Public Function DataBoundControl_GetDataReader(ByRef dbcUserControl As DataBoundControl, ByVal SQL As String) As OleDbDataReader
			If SQL = "" Then Return Nothing
			Dim DBConn As OleDbConnection = dbcUserControl.Connection
            If DBConn Is Nothing Then Return Nothing
            If DBConn.ConnectionString = "" Then Return Nothing
            Dim OpenedHere As Boolean = (DBConn.State = ConnectionState.Closed)
            If OpenedHere Then DBConn.Open()

            Dim DBCmd As New OleDbCommand(SQL, DBConn)
			Dim DBReader As OleDbDataReader
			DBCmd.CommandType = CommandType.Text
            If OpenedHere Then
                DBReader = DBCmd.ExecuteReader(CommandBehavior.CloseConnection)
            Else
                DBReader = DBCmd.ExecuteReader
            End If
            Return DBReader
        End Function
    End Class

End Namespace
