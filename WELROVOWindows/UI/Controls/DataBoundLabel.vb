' A Label that meets the single-column binding contract. The column name and source are kept in
' fields. Both the display value and the data value read and write the label's Text, so setting
' either one replaces the other.
Imports System.ComponentModel
Imports WELROVO.Windows.Data

Namespace UI.Controls
Public Class DataBoundLabel
    Inherits Label
    Implements IDataBoundObject

#Region " Declarations "
    Protected _DBCColumn As String = ""
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String = ""
    Protected _DBCDataValue As Object
#End Region

#Region " Public Properties "
    <Description("Specifies the database column displayed by this object"), _
    DefaultValue(""), _
    Category("Data Binding")> _
    Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
        Get
            ' Returns the label's current Text, so after a set this is a String and no longer the
            ' original type.
            Return Text
        End Get
        Set(ByVal Value As Object)
            ' CStr turns the value into text, so setting 42 makes Text "42". A DBNull value cannot
            ' be converted this way and throws InvalidCastException.
            Text = CStr(Value)
        End Set
    End Property

    <Description("Specifies the source of the column displayed by this object"), _
    Category("Data Binding"), _
    DefaultValue("")> _
    Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
        Get
            ' Reads the same Text as DBCDisplayValue, so both values are always identical.
            Return Text
        End Get
        Set(ByVal Value As Object)
            Text = CStr(Value)
        End Set
    End Property
#End Region

End Class
End Namespace
