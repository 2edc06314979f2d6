' Keeps data-binding settings in protected fields behind overridable properties that implement
' IDataBoundForm, so a derived form can override a property or write the field directly. On load,
' on Windows XP or later, it walks every nested control and hands button-style controls to the
' system renderer. LockWindow sends the Windows redraw message straight to the default window
' procedure. SetCursor sets both the form's cursor and the current pointer.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports WELROVO.Windows.Data

Namespace UI
''' <summary>
''' Base of the family's windows: the data settings that DataBoundControlUtilities.LoadDBForm and
''' SaveDBForm read, the shared small image list (images in UI.ImageIndexes order), a redraw lock
''' and a cursor helper.
''' </summary>
Public Class BaseForm
    Inherits System.Windows.Forms.Form
    Implements IDataBoundForm

#Region "DBFields"

    ''' <summary>
    ''' Empty until a derived form or the designer sets it; the properties do not check their
    ''' values.
    ''' </summary>
    Protected _DBKeyColumn As String = ""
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
    ''' Starts at 0, and the designer treats 0 as the default, so it writes no value for it.
    ''' </summary>
    Protected _DBKeyValue As Integer
    <Browsable(False), Category("Data Binding"), DefaultValue(0), _
    Description("Specifies the value of identity column of the dataset displayed on this screen")> _
    Public Overridable Property DBKeyValue() As Integer Implements IDataBoundForm.DBKeyValue
        Get
            Return _DBKeyValue
        End Get
        Set(ByVal Value As Integer)
            _DBKeyValue = Value
        End Set
    End Property

    Protected _DBSearchColumn As String = ""
    <Category("Data Binding"), DefaultValue(""), _
    Description("Specifies the name of column uses to locate the dataset displayed on this screen")> _
    Public Overridable Property DBSearchColumn() As String Implements IDataBoundForm.DBSearchColumn
        Get
            Return _DBSearchColumn
        End Get
        Set(ByVal Value As String)
            _DBSearchColumn = Value
        End Set
    End Property

    Protected _DBSearchValue As Integer
    <Category("Data Binding"), DefaultValue(0), _
    Description("Specifies the value of column used to locate the dataset displayed on this screen")> _
    Public Overridable Property DBSearchValue() As Integer Implements IDataBoundForm.DBSearchValue
        Get
            Return _DBSearchValue
        End Get
        Set(ByVal Value As Integer)
            _DBSearchValue = Value
        End Set
    End Property

    Protected _DBWhereClause As String = ""
    <Category("Data Binding"), Browsable(False), DefaultValue(""), _
    Description("Specifies a where clause to use instead of the search column")> _
    Public Overridable Property DBWhereClause() As String Implements IDataBoundForm.DBWhereClause
        Get
            Return _DBWhereClause
        End Get
        Set(ByVal Value As String)
            _DBWhereClause = Value
        End Set
    End Property

    Protected _DBSource As String = ""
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
    ''' No default, so this stays Nothing until a caller assigns a connection.
    ''' </summary>
    Protected _DBConnection As OleDbConnection
    <Category("Data Binding"), Browsable(False), _
    Description("Specifies the connection to use for displaying the dataset")> _
    Public Property DBConnection() As OleDbConnection Implements IDataBoundForm.DBConnection
        Get
            Return _DBConnection
        End Get
        Set(ByVal Value As OleDbConnection)
            _DBConnection = Value
        End Set
    End Property

#End Region

#Region "Window helpers"

    ''' <summary>
    ''' The Windows message that turns a window's redrawing off (wParam 0) or on (wParam 1).
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB

    Private _LockWindow As Boolean
    ''' <summary>
    ''' While True the window does not redraw; setting it back to False redraws the window and all
    ''' its children. Before the window has a handle only the value is kept.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property LockWindow() As Boolean
        Get
            Return _LockWindow
        End Get
        Set(ByVal Value As Boolean)
            ' Setting the same value again sends no message and does no extra Refresh.
            If Value = _LockWindow Then Return
            _LockWindow = Value
            If Not Me.IsHandleCreated Then Return
            ' Locking passes wParam 0 and unlocking passes 1; for example, LockWindow = True turns
            ' drawing off.
            Dim Msg As Message = Message.Create(Me.Handle, WM_SETREDRAW, New IntPtr(If(Value, 0, 1)), IntPtr.Zero)
            ' DefWndProc passes the message to the default window procedure, so no WndProc
            ' override in a derived form sees it.
            Me.DefWndProc(Msg)
            ' Turning redraw back on does not repaint by itself, so Refresh redraws the form and
            ' its children at once.
            If Not Value Then Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Shows the given cursor over this window at once, e.g. Cursors.WaitCursor during a long load.
    ''' </summary>
    Public Sub SetCursor(ByVal NewCursor As Cursor)
        ' Me.Cursor stays in effect for this form afterwards.
        Me.Cursor = NewCursor
        ' Cursor.Current changes the pointer now, even before the mouse moves.
        Cursor.Current = NewCursor
    End Sub

#End Region

    ''' <summary>
    ''' ButtonBase covers buttons, check boxes and radio buttons. Only Button captions are trimmed.
    ''' </summary>
    Private Sub RecursivelyFormatForWinXP(ByVal Parent As Control)
        Dim Child As Control
        For Each Child In Parent.Controls
            If TypeOf Child Is ButtonBase Then
                CType(Child, ButtonBase).FlatStyle = FlatStyle.System
                If TypeOf Child Is Button Then Child.Text = Child.Text.Trim()
            End If
            ' The recursion reaches controls inside panels and group boxes at any depth.
            If Child.Controls.Count > 0 Then RecursivelyFormatForWinXP(Child)
        Next Child
    End Sub

    ''' <summary>
    ''' Windows XP (5.1) and later pass the version check; Windows 2000 (5.0) does not.
    ''' </summary>
    Private Sub BaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Windows XP is version 5.1.
        If Environment.OSVersion.Version >= New Version(5, 1) Then RecursivelyFormatForWinXP(Me)
        ' The cursor is reset to the default arrow once the form has loaded.
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
End Namespace
