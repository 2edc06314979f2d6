<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class WizardTests

    ''' <summary>
    ''' Tallies loads, records the cancel flag of each save, and refuses to save while KeepOnSave is
    ''' set, so tests can see when and how the wizard calls a page.
    ''' </summary>
    Private Class Page
        Inherits BaseWizardPage
        Public Loads As Integer
        Public Saves As New List(Of Boolean)
        Public KeepOnSave As Boolean
        Public Overrides Function LoadPageData() As Boolean
            Loads += 1
            Return True
        End Function
        Public Overrides Function SavePageData(ByRef bFromCancelButton As Boolean) As Boolean
            Saves.Add(bFromCancelButton)
            Return Not KeepOnSave
        End Function
        Public Sub FieldsChanged()
            FireRequiredFieldsChanged()
        End Sub
    End Class

    Private Shared Function Find(Of T As Control)(ByVal Wizard As Form, ByVal Name As String) As T
        ' Searches child controls recursively and takes the first match; with no control of that
        ' name, indexing the empty result throws.
        Return CType(Wizard.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Click(ByVal Wizard As Form, ByVal Name As String)
        Find(Of Button)(Wizard, Name).PerformClick()
        ' DoEvents lets the click's effects settle before the caller asserts.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub WalksPagesWithEachPagesRules()
        ' An exterior page is expected in its own content panel with no title bar or page count,
        ' so counting starts at the next page: three pages show "1 of 2".
        Dim Welcome As New Page With {.WizardLayout = WizardLayouts.Exterior}
        Dim P1 As New Page With {.PageTitle = "Practice"}
        Dim P2 As New Page With {.PageTitle = "Owner", .AllowBack = False}
        Dim W As New BaseWizard
        W.Pages.Add(Welcome) : W.Pages.Add(P1) : W.Pages.Add(P2)
        W.Show()
        Application.DoEvents()
        Dim Count As Label = Find(Of Label)(W, "lblCount")
        Assert.Same(Find(Of Panel)(W, "pnlExtContent"), Welcome.Parent)
        Assert.False(Find(Of Panel)(W, "pnlTitle").Visible)
        Assert.Equal("", Count.Text)
        Assert.False(Find(Of Button)(W, "cmdBack").Enabled)

        Click(W, "cmdNext")
        Assert.Equal({False}, Welcome.Saves)
        Assert.Same(Find(Of Panel)(W, "pnlTarget"), P1.Parent)
        Assert.True(Find(Of Panel)(W, "pnlTitle").Visible)
        Assert.Equal("1 of 2", Count.Text)
        Assert.Equal("Practice", Find(Of Label)(W, "lblTitle").Text)
        Assert.True(Find(Of Button)(W, "cmdBack").Enabled)

        ' A page re-decides Next when its required fields change.
        P1.AllowNext = False : P1.FieldsChanged()
        Assert.False(Find(Of Button)(W, "cmdNext").Enabled)
        P1.AllowNext = True : P1.FieldsChanged()

        ' A page that refuses to save is not left.
        P1.KeepOnSave = True
        Click(W, "cmdNext")
        Assert.Equal("1 of 2", Count.Text)
        P1.KeepOnSave = False
        Click(W, "cmdBack")
        ' The refused Next saved with False and Back with True; going back reloaded the welcome
        ' page, so it has loaded twice.
        Assert.Equal({False, True}, P1.Saves)
        Assert.Equal(2, Welcome.Loads)

        ' Finish on an earlier page goes to the last page first; there it closes the wizard.
        Click(W, "cmdFinish")
        Assert.Equal("2 of 2", Count.Text)
        ' Back is off because this last page sets AllowBack False, and Next is off because no page
        ' follows.
        Assert.False(Find(Of Button)(W, "cmdBack").Enabled)
        Assert.False(Find(Of Button)(W, "cmdNext").Enabled)
        Assert.False(W.IsDisposed)
        Click(W, "cmdFinish")
        Assert.True(W.IsDisposed)
    End Sub

    <Fact>
    Public Sub CancelSavesAsBackAndClosesUnlessThePageRefuses()
        Dim P As New Page With {.KeepOnSave = True}
        Dim W As New BaseWizard
        W.Pages.Add(P)
        ' Cancel from the dialog's own loop: refused on the first tick, accepted on the second.
        Dim Clicks As Integer = 0
        Dim Clicker As New Timer With {.Interval = 100}
        AddHandler Clicker.Tick, Sub()
                                     Clicks += 1
                                     P.KeepOnSave = (Clicks = 1)
                                     ' After three ticks the timer closes the wizard itself, so
                                     ' the modal loop ends even if cancelling never does.
                                     If Clicks > 3 Then W.Close() Else Click(W, "cmdCancel")
                                 End Sub
        Clicker.Start()
        Assert.Equal(DialogResult.Cancel, W.ShowDialog())
        Clicker.Dispose()
        ' Two ticks only: the first cancel is refused by the page and the second closes the
        ' dialog, disposing nothing further to click.
        Assert.Equal(2, Clicks)
        ' Both cancel saves pass True as the cancel flag, as Back does.
        Assert.Equal({True, True}, P.Saves)
    End Sub

End Class
