' A plain holder that implements the data-bound object interface by storing four values in
' protected fields, which subclasses can reach without going through the getters. Each property is
' overridable and reads or writes its field directly, with no checks or conversions. The column
' and the source appear in the designer under a data-binding category. The display value and the
' data value are hidden from the property grid.
Imports System.ComponentModel
Imports MelleRen.Data

Namespace UI.Controls
Friend Class DataBoundItem
    Implements IDataBoundObject

    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String
    Protected _DBCDataValue As Object

    <Category("Data Binding"), _
     Description("Specifies the database column displayed by this object"), _
     DefaultValue("")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this value out of the property grid, so it can only be set in code.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return _DBCDisplayValue
        End Get
        Set(ByVal Value As Object)
            _DBCDisplayValue = Value
        End Set
    End Property

    <Category("Data Binding"), _
     Description("Specifies the source of the column displayed by this object"), _
     DefaultValue("")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the display value, this is hidden from the designer and is only reachable from code.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return _DBCDataValue
        End Get
        Set(ByVal Value As Object)
            _DBCDataValue = Value
        End Set
    End Property

End Class
End Namespace
