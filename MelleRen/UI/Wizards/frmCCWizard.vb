Imports MelleRen.UI.Wizards.Pages

Namespace UI.Wizards
''' <summary>
''' The merchant application wizard. It shows its Pages one at a time (interior pages under a title
''' bar, exterior pages beside a coloured bar), keeps the application ID and the password that the
''' login page hands over, and gives both to every page that loads, so the page finds its row and
''' decrypts its fields.
''' </summary>
Friend Class frmCCWizard
    Inherits MelleRen.UI.BaseForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' CurrentIndex is the position in Pages of the page now shown. ShowPage compares it with the
    ''' target index to tell a Back move from a forward move.
    ''' </summary>
    Protected CurrentIndex As Integer
    ''' <summary>
    ''' CurrentPage is declared WithEvents, so assigning a new page moves the RequiredFieldsChanged
    ''' handler to that page.
    ''' </summary>
    Protected WithEvents CurrentPage As BaseWizardPage

    ''' <summary>
    ''' These two fields change only through the page events wired in the Load handler. The key
    ''' stays empty until a page raises PasswordEntered.
    ''' </summary>
    Private _ApplicationID As Long
    Private _EncryptionKey As String = ""

    Private _Pages As New WizardPageCollection
    Public ReadOnly Property Pages() As WizardPageCollection
        Get
            Return _Pages
        End Get
    End Property

    Protected Overridable Overloads Sub ShowPage(ByVal Index As Integer)
        ShowPage(Index, True)
    End Sub

    ''' <summary>
    ''' bLoadData set to False shows the page without calling its LoadPageData.
    ''' </summary>
    Protected Overridable Overloads Sub ShowPage(ByVal Index As Integer, ByVal bLoadData As Boolean)
        Dim pnlPlaceHolder As Panel
        Dim wizPage As BaseWizardPage

        If Not Me.CurrentPage Is Nothing Then
            ' Moving backwards saves as Cancel does; False keeps the current page.
            If Not Me.CurrentPage.SavePageData(Index < Me.CurrentIndex) Then Exit Sub
            Me.CurrentPage.NeedSave = False
        End If

        ' An index outside Pages throws here, before anything on screen has changed.
        wizPage = Me.Pages.Item(Index)
        Me.WizardLayout = wizPage.WizardLayout
        Me.cmdCancel.Enabled = wizPage.AllowCancel
        ' Back is disabled on the first page. Next is disabled on the last page whatever the page
        ' allows.
        Me.cmdBack.Enabled = (wizPage.AllowBack And Index > 0)
        Me.cmdNext.Enabled = (wizPage.CanClickNext And Index < Me.Pages.Count - 1)
        Me.cmdFinish.Enabled = wizPage.CanClickFinish
        Me.lblTitle.Text = wizPage.PageTitle
        Me.lblSubTitle.Text = wizPage.PageSubTitle
        ' SetAcceptButton runs after the buttons are enabled, because it picks from their enabled
        ' state.
        SetAcceptButton()

        If Me.WizardLayout = WizardCode.WizardLayouts.Exterior Then
            pnlPlaceHolder = Me.pnlExtContent
        Else
            pnlPlaceHolder = Me.pnlTarget
        End If
        ' Only one page is shown at a time, so the old page is removed from the panel first.
        Do While pnlPlaceHolder.Controls.Count > 0
            pnlPlaceHolder.Controls.RemoveAt(0)
        Loop
        ' The page finds its row by the application ID; its key is found again when it loads.
        Me.DBSearchValue = CInt(_ApplicationID)
        Me.DBKeyValue = 0
        Me.DBWhereClause = ""
        pnlPlaceHolder.Controls.Add(wizPage)
        wizPage.Dock = DockStyle.Fill
        wizPage.Visible = True
        Me.CurrentPage = wizPage
        Me.CurrentIndex = Index
        If bLoadData Then wizPage.LoadPageData()
        ' NeedSave is reset after the load, so filling the fields does not count as an edit by the
        ' user.
        wizPage.NeedSave = False
        ' The handler is called directly to apply the new page's required-field state at once.
        CurrentPage_RequiredFieldsChanged()
        If wizPage.WizardLayout = WizardCode.WizardLayouts.Interior Then
            ' The index counts exterior pages too. With one exterior page first, the first
            ' interior page shows "1 of N", where N counts interior pages only.
            lblCount.Text = Me.CurrentIndex & " of " & Me.Pages.InteriorPageCount
        Else
            lblCount.Text = ""
        End If
    End Sub

    Private _WizardLayout As WizardCode.WizardLayouts
    Protected Property WizardLayout() As WizardCode.WizardLayouts
        Get
            Return _WizardLayout
        End Get
        Set(ByVal Value As WizardCode.WizardLayouts)
            _WizardLayout = Value
            ' Interior shows the title bar and target panel. Exterior shows the left bar and
            ' exterior content panel, and the two sets are never visible together.
            Dim bInterior As Boolean = (Value = WizardCode.WizardLayouts.Interior)
            Me.pnlTitle.Visible = bInterior
            Me.pnlTarget.Visible = bInterior
            Me.pnlExtLeftBar.Visible = Not bInterior
            Me.pnlExtContent.Visible = Not bInterior
        End Set
    End Property

    ''' <summary>
    ''' Returning False keeps the wizard open when Finish is clicked on the last page.
    ''' </summary>
    Protected Overridable Function ProcessFinishCommand() As Boolean
        Return True
    End Function

    Private Sub SetAcceptButton()
        ' Enter presses Next when it is enabled, otherwise Finish. When neither is enabled, Enter
        ' presses nothing.
        If Me.cmdNext.Enabled Then
            Me.AcceptButton = Me.cmdNext
        ElseIf Me.cmdFinish.Enabled Then
            Me.AcceptButton = Me.cmdFinish
        Else
            Me.AcceptButton = Nothing
        End If
    End Sub

    Private Sub frmCCWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Me.Pages.Count - 1
            ' Only BaseCCAppStep pages are wired. Those events are how a page asks for, or hands
            ' over, the application ID and key.
            If TypeOf Me.Pages(i) Is BaseCCAppStep Then
                Dim P As BaseCCAppStep = CType(Me.Pages(i), BaseCCAppStep)
                AddHandler P.LoadingData, AddressOf Page_LoadingData
                AddHandler P.PasswordEntered, AddressOf Page_PasswordEntered
                AddHandler P.ApplicationIDChanged, AddressOf Page_ApplicationIDChanged
            End If
        Next
        ' The first page is shown only after the handlers are attached, so its load can already
        ' ask for the ID and key.
        If Me.Pages.Count > 0 Then ShowPage(0)
    End Sub

    Private Sub Page_LoadingData(ByRef ReturnApplicationID As Long, ByRef ReturnEncryptionKey As String)
        ' The page receives the values through ByRef arguments. For example, before any login it
        ' gets an ID of 0 and an empty key.
        ReturnApplicationID = _ApplicationID
        ReturnEncryptionKey = _EncryptionKey
    End Sub

    Private Sub Page_PasswordEntered(ByVal sPasswordValue As String)
        _EncryptionKey = sPasswordValue
    End Sub

    Private Sub Page_ApplicationIDChanged(ByVal NewID As Long)
        _ApplicationID = NewID
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Not Me.CurrentPage Is Nothing Then
            ' Cancel saves the way a Back move does. A result of False keeps the form open.
            If Not Me.CurrentPage.SavePageData(True) Then Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ShowPage(Me.CurrentIndex - 1)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ShowPage(Me.CurrentIndex + 1)
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        ' Clicking Finish before the last page only jumps to that page. The save step in ShowPage
        ' still runs on the way.
        If Me.CurrentIndex < Me.Pages.Count - 1 Then
            ShowPage(Me.Pages.Count - 1)
        ElseIf ProcessFinishCommand() Then
            Me.Close()
        End If
    End Sub

    Private Sub CurrentPage_RequiredFieldsChanged() Handles CurrentPage.RequiredFieldsChanged
        ' AndAlso skips the index check when the page already refuses Next.
        Me.cmdNext.Enabled = (Me.CurrentPage.CanClickNext AndAlso Me.CurrentIndex < Me.Pages.Count - 1)
        Me.cmdFinish.Enabled = Me.CurrentPage.CanClickFinish
        SetAcceptButton()
    End Sub

    Public Class WizardPageCollection
        Inherits CollectionBase

        Public Overloads Sub Add(ByVal WizardPage As BaseWizardPage)
            List.Add(WizardPage)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As BaseWizardPage
            Get
                Return CType(List.Item(Index), BaseWizardPage)
            End Get
        End Property

        Public ReadOnly Property InteriorPageCount() As Integer
            Get
                ' The count is worked out again on every read, so pages added later are included.
                Dim intCount As Integer = 0
                For i As Integer = 0 To Count - 1
                    If Me.Item(i).WizardLayout = WizardCode.WizardLayouts.Interior Then intCount += 1
                Next
                Return intCount
            End Get
        End Property
    End Class

End Class
End Namespace
