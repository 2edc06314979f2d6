' Base wizard page for steps that edit data in a Jet database file. Loading raises LoadingData so
' a handler can supply the application ID and encryption key. The key is then pushed into every
' nested SecureTextBox, and the connection is handed to a parent form that implements
' IDataBoundForm. Saving is delegated to a CCAppUtilities helper built with the page. On Load,
' change events on nested editors are hooked so that edits set NeedSave. Validation walks the same
' control tree to decide whether Next is enabled.
Imports System.ComponentModel
Imports MelleRen.UI.Controls
Imports MelleRen.CodeModules
Imports MelleRen.Data
Imports System.Data.OleDb
Imports MelleRen.Data.Helpers

Namespace UI.Wizards.Pages
Friend Class BaseCCAppStep
    Inherits MelleRen.UI.Wizards.BaseWizardPage

    ''' <summary>
    ''' Because the parameters are ByRef, a LoadingData handler writes straight into this page's
    ''' private fields. With several handlers, the last write wins; with none, the fields keep their
    ''' previous values.
    ''' </summary>
    Public Delegate Sub LoadingDataHandler(ByRef ReturnApplicationID As Long, ByRef ReturnEncryptionKey As String)
    Protected Friend Event LoadingData As LoadingDataHandler
    Public Delegate Sub PasswordEnteredHandler(ByVal sPasswordValue As String)
    Protected Friend Event PasswordEntered As PasswordEnteredHandler
    Public Delegate Sub ApplicationIDChangedHandler(ByVal NewID As Long)
    Protected Friend Event ApplicationIDChanged As ApplicationIDChangedHandler

    Private _ApplicationID As Long
    <Browsable(False)> _
    Protected Friend ReadOnly Property ApplicationID() As Long
        Get
            Return _ApplicationID
        End Get
    End Property
    Private _EncryptionKey As String
    <Browsable(False)> _
    Protected ReadOnly Property EncryptionKey() As String
        Get
            Return _EncryptionKey
        End Get
    End Property

    Private _CCUtils As CCAppUtilities
    <Browsable(False)> _
    Protected ReadOnly Property CCUtils() As CCAppUtilities
        Get
            Return _CCUtils
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        _CCUtils = New CCAppUtilities(Me)
    End Sub

    <Browsable(False)> _
    Friend ReadOnly Property CCDatabase() As OleDbConnection
        Get
            ' The connection string is only reassigned while the connection is closed, because
            ' changing it on an open connection throws. DATA_PATH is joined directly to the file
            ' name, so it needs a trailing separator.
            If _CCDatabase.State = ConnectionState.Closed Then
                _CCDatabase.ConnectionString = DataAccess.Connect_Jet40(CCAppCode.DATA_PATH & "CCSetup.mdb")
            End If
            Return _CCDatabase
        End Get
    End Property
    ''' <summary>
    ''' Field initializers run before the constructor body, so CCDatabase never finds this field as
    ''' Nothing.
    ''' </summary>
    Private _CCDatabase As New OleDbConnection

    Protected Sub RaisePasswordEntered(ByVal sPasswordValue As String)
        RaiseEvent PasswordEntered(sPasswordValue)
    End Sub

    Protected Sub RaiseApplicationIDChanged(ByVal NewID As Long)
        RaiseEvent ApplicationIDChanged(NewID)
    End Sub

#Region " Saving/Loading Data "


    <Browsable(False)> _
    Public Overrides ReadOnly Property CanClickNext() As Boolean
        Get
            ' Evaluated on every read. As a side effect, it also recolours the controls and resets
            ' their tooltips.
            Return Check_IsValid(Me.Controls)
        End Get
    End Property


    ''' <summary>
    ''' Recurses into child containers without stopping at the first failure, so every invalid
    ''' control gets marked. For example, two bad fields in different group boxes both turn red. An
    ''' empty collection yields True.
    ''' </summary>
    Private Function Check_IsValid(ByVal Controls As Control.ControlCollection)
        Dim bRetVal As Boolean = True
        Dim iControl As Integer
        For iControl = 0 To Controls.Count - 1
            ' This is a valid control; a hidden one is not checked
            If TypeOf Controls.Item(iControl) Is IFormattedControl Then
                With CType(Controls.Item(iControl), IFormattedControl)
                    ' Resetting hidden or valid controls clears the red mark from a field that was
                    ' fixed since the last check.
                    If Not .Visible OrElse .IsValid Then
                        ToolTip1.SetToolTip(Controls(iControl), "")
                        Controls.Item(iControl).ForeColor = Color.Black
                    Else
                        ToolTip1.SetToolTip(Controls(iControl), .FormatErrorText)
                        Controls.Item(iControl).ForeColor = Color.Red
                        bRetVal = False
                    End If
                End With
            End If
            ' Children are searched for any control that has them, including a formatted control.
            If Controls.Item(iControl).Controls.Count > 0 Then
                If Not (Check_IsValid(Controls.Item(iControl).Controls)) Then
                    bRetVal = False
                End If
            End If
        Next iControl
        Return bRetVal
    End Function


    Public Overrides Function LoadPageData() As Boolean
        ' Get the application ID
        RaiseEvent LoadingData(_ApplicationID, _EncryptionKey)

        SetEncryptionKey(Me.Controls)
        If TypeOf Me.ParentForm Is MelleRen.Data.IDataBoundForm Then
            With CType(Me.ParentForm, MelleRen.Data.IDataBoundForm)
                .DBConnection = Me.CCDatabase
            End With
        End If
        Return MyBase.LoadPageData()
    End Function


    Public Overrides Function SavePageData(ByRef bFromCancelButton As Boolean) As Boolean
        ' The base call runs first; the decision below rests on NeedSave alone.
        MyBase.SavePageData(bFromCancelButton)
        If Not NeedSave Then
            Return True
        End If
        ' Cancel keeps the wizard open (False), No discards the changes (True), and Yes falls
        ' through to a normal save. The flag is cleared by reference so the caller treats the page
        ' as saved normally.
        If bFromCancelButton Then
            bFromCancelButton = False ' The total page processing will take place below
            Dim dlgAsk As DialogResult
            dlgAsk = MessageBox.Show(Me.ParentForm(), "Do you want to save the changes to this page?", "Close Wizard", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            If dlgAsk = DialogResult.Cancel Then
                Return False
            ElseIf dlgAsk = DialogResult.No Then
                Return True
            End If
        End If
        Dim bReturn As Boolean
        ' Without a data-bound parent nothing is written. NeedSave is returned instead, and it is
        ' True here because of the early return above.
        If TypeOf Me.ParentForm Is MelleRen.Data.IDataBoundForm Then
            With CType(Me.ParentForm, MelleRen.Data.IDataBoundForm)
                .DBConnection = Me.CCDatabase
                bReturn = _CCUtils.SaveData(Me)
            End With
        Else
            bReturn = NeedSave
        End If

        Return bReturn
    End Function


    ''' <summary>
    ''' Every SecureTextBox at any depth receives the current key, which is Nothing if no handler
    ''' supplied one.
    ''' </summary>
    Friend Sub SetEncryptionKey(ByVal Controls As Control.ControlCollection)
        Dim iControl As Integer
        For iControl = 0 To Controls.Count - 1
            If TypeOf Controls.Item(iControl) Is SecureTextBox Then
                CType(Controls.Item(iControl), SecureTextBox).CypherKey = _EncryptionKey
            End If
            If Controls.Item(iControl).Controls.Count > 0 Then
                SetEncryptionKey(Controls.Item(iControl).Controls)
            End If
        Next
    End Sub

#End Region

#Region " Handling Data Changed "
    ''' <summary>
    ''' Only controls that already exist at Load are hooked; nothing here hooks controls added
    ''' later.
    ''' </summary>
    Private Sub BaseCCAppStep_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupChangedEvent(Me.Controls)
    End Sub

    Private Sub Object_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Changes made while bLoadingData is set, such as the page filling its own fields, do not
        ' mark the page dirty.
        If bLoadingData Then
            Return
        End If
        NeedSave = True
        If TypeOf (sender) Is IFormattedControl Then
            Dim oControl As IFormattedControl = sender
            ' Only controls with validation rules trigger FireRequiredFieldsChanged, so plain
            ' fields do not force a recheck.
            If oControl.Required OrElse oControl.MinimumLength > 0 OrElse oControl.Format <> FormatTypes.None Then
                FireRequiredFieldsChanged()
            End If
        End If
    End Sub


    Private Sub SetupChangedEvent(ByVal Controls As Control.ControlCollection)
        Dim iControl As Integer
        For iControl = 0 To Controls.Count - 1
            Dim bAdded As Boolean = True
            ' Select Case on True: the first branch whose TypeOf test holds runs, so a TextBox
            ' subclass takes the TextBox branch. Other control types get no handler but are still
            ' searched for children.
            Select Case bAdded
                Case TypeOf (Controls.Item(iControl)) Is TextBox
                    Dim oControl As TextBox = Controls.Item(iControl)
                    AddHandler oControl.TextChanged, AddressOf Object_Changed
                Case TypeOf (Controls.Item(iControl)) Is CheckBox
                    Dim oControl As CheckBox = Controls.Item(iControl)
                    AddHandler oControl.CheckedChanged, AddressOf Object_Changed
                Case TypeOf (Controls.Item(iControl)) Is RadioButton
                    Dim oControl As RadioButton = Controls.Item(iControl)
                    AddHandler oControl.CheckedChanged, AddressOf Object_Changed
                Case TypeOf (Controls.Item(iControl)) Is ComboBox
                    Dim oControl As ComboBox = Controls.Item(iControl)
                    AddHandler oControl.SelectedIndexChanged, AddressOf Object_Changed
            End Select
            If Controls.Item(iControl).Controls.Count > 0 Then
                SetupChangedEvent(Controls.Item(iControl).Controls)
            End If
        Next

    End Sub

#End Region

    <Category("Text Display"), _
     Description("Displays or hides the footer"), _
     DefaultValue(True)> _
    Public Property ShowFooter() As Boolean
        Get
            ' Visibility lives on the label itself, with no backing field.
            Return lblFootnote.Visible
        End Get
        Set(ByVal Value As Boolean)
            lblFootnote.Visible = Value
        End Set
    End Property
End Class
End Namespace
