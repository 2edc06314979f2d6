' Stand-in for System.Data.OleDb.OleDbDataReader with Microsoft Jet 4.0: reads the SQLite rows
' and hands out the .NET types Jet gives for each declared column type (Date for DATETIME,
' Decimal for CURRENCY, Boolean for BIT/YESNO, Guid for GUID, Integer for LONG and counters);
' columns are found by name without regard to case.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As SqliteDataReader
        Private ReadOnly _closeConnection As OleDbConnection
        Private _kinds As JetSql.Kind()

        Friend Sub New(inner As SqliteDataReader, closeConnection As OleDbConnection)
            _inner = inner
            _closeConnection = closeConnection
        End Sub

        Private Function KindOf(i As Integer) As JetSql.Kind
            If _kinds Is Nothing OrElse _kinds.Length <> _inner.FieldCount Then
                _kinds = Enumerable.Range(0, _inner.FieldCount).Select(Function(n) JetSql.KindOf(_inner.GetDataTypeName(n))).ToArray()
            End If
            Return _kinds(i)
        End Function

        Public Overrides Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            _kinds = Nothing
            Return _inner.NextResult()
        End Function

        Public Overrides Sub Close()
            If _inner.IsClosed Then Return
            _inner.Close()
            If _closeConnection IsNot Nothing Then _closeConnection.Close()
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property VisibleFieldCount As Integer
            Get
                Return _inner.VisibleFieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetOrdinal(name As String) As Integer
            For i = 0 To _inner.FieldCount - 1
                If String.Equals(_inner.GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Dim t = JetSql.ClrType(KindOf(ordinal))
            If t IsNot Nothing Then Return t
            t = _inner.GetFieldType(ordinal)
            Return If(t Is GetType(Long), GetType(Integer), t)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return JetSql.ReadValue(_inner, ordinal, KindOf(ordinal))
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        ' The schema that FillSchema and the command builder read: SQLite's, with Jet's types and
        ' text sizes (TEXT (n) holds n characters, TEXT 255, LONGTEXT/MEMO Jet's memo size).
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t = _inner.GetSchemaTable()
            If t Is Nothing Then Return Nothing
            For Each c As DataColumn In t.Columns
                c.ReadOnly = False
            Next
            For Each row As DataRow In t.Rows
                Dim i = CInt(row("ColumnOrdinal"))
                If i >= FieldCount Then Continue For
                row("DataType") = GetFieldType(i)
                Dim size = JetSql.TextSize(_inner.GetDataTypeName(i))
                If size > 0 Then row("ColumnSize") = size
            Next
            Return t
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me, _closeConnection IsNot Nothing)
        End Function

        ''' <summary>
        ''' These typed getters convert the value with VB conversions, so CInt rounds a Double and
        ''' CStr formats a number. The real reader instead throws InvalidCastException when the
        ''' column holds another type.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(GetString(ordinal))
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

    End Class

End Namespace
