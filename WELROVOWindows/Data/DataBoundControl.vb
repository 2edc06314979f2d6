Imports System.ComponentModel
Imports System.Data.OleDb
Imports WELROVO.CodeModules

Namespace Data
''' <summary>
''' Base of the data-bound panels: a user control whose bound children are read and written through
''' DataBoundControlUtilities with the commands a derived control supplies. Without a shared
''' connection the control uses its own one to DataLocation + DatabaseName() and closes it when
''' disposed; a shared connection belongs to the caller and is left alone.
''' </summary>
Public Class DataBoundControl
    Inherits System.Windows.Forms.UserControl

    Protected _Connection As New OleDbConnection
    ''' <summary>
    ''' True when _Connection was handed in by the caller.
    ''' </summary>
    Protected bSharedConnection As Boolean = False

    <Browsable(False)> _
    Public ReadOnly Property Connection() As OleDbConnection
        Get
            If Not bSharedConnection Then
                If _Connection Is Nothing Then _Connection = New OleDbConnection
                ' The connection string can only change while the connection is closed.
                If _Connection.State = ConnectionState.Closed Then
                    _Connection.ConnectionString = Connect_Jet40(AddBackslash(DataLocation) & DatabaseName())
                End If
            End If
            Return _Connection
        End Get
    End Property

    Protected _SupportedOps As CRUD_OPS = CRUD_OPS.None
    <Browsable(False)> _
    Public ReadOnly Property SupportedOps() As CRUD_OPS
        Get
            Return _SupportedOps
        End Get
    End Property

    Private _DataLocation As String = ""
    ''' <summary>
    ''' The folder of the practice's databases.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DataLocation() As String
        Get
            Return _DataLocation
        End Get
        Set(ByVal Value As String)
            _DataLocation = Value
        End Set
    End Property

    Private _RecordID As Integer
    <Browsable(False)> _
    Public Overridable Property RecordID() As Integer
        Get
            Return _RecordID
        End Get
        Set(ByVal Value As Integer)
            _RecordID = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by derived controls when the user changes a field.
    ''' </summary>
    Protected _NeedToSave As Boolean = False
    <Browsable(False)> _
    Public ReadOnly Property NeedToSave() As Boolean
        Get
            Return _NeedToSave
        End Get
    End Property

    ''' <summary>
    ''' The database file in DataLocation that the control's own connection opens.
    ''' </summary>
    Protected Overridable Function DatabaseName() As String
        Return "MOGOWIN.MDB"
    End Function

    Protected Overridable Function GetReadCommand() As String
        Return ""
    End Function

    Protected Overridable Function GetUpdateCommand() As String
        Return ""
    End Function

    ''' <summary>
    ''' The SQL for an operation; Create (and Delete) give "" unless a derived control overrides
    ''' this.
    ''' </summary>
    Public Overridable Function GetCommandText(ByVal Operation As CRUD_OPS) As String
        Select Case Operation
            Case CRUD_OPS.Read
                Return GetReadCommand()
            Case CRUD_OPS.Update
                Return GetUpdateCommand()
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Fills the bound children from the read command. Afterwards nothing needs saving.
    ''' </summary>
    Protected Overridable Function LoadData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        Dim dbcData As New DataBoundControlUtilities
        LoadData = dbcData.DataBoundControl_Read(Me)
        _NeedToSave = False
    End Function

    ''' <summary>
    ''' Runs the update command; once it has saved, nothing needs saving.
    ''' </summary>
    Protected Overridable Function SaveData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        Dim dbcData As New DataBoundControlUtilities
        SaveData = dbcData.DataBoundControl_Update(Me)
        If SaveData Then _NeedToSave = False
    End Function

    Private Delegate Function RecordHandler(ByVal RecordID As Integer) As Boolean

    ''' <summary>
    ''' Thread body of an asynchronous load of RecordID: the controls are bound on the thread that
    ''' owns them.
    ''' </summary>
    Protected Sub LoadDataAsyncProc()
        RunOnControlThread(AddressOf LoadData)
    End Sub

    ''' <summary>
    ''' Thread body of an asynchronous save of RecordID: the controls are read on the thread that
    ''' owns them.
    ''' </summary>
    Protected Sub SaveDataAsync()
        RunOnControlThread(AddressOf SaveData)
    End Sub

    Private Sub RunOnControlThread(ByVal Work As RecordHandler)
        Try
            If Me.IsDisposed Then Return
            If Me.InvokeRequired Then
                Me.Invoke(Work, New Object() {Me.RecordID})
            Else
                Work(Me.RecordID)
            End If
        Catch ex As Exception
            StandardCode.DisplayErrorMessage(ex)
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not bSharedConnection AndAlso _Connection IsNot Nothing Then
            _Connection.Close()
            _Connection.Dispose()
            _Connection = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
