' Declares what a form implements to describe the record it shows. A key column and value identify
' the record. A search column and value, or a free where clause, locate it. The form also names
' the source of its columns and the OLE DB connection used to read them. The attributes feed the
' designer's property grid, and the grid hides the key value, where clause and connection.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace Data
Public Interface IDataBoundForm

    <Category("Data Binding"), _
    Description("Specifies the name of identity column of the dataset displayed on this screen"), _
    DefaultValue("")> _
    Property DBKeyColumn() As String

    ''' <summary>
    ''' Both value properties are Integer, so a key or search value can only be expressed this way
    ''' when it is an integer.
    ''' </summary>
    <Browsable(False), _
    Category("Data Binding"), _
    Description("Specifies the value of identity column of the dataset displayed on this screen"), _
    DefaultValue(0)> _
    Property DBKeyValue() As Integer

    <DefaultValue(""), _
    Description("Specifies the name of column uses to locate the dataset displayed on this screen"), _
    Category("Data Binding")> _
    Property DBSearchColumn() As String

    <DefaultValue(0), _
    Category("Data Binding"), _
    Description("Specifies the value of column used to locate the dataset displayed on this screen")> _
    Property DBSearchValue() As Integer

    <Browsable(False), _
    Description("Specifies a where clause to use instead of the search column"), _
    DefaultValue(""), _
    Category("Data Binding")> _
    Property DBWhereClause() As String

    <DefaultValue(""), _
    Description("Specifies the source of the columns displayed on this screen"), _
    Category("Data Binding")> _
    Property DBSource() As String

    <Description("Specifies the connection to use for displaying the dataset"), _
    Category("Data Binding"), _
    Browsable(False)> _
    Property DBConnection() As OleDbConnection

End Interface
End Namespace
