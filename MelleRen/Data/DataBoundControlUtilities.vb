Imports MelleRen.UI
Namespace Data

Friend Class DataBoundControlUtilities

    ''' <summary>
    ''' Returns False without touching the form when it cannot be bound. A True result does not mean
    ''' a row was found: an empty result leaves every control as it was.
    ''' </summary>
    Public Function LoadDBForm(ByVal WinForm As BaseForm) As Boolean
        Return LoadOrSaveBoundForm(WinForm, True)
    End Function


    ''' <summary>
    ''' Writes the bound controls into the first matching row, or into a new row when DBKeyValue is
    ''' 0 or nothing matched. It then sends only that added or changed row to the database.
    ''' </summary>
    Public Function SaveDBForm(ByVal WinForm As BaseForm) As Boolean
        Return LoadOrSaveBoundForm(WinForm, False)
    End Function

    ''' <summary>
    ''' Load and save share one SELECT. The columns come from the bound controls, the table from
    ''' DBSource, and the filter from DBWhereClause or else the key or search column.
    ''' </summary>
    Private Function LoadOrSaveBoundForm(ByVal WinForm As BaseForm, ByVal bLoadData As Boolean) As Boolean
        If Not TypeOf WinForm Is IDataBoundForm Then
            Return False
        End If

        'Cache the Form Object as IDataBoundForm
        Dim iDBform As IDataBoundForm = WinForm
        'Cache the Database connection object
        Dim dbConnection As OleDb.OleDbConnection = iDBform.DBConnection

        ' Each missing piece the query needs makes the call return False before the connection is
        ' touched.
        If dbConnection Is Nothing Then
            Return False
        End If
        If dbConnection.ConnectionString = "" Then
            Return False
        End If
        If iDBform.DBSource = "" Then
            Return False
        End If

        ' The connection is closed at the end only if it was closed on entry, so a caller that
        ' holds it open keeps it open.
        Dim OpenedHere As Boolean = dbConnection.State = ConnectionState.Closed
        If OpenedHere Then
            dbConnection.Open()
        End If

        Dim strNameOfTable As String = "FROM " & iDBform.DBSource & " "
        Dim strWhere As String = iDBform.DBWhereClause
        Dim strQuery As String
        Dim strCols As String


        ' An explicit where clause wins. Otherwise DBKeyColumn "ID" with DBKeyValue 42 gives
        ' "WHERE ID=42". A key value of 0 falls through to the search column, and with neither set
        ' there is no WHERE and all rows are selected.
        If strWhere = "" Then
            If iDBform.DBKeyColumn <> "" AndAlso iDBform.DBKeyValue <> 0 Then
                strWhere = "WHERE " & iDBform.DBKeyColumn & "=" & CStr(iDBform.DBKeyValue)
            ElseIf iDBform.DBSearchColumn <> "" Then
                strWhere = "WHERE " & iDBform.DBSearchColumn & "=" & CStr(iDBform.DBSearchValue)
            End If
        End If

        'Build the Field List for the query
        strCols = GetDataBoundFields(WinForm.Controls)

        ' GetDataBoundFields leaves a trailing comma, so "Name,City," becomes "Name,City". With no
        ' bound columns the query selects "*".
        strCols = strCols.TrimEnd(","c, " "c)
        If strCols = "" Then
            strCols = "*"
        Else
            ' The search and key columns are appended when missing, so the load can read the key
            ' back and the save can set the search column. The test is a case-insensitive text
            ' search within the whole list.
            If iDBform.DBSearchColumn <> "" AndAlso strCols.ToUpper().IndexOf(iDBform.DBSearchColumn.ToUpper()) < 0 Then
                strCols = strCols + "," + iDBform.DBSearchColumn
            End If
            If iDBform.DBKeyColumn <> "" AndAlso strCols.ToUpper().IndexOf(iDBform.DBKeyColumn.ToUpper()) < 0 Then
                strCols = strCols + "," + iDBform.DBKeyColumn
            End If
        End If

        strCols = "SELECT " & strCols & " "

        ' For example "SELECT Name,City,ID FROM Merchants WHERE ID=42;".
        strQuery = strCols & strNameOfTable & strWhere & ";"

        If bLoadData Then

            Dim theCMD As New System.Data.OleDb.OleDbCommand(strQuery, dbConnection)
            theCMD.CommandType = CommandType.Text

            Dim DR As System.Data.OleDb.OleDbDataReader
            DR = theCMD.ExecuteReader(CommandBehavior.Default)

            ' Only the first row is read. Reading the key back lets a later save update this row
            ' instead of inserting a new one.
            If DR.Read() Then
                LoadDataToBoundFields(WinForm.Controls, DR)
                If iDBform.DBKeyColumn <> "" Then
                    iDBform.DBKeyValue = CType(DR.Item(iDBform.DBKeyColumn), Integer)
                End If
            End If

            DR.Close()
        Else

            Dim dbAdapter As New System.Data.OleDb.OleDbDataAdapter(strQuery, dbConnection)
            ' The command builder derives INSERT and UPDATE commands from this select command.
            dbAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(strQuery, dbConnection)
            dbAdapter.TableMappings.Add(iDBform.DBSource, iDBform.DBSource)

            Dim CommandBuilder As New System.Data.OleDb.OleDbCommandBuilder(dbAdapter)

            Dim theSet As New DataSet
            ' FillSchema brings the source's column types and key, which the builder needs to
            ' generate the UPDATE; Fill then loads the matching rows.
            dbAdapter.FillSchema(theSet, SchemaType.Source, iDBform.DBSource)
            dbAdapter.Fill(theSet, iDBform.DBSource)

            Dim theTable As DataTable = theSet.Tables(iDBform.DBSource)

            Dim newRow As DataRow
            If iDBform.DBKeyValue = 0 OrElse theSet.Tables(iDBform.DBSource).Rows.Count = 0 Then
                newRow = theTable.NewRow()
            Else
                newRow = theTable.Rows(0)
            End If

            If iDBform.DBSearchColumn <> "" Then
                newRow(iDBform.DBSearchColumn) = iDBform.DBSearchValue
            End If

            SaveBoundFieldsToDatabase(WinForm.Controls, newRow)

            ' A row from NewRow stays Detached until it is added. A fetched row is already in the
            ' table.
            If newRow.RowState = DataRowState.Detached Then
                theTable.Rows.Add(newRow)
            End If

            ' Only added or modified rows are passed, so Update issues one INSERT or one UPDATE.
            dbAdapter.Update(theTable.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
        End If

        If OpenedHere Then
            dbConnection.Close()
        End If

        Return True

    End Function

    ''' <summary>
    ''' Recurses depth-first into nested containers such as panels. Each non-empty DBCColumn is
    ''' added with a trailing comma, and duplicates are kept.
    ''' </summary>
    Private Function GetDataBoundFields(ByVal Controls As Control.ControlCollection) As String
        Dim strSQL As String = ""
        for i as integer = 0 to Controls.Count-1
            If TypeOf Controls(i) Is IDataBoundObject Then
                Dim BoundObject As IDataBoundObject = CType(Controls(i), IDataBoundObject)
                If (BoundObject.DBCColumn <> "") Then
                    strSQL = strSQL & BoundObject.DBCColumn & ","
                End If
            End If
            If Controls(i).Controls.Count > 0 Then
                strSQL += GetDataBoundFields(Controls(i).Controls)
            End If
        Next
        Return strSQL
    End Function
    ' Assumes values are coming from the D.B.  Not for use in saving data.
    Private Sub LoadDataToBoundFields(ByVal Controls As Control.ControlCollection, ByVal DR As OleDb.OleDbDataReader)
        ' The reader's columns come from the same control walk, so every DBCColumn read here is in
        ' the result. DBNull is skipped, and such a control keeps its current value.
        Dim strToDB As String = ""
        for i as integer = 0 to Controls.Count-1
            If TypeOf Controls(i) Is IDataBoundObject Then
                Dim BoundObject As IDataBoundObject = CType(Controls(i), IDataBoundObject)
                If (BoundObject.DBCColumn <> "") AndAlso _
                   (Not IsDBNull(DR(BoundObject.DBCColumn))) Then

                    BoundObject.DBCDataValue = DR(BoundObject.DBCColumn)

                End If
            End If
            If Controls(i).Controls.Count > 0 Then
                LoadDataToBoundFields(Controls(i).Controls, DR)
            End If
        Next

    End Sub

    Private Sub SaveBoundFieldsToDatabase(ByVal Controls As Control.ControlCollection, ByVal DR As DataRow)
        ' A control whose DBCDataValue is Nothing leaves its column untouched, but DBNull is
        ' written. For example, an Integer-format box holding "abc" stores DBNull.
        Dim strToDB As String = ""
        for i as integer = 0 to Controls.Count-1
            If TypeOf Controls(i) Is IDataBoundObject Then
                Dim BoundObject As IDataBoundObject = CType(Controls(i), IDataBoundObject)
                If (BoundObject.DBCColumn <> "") Then
                    Dim obj As Object = BoundObject.DBCDataValue
                    If obj IsNot Nothing Then
                        DR(BoundObject.DBCColumn) = obj
                    End If
                End If
            End If
            If Controls(i).Controls.Count > 0 Then
                SaveBoundFieldsToDatabase(Controls(i).Controls, DR)
            End If
        Next
    End Sub

End Class
End Namespace
