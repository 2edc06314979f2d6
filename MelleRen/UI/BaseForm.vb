' A base Windows Form that keeps the data-binding settings of the IDataBoundForm contract: key
' column and value, search column and value, where clause, source and OLE DB connection. The
' properties only store and return values, so derived forms or callers must read and act on them.
' At load, the form may restyle its button controls through a recursive walk of the control tree.
Option Strict On
Option Explicit On 

Imports System.ComponentModel
Imports MelleRen.Data
Imports System.Data

Namespace UI
Friend Class BaseForm
    Inherits System.Windows.Forms.Form
    Implements MelleRen.Data.IDataBoundForm

#Region "DBFields"

    ''' <summary>
    ''' Backing fields are Protected, so derived forms can write them directly and bypass any
    ''' overridden setter.
    ''' </summary>
    Protected _DBKeyColumn As String
    <Category("Data Binding"), DefaultValue(""), _
    Description("Specifies the name of identity column of the dataset displayed on this screen")> _
    Public Overridable Property DBKeyColumn() As String Implements IDataBoundForm.DBKeyColumn
        Get
            Return _DBKeyColumn
        End Get
        Set(ByVal Value As String)
            _DBKeyColumn = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero is the unset state, which matches DefaultValue(0), so the designer does not serialize a
    ''' zero key.
    ''' </summary>
    Protected _DBKeyValue As Integer
    <Category("Data Binding"), DefaultValue(0), _
    Description("Specifies the value of identity column of the dataset displayed on this screen")> _
    Public Overridable Property DBKeyValue() As Integer Implements IDataBoundForm.DBKeyValue
        Get
            Return _DBKeyValue
        End Get
        Set(ByVal Value As Integer)
            _DBKeyValue = Value
        End Set
    End Property

    Protected _DBSearchColumn As String
    <Category("Data Binding"), DefaultValue(""), _
    Description("Specifies the name of the column used to locate the dataset displayed on this screen")> _
    Public Overridable Property DBSearchColumn() As String Implements IDataBoundForm.DBSearchColumn
        Get
            Return _DBSearchColumn
        End Get
        Set(ByVal Value As String)
            _DBSearchColumn = Value
        End Set
    End Property

    ''' <summary>
    ''' This is an Integer like DBSearchValue, so search values that are not numbers cannot be held
    ''' here.
    ''' </summary>
    Protected _DBSearchValue As Integer
    <Category("Data Binding"), DefaultValue(0), _
    Description("Specifies the value of the column used to locate the dataset displayed on this screen")> _
    Public Overridable Property DBSearchValue() As Integer Implements IDataBoundForm.DBSearchValue
        Get
            Return _DBSearchValue
        End Get
        Set(ByVal Value As Integer)
            _DBSearchValue = Value
        End Set
    End Property

    Protected _DBWhereClause As String
    ''' <summary>
    ''' Browsable(False) hides the clause from the property grid, but code can still set it.
    ''' </summary>
    <Category("Data Binding"), Browsable(False), _
    DefaultValue(""), _
    Description("Specifies a where clause to use instead of the search column")> _
    Public Overridable Property DBWhereClause() As String Implements IDataBoundForm.DBWhereClause
        Get
            Return _DBWhereClause
        End Get
        Set(ByVal Value As String)
            _DBWhereClause = Value
        End Set
    End Property

    Protected _DBSource As String
    <Category("Data Binding"), DefaultValue(""), _
    Description("Specifies the source of the columns displayed on this screen")> _
    Public Overridable Property DBSource() As String Implements IDataBoundForm.DBSource
        Get
            Return _DBSource
        End Get
        Set(ByVal Value As String)
            _DBSource = Value
        End Set
    End Property

    ''' <summary>
    ''' The form only holds this reference and never opens, closes or disposes the connection
    ''' itself.
    ''' </summary>
    Protected _DBConnection As OleDb.OleDbConnection
    <Category("Data Binding"), Browsable(False), _
    Description("Specifies the connection to use for displaying the dataset")> _
    Public Property DBConnection() As OleDb.OleDbConnection Implements IDataBoundForm.DBConnection
        Get
            Return _DBConnection
        End Get
        Set(ByVal Value As OleDb.OleDbConnection)
            _DBConnection = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Walks depth first: each child is checked, then the walk descends into any child that has
    ''' controls of its own. A RadioButton inside a GroupBox on the form is therefore reached on the
    ''' nested call.
    ''' </summary>
    Private Sub RecursivelyFormatForWinXP(ByVal Parent As Control)
        Dim Child As Control
        For Each Child In Parent.Controls
            If TypeOf Child Is ButtonBase Then
                CType(Child, ButtonBase).FlatStyle = FlatStyle.System
                ' Buttons get their caption trimmed, but CheckBox and RadioButton captions are
                ' left unchanged.
                If TypeOf Child Is Button Then Child.Text = Child.Text.Trim()
            End If
            If Child.Controls.Count > 0 Then RecursivelyFormatForWinXP(Child)
        Next Child
    End Sub

    Private Sub BaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restyling happens once, at Load, so controls added after this point keep their original
        ' style.
        If CCAppCode.OS_Is_WinXP_Or_Higher() Then RecursivelyFormatForWinXP(Me)
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
End Namespace
