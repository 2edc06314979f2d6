' A LinkLabel that meets the single-column binding contract in the same way as the plain label.
' Column and source are kept in fields, and both values are held in the control's text. Setting
' either value replaces what the other one returns.
Imports System.ComponentModel
Imports WELROVO.Windows.Data

Namespace UI.Controls
Public Class DataBoundLinkLabel
    Inherits LinkLabel
    Implements IDataBoundObject

#Region " Declarations "
    Protected _DBCColumn As String = ""
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String = ""
    Protected _DBCDataValue As Object
#End Region

#Region " Public Properties "
    <DefaultValue(""), _
    Description("Specifies the database column displayed by this object"), _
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
            ' MyBase.Text skips any override of Text in a derived class, whereas DBCDataValue uses
            ' Text and goes through such an override. In this class both reach the same LinkLabel
            ' text.
            Return MyBase.Text
        End Get

        Set(ByVal Value As Object)
            ' CStr converts the value, so setting a Decimal 3.5 stores "3.5" and a later read
            ' returns that string. DBNull throws InvalidCastException here.
            MyBase.Text = CStr(Value)
        End Set
    End Property

    <Category("Data Binding"), _
    DefaultValue(""), _
    Description("Specifies the source of the column displayed by this object")> _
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
            ' Returns a String, the same text the display value shows.
            Return Text
        End Get
        Set(ByVal Value As Object)
            Text = CStr(Value)
        End Set
    End Property
#End Region

End Class
End Namespace
