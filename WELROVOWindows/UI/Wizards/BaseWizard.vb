' Hosts an ordered list of page controls in one form and shows one page at a time. Back, Next and
' Finish call ShowPage with a target index. ShowPage first asks the current page to save and stops
' if it refuses, then switches the panel layout, updates the buttons and puts the new page into
' the layout's panel. The current page's RequiredFieldsChanged event re-checks Next and Finish
' while the page is shown. Pages must be added before Load, because Load shows page 0.
Namespace UI.Wizards
Public Class BaseWizard
    Inherits WELROVO.Windows.UI.BaseForm


	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
        InitializeComponent()

		'Add any initialization after the InitializeComponent() call
        InfProg.Start()
        ' Cancel closes the wizard only through cmdCancel_Click, so that a refusing page keeps it open.
        Me.cmdCancel.DialogResult = DialogResult.None
	End Sub


    ''' <summary>
    ''' Index into Pages of the page on screen; it changes only after a page has been placed, and
    ''' stays 0 until then.
    ''' </summary>
    Protected CurrentIndex As Integer

    ''' <summary>
    ''' WithEvents ties RequiredFieldsChanged to whichever page is assigned here, so reassigning it
    ''' moves the handler to the new page.
    ''' </summary>
    Protected WithEvents CurrentPage As BaseWizardPage


    Private _Pages As New WizardPageCollection


    Public ReadOnly Property Pages() As WizardPageCollection
        Get
            Return _Pages
        End Get
    End Property


    Private Overloads Sub FadeToPage(ByVal intPage As Integer, ByVal intLastPage As Integer)
        Dim frm As New System.Windows.Forms.Form

        With frm
            .Location = New System.Drawing.Point(Me.PointToScreen(New System.Drawing.Point(0, 0)).X + pnlTarget.Left, Me.PointToScreen(New System.Drawing.Point(0, 0)).Y + pnlTarget.Top)
            .Size = pnlTarget.Size
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            .BackColor = System.Drawing.Color.FromArgb(71, 111, 214)
            .Visible = False
            .ShowInTaskbar = False
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
        End With

        AddOwnedForm(frm)

        RemoveOwnedForm(frm)
        frm.Close()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Shows the page and reloads its data.
    ''' </summary>
    Protected Overridable Overloads Sub ShowPage(ByVal Index As Integer)
        ShowPage(Index, True)
    End Sub

    Protected Overridable Overloads Sub ShowPage(ByVal Index As Integer, _
                                                 ByVal bLoadData As Boolean)
        Dim pnlPlaceHolder As Panel
        Dim wizPage As BaseWizardPage

        If Not Me.CurrentPage Is Nothing Then
            ' The flag is True when moving backwards; for example, Back on index 3 calls
            ' ShowPage(2) and passes True. A False result aborts before the layout, the buttons or
            ' CurrentIndex change.
            If Not Me.CurrentPage.SavePageData(Index < Me.CurrentIndex) Then
                Exit Sub
            End If
        End If

        wizPage = Me.Pages.Item(Index)
        ' Setting this runs SetupLayout, so the right panels are visible before the page is
        ' placed.
        Me.WizardLayout = wizPage.WizardLayout

        Me.cmdCancel.Enabled = wizPage.AllowCancel
        ' Bounds override the page's own flags: with 5 pages, index 0 disables Back and index 4
        ' disables Next, because 4 < 4 is False.
        Me.cmdBack.Enabled = (wizPage.AllowBack And Index > 0)
        Me.cmdNext.Enabled = (wizPage.CanClickNext And Index < Me.Pages.Count - 1)
        Me.cmdFinish.Enabled = wizPage.CanClickFinish
        Me.lblTitle.Text = wizPage.PageTitle
        Me.lblSubTitle.Text = wizPage.PageSubTitle
        ' Enter triggers Next when it is enabled, otherwise Finish.
        If Me.cmdNext.Enabled Then
            Me.AcceptButton = Me.cmdNext
        ElseIf Me.cmdFinish.Enabled Then
            Me.AcceptButton = Me.cmdFinish
        Else
            Me.AcceptButton = Nothing
        End If

        Select Case Me.WizardLayout
            Case WizardLayouts.Exterior
                pnlPlaceHolder = Me.pnlExtContent
            Case WizardLayouts.Interior
                pnlPlaceHolder = Me.pnlTarget
            Case Else
                'do nothing
        End Select
        ' Clearing the panel detaches the previous page without disposing it, so it can be shown
        ' again later.
        Do While pnlPlaceHolder.Controls.Count > 0
            pnlPlaceHolder.Controls.RemoveAt(0)
        Loop
        pnlPlaceHolder.Controls.Add(wizPage)
        ' The page is loaded after it has a parent, but before it is docked and made visible.
        If bLoadData Then wizPage.LoadPageData()
        wizPage.Dock = System.Windows.Forms.DockStyle.Fill
        wizPage.Visible = True
        Me.CurrentPage = wizPage
        Me.CurrentIndex = Index
        ' Shows the zero-based CurrentIndex against the number of interior pages; for example,
        ' index 2 with 4 interior pages gives "2 of 4".
        If Me.CurrentPage.WizardLayout = WizardLayouts.Interior Then
            lblCount.Text = Me.CurrentIndex & " of " & Me.Pages.InteriorPageCount
        Else
            lblCount.Text = ""
        End If
    End Sub
    Private _WizardLayout As WizardLayouts
    Protected Property WizardLayout() As WizardLayouts
        Get
            Return _WizardLayout
        End Get
        Set(ByVal Value As WizardLayouts)
            _WizardLayout = Value
            SetupLayout()
        End Set
    End Property
    ''' <summary>
    ''' Hook for subclasses: returning False keeps the wizard open after Finish on the last page.
    ''' </summary>
    Protected Overridable Function ProcessFinishCommand() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Layout values other than Interior and Exterior leave the panel visibility as it was.
    ''' </summary>
    Private Sub SetupLayout()

        Select Case Me._WizardLayout
            Case WizardLayouts.Interior
                Me.pnlTitle.Visible = True
                Me.pnlTarget.Visible = True
                Me.pnlExtLeftBar.Visible = False
                Me.pnlExtContent.Visible = False
                Me.cmdFinish.Text = "&Finish"
            Case WizardLayouts.Exterior
                Me.pnlTitle.Visible = False
                Me.pnlTarget.Visible = False
                Me.pnlExtLeftBar.Visible = True
                Me.pnlExtContent.Visible = True
                Me.cmdFinish.Text = "&Finish"
        End Select

    End Sub

    Private Sub BaseWizard_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Pages.Count > 0 Then
            ShowPage(0)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel passes the same True flag as a backward move, and a refusing page keeps the
        ' wizard open.
        If Not Me.CurrentPage Is Nothing Then
            If Not Me.CurrentPage.SavePageData(True) Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Stays in range only because ShowPage disables Back at index 0 and Next on the last page.
        ShowPage(Me.CurrentIndex - 1)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdNext.Click
        ShowPage(Me.CurrentIndex + 1)
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdFinish.Click
        ' From an earlier page, Finish first jumps to the last page through the normal save check;
        ' for example, 5 pages on index 1 gives ShowPage(4). A second click then runs
        ' ProcessFinishCommand.
        If Me.CurrentIndex < Me.Pages.Count - 1 Then
            ShowPage(Me.Pages.Count - 1)
        Else
            If ProcessFinishCommand() Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Next, Finish and AcceptButton are re-evaluated here; Back and Cancel keep the state
    ''' ShowPage gave them.
    ''' </summary>
    Private Sub CurrentPage_RequiredFieldsChanged() Handles CurrentPage.RequiredFieldsChanged
        Me.cmdNext.Enabled = (Me.CurrentPage.CanClickNext AndAlso _
                              Me.CurrentIndex < Me.Pages.Count - 1)
        Me.cmdFinish.Enabled = Me.CurrentPage.CanClickFinish
        If Me.cmdNext.Enabled Then
            Me.AcceptButton = Me.cmdNext
        ElseIf Me.cmdFinish.Enabled Then
            Me.AcceptButton = Me.cmdFinish
        Else
            Me.AcceptButton = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Typed wrapper over CollectionBase, where the order of Add calls fixes each page's index.
    ''' </summary>
    Public Class WizardPageCollection
        Inherits CollectionBase


        Public Overloads Sub Add(ByVal WizardPage As BaseWizardPage)
            List.Add(WizardPage)
        End Sub

        Public Overloads Sub Remove(ByVal WizardPage As BaseWizardPage)
            List.Remove(WizardPage)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As BaseWizardPage
            Get
                Return CType(List.Item(Index), BaseWizardPage)
            End Get
        End Property


        ''' <summary>
        ''' Counts by each page's current WizardLayout at the time of the call, scanning the whole
        ''' list each time.
        ''' </summary>
        Public ReadOnly Property InteriorPageCount() As Integer
            Get
                Dim i As Integer

                Dim intCount As Integer = 0

                For i = 0 To Count - 1
                    If Me.Item(i).WizardLayout = WizardLayouts.Interior Then
                        intCount += 1
                    End If
                Next

                Return intCount
            End Get
        End Property

        Public ReadOnly Property ExteriorPageCount() As Integer
            Get

                Dim i As Integer

                Dim intCount As Integer = 0

                For i = 0 To Count - 1
                    If Me.Item(i).WizardLayout = WizardLayouts.Exterior Then
                        intCount += 1
                    End If
                Next

                Return intCount

            End Get
        End Property
    End Class
End Class
End Namespace
