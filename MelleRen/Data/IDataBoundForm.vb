Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.OleDb

Namespace Data

    ' This contains the properties that a form can use to specify what data it will display.
	Friend Interface IDataBoundForm

#Region " Public Properties "

        ' Specifies the name of identity column of the dataset displayed on this screen
		<Category("Data Binding")> _
		<Description("Specifies the name of identity column of the dataset displayed on this screen")> _
		<DefaultValue("")> _
		Property DBKeyColumn() As String

        ' Specifies the value of identity column of the dataset displayed on this screen
        <Category("Data Binding")> _
		<Description("Specifies the value of identity column of the dataset displayed on this screen")> _
		<DefaultValue(0)> _
		<Browsable(False)> _
		Property DBKeyValue() As Integer

        ' Specifies the name of column uses to locate the dataset displayed on this screen
		<Category("Data Binding")> _
		<Description("Specifies the name of column uses to locate the dataset displayed on this screen")> _
		<DefaultValue("")> _
		Property DBSearchColumn() As String

        ' Specifies the value of column used to locate the dataset displayed on this screen
		<Category("Data Binding")> _
		<Description("Specifies the value of column used to locate the dataset displayed on this screen")> _
		<DefaultValue(0)> _
		Property DBSearchValue() As Integer

        ' Specifies a where clause to use instead of the search column
        <Category("Data Binding")> _
		<Description("Specifies a where clause to use instead of the search column")> _
		<DefaultValue("")> _
		<Browsable(False)> _
		Property DBWhereClause() As String

        ' Specifies the source of the columns displayed on this screen
		<Category("Data Binding")> _
		<Description("Specifies the source of the columns displayed on this screen")> _
		<DefaultValue("")> _
		Property DBSource() As String

        ' Specifies the connection to use for displaying the dataset
        <Category("Data Binding")> _
		<Description("Specifies the connection to use for displaying the dataset")> _
		<Browsable(False)> _
		Property DBConnection() As OleDbConnection

#End Region

	End Interface

End Namespace
