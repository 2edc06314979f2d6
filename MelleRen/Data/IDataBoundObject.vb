' Declares what a data-bound control exposes: its source and column names appear in the designer
' under Data Binding, while its data and display values stay hidden from the property grid.
Option Strict On
Option Explicit On

Imports System.ComponentModel

Namespace Data

	Friend Interface IDataBoundObject

#Region " Public Properties "

		<Browsable(False)> Property DBCDataValue() As Object
        <Browsable(False)> Property DBCDisplayValue() As Object

        <Category("Data Binding")> _
        <Description("Specifies the source of the column displayed by this object")> _
        <DefaultValue("")> _
        Property DBCSource() As String

        <Category("Data Binding")> _
        <Description("Specifies the database column displayed by this object")> _
        <DefaultValue("")> _
        Property DBCColumn() As String

#End Region

	End Interface

End Namespace
