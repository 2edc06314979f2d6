' Stand-in for System.Data.OleDb.OleDbType: the members the parts name, with OLE DB's values.
Namespace System.Data.OleDb

    Public Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        [Boolean] = 11
        [Decimal] = 14
        TinyInt = 16
        Guid = 72
        [Char] = 129
        WChar = 130
        VarChar = 200
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
        LongVarBinary = 205
    End Enum

End Namespace
