' Declares what a single control exposes to bind to one database column: the column and its source
' for designers, plus a display value and a data value that are hidden from the property grid.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Data
Public Interface IDataBoundObject

    <CategoryAttribute("Data Binding"), _
    DefaultValue(""), _
    DescriptionAttribute("Specifies the database column displayed by this object")> _
    Property DBCColumn() As String

    <CategoryAttribute("Data Binding"), _
    DefaultValue(""), _
    DescriptionAttribute("Specifies the source of the column displayed by this object")> _
    Property DBCSource() As String

    <BrowsableAttribute(False)> _
    Property DBCDisplayValue() As Object

    <BrowsableAttribute(False)> _
    Property DBCDataValue() As Object

End Interface
End Namespace
