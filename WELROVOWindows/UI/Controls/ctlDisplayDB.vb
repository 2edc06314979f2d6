Imports WELROVO.Windows.Data

Namespace UI.Controls
Friend Class ctlDisplayDB

    Public Event Clicked As EventHandler
    Public Event LinkClicked As LinkClickedDelegate

#Region "Public Constructors"

    ''' <summary>
    ''' Marks the connection as shared only when one is passed; Nothing keeps the defaults the
    ''' parameterless constructor sets.
    ''' </summary>
    Public Sub New(ByVal Conn As System.Data.OleDb.OleDbConnection)
        Me.New()

        If Conn IsNot Nothing Then
            _Connection = Nothing
            _Connection = Conn
            bSharedConnection = True
        End If

    End Sub

    ''' <summary>
    ''' Creates a new ctlDisplayDB object
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        'Support a transparent background
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        ' Transparent is only accepted because SupportsTransparentBackColor was enabled just
        ' above.
        Me.BackColor = Color.Transparent

        _MinimumSize = New Size(160, 80)

        ' This control only reads records, and only the Clicked event is offered at design time.
        _SupportedOps = CRUD_OPS.READ
        _ExposedEvents = HandledEvents.Clicked


    End Sub

#End Region

#Region "Asynchronous Loading Support"
    'protected bool to indicate the control is loading data
    Dim _LoadingData As Boolean = False
    Protected Property LoadingData() As Boolean
        Get
            Return _LoadingData
        End Get
        Set(ByVal value As Boolean)
            SyncLock Me
                _LoadingData = value
            End SyncLock
        End Set
    End Property

    'protected thread priority for async loading
    Dim _AsyncLoadPriority As Threading.ThreadPriority = Threading.ThreadPriority.BelowNormal
    Protected Property AsyncLoadPriority() As Threading.ThreadPriority
        Get
            Return _AsyncLoadPriority
        End Get
        Set(ByVal value As Threading.ThreadPriority)
            SyncLock Me
                _AsyncLoadPriority = value
            End SyncLock
        End Set
    End Property
#End Region


#Region "Common Designer Properties"
    ' contains enumerated types that represent 
    ' those events that are handled 
    ' at the designer time
    Protected _ExposedEvents As HandledEvents
    Public ReadOnly Property ExposedEvents() As HandledEvents
        Get
            Return _ExposedEvents
        End Get
    End Property

    'protected min size to be enforced for the control
    Protected _MinimumSize As System.Drawing.Size
    Public Overridable ReadOnly Property MinimumSize() As System.Drawing.Size
        Get
            Return _MinimumSize
        End Get
    End Property
#End Region

#Region "Public Properties"

    Dim _PageTitle As String = ""
    ''' <summary>
    ''' Sets or returns the title of the current page
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), _
     System.ComponentModel.Description("Sets or returns the title of the current page"), _
     System.ComponentModel.DefaultValue("")> _
    Public Overridable Property PageTitle() As String
        Get
            Return _PageTitle
        End Get
        Set(ByVal Value As String)
            _PageTitle = Value
        End Set
    End Property

    Dim _PageSubTitle As String = ""
    ''' <summary>
    ''' Sets or returns the sub-title of the current page
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), _
     System.ComponentModel.Description("Sets or returns the sub-title of the current page"), _
     System.ComponentModel.DefaultValue("")> _
    Public Overridable Property PageSubTitle() As String
        Get
            Return _PageSubTitle
        End Get
        Set(ByVal Value As String)
            _PageSubTitle = Value
        End Set
    End Property


#End Region

#Region "Public Functions"
    Public Overridable Function DisplayData(ByVal RecordID As Integer, ByVal DataLocation As String) As Boolean
        ' Returns False without loading while another load is running, the same result as a failed
        ' load.
        If LoadingData Then Return False

        Dim bloaded As Boolean = False

        ' The flag blocks clicks and further loads until LoadData returns.
        LoadingData() = True

        MyBase.DataLocation = DataLocation
        MyBase.RecordID = RecordID

        bloaded = LoadData(RecordID)

        LoadingData() = False

        Return bloaded
    End Function

    ''' <summary>
    ''' Display information asynchrously for the given record
    ''' </summary>
    ''' <param name="RecordID">The record ID to display data for</param>
    ''' <remarks>Creates a background thread to handle loading data and binding fields</remarks>
    Public Overridable Sub DisplayDataAsync(ByVal RecordID As Integer, ByVal DataLocation As String)
        ' A request made while data is loading is dropped with no result.
        If LoadingData Then Exit Sub
        Dim cDBUtils As New WELROVO.Windows.Data.DataBoundControlUtilities
        With cDBUtils
            Dim ct As Threading.Thread

            ' Clears the fields first so values from the previous record are not shown while the
            ' new one loads.
            .ClearBoundFields(Me.Controls)

            ' The thread procedure takes no arguments, so the record and location must be set
            ' before Start.
            MyBase.DataLocation = DataLocation
            MyBase.RecordID = RecordID

            ct = New Threading.Thread(Sub()
                                          LoadDataAsyncProc()
                                          LoadingData = False
                                      End Sub)
            With ct
                ' A background thread does not keep the application running after the forms close.
                .IsBackground = True
                ' For example, a control named "ctlDisplayDB1" gives a thread named
                ' "ctlDisplayDB1Read".
                ct.Name = String.Concat(Me.Name, "Read")
                ' The priority is read at start, so later changes do not affect a thread already
                ' running.
                .Priority = AsyncLoadPriority
                ' Set before Start, so a second call made while this load runs is dropped.
                LoadingData = True
                .Start()
            End With 'ct
        End With 'cDBUtils
    End Sub


    Private Sub ctlDisplayDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        FireClicked(sender, e)
    End Sub

#End Region

#Region "Protected Functions"

    'method to raise the clicked event safely
    Protected Sub FireClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        'If the form is loading data then we don't 
        'want to let the user raise the event
        If LoadingData Then Exit Sub

        ' Inside a TaskFrame, handlers receive the frame as sender rather than this control.
        If TypeOf Me.Parent Is WELROVO.Windows.UI.TaskFrame Then
            RaiseEvent Clicked(Me.Parent, e)
        Else
            RaiseEvent Clicked(Me, e)
        End If

    End Sub

    Protected Sub FireLinkClicked(ByVal LinkType As LinkRequestTypes)
        'raise event for explicit link requests
        RaiseEvent LinkClicked(LinkType)

    End Sub

#End Region

End Class
End Namespace
