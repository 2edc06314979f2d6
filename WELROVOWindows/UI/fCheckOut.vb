Imports WELROVO.Health.Enumerations
Imports WELROVO.Windows.UI.Controls
Imports System.Runtime.InteropServices

Namespace UI
Partial Friend Class fCheckOut

    Inherits WELROVO.Windows.UI.BaseForm

#Region "PROPERTIES"
    Public Property PatientID As Integer
    Friend Property Navigating As Boolean
    Public Property DataLocation As String

    Public FormOwner As CheckInOut

    Friend Event FormIsClosing As EventHandler

#End Region

#Region "METHODS"
    'Constructor
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InfProg.Start()

        
        ' Double buffering, with all painting in WM_PAINT, limits flicker while pages are swapped
        ' in pnlContent.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or _
            ControlStyles.UserPaint Or _
            ControlStyles.DoubleBuffer, True)

        Me.UpdateStyles()


    End Sub

#Region "Events"

    Private Sub Steps_PageAdded(ByVal NewStep As CheckInOutStep, ByVal Selected As Boolean) Handles _Steps.PageAdded
        ' _PatientID is the backing field of PatientID. While it is 0, added steps stay in _Steps
        ' but get no frame, no page in pnlContent, no data and no click handlers.
        If Not _PatientID = 0 Then
            'Add the TaskFrame to the TaskPane
            Dim viewerFrame As TaskFrame = NewStep.ViewerFrame
            TaskPane1.TaskFrames.Add(viewerFrame)
            'Add the EditorPage to the Page Panel
            Me.pnlContent.Controls.Add(NewStep.EditorPage)
            ' A new editor page starts hidden behind the current one and disabled. Only Navigate
            ' docks it to Fill and enables it.
            With NewStep.EditorPage
                .Dock = DockStyle.None
                .SendToBack()
                .Enabled = False
            End With
            'This initializes the page
            If (NewStep.ViewerPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                NewStep.ViewerPage.DisplayData(_PatientID, DataLocation)
            End If

            ' The frame and, when it exposes Clicked, the viewer page both route to ViewerClicked,
            ' which accepts either sender.
            AddHandler viewerFrame.Clicked, AddressOf ViewerClicked
            ViewerEvents_Add(NewStep.ViewerPage)

            ' A selected step is shown at once, which saves whatever step was current.
            If Selected Then Navigate(NewStep)

        End If
    End Sub

    ''Next Navigates Forward 1
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Navigate(NavDirection.Next)
    End Sub

    ''Back Navigates Backward 1
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Navigate(NavDirection.Back)
    End Sub

    ''Properly inactivates the Back/Next Buttons
    Private Sub fCheckOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on Load so the buttons match whatever step AddStep selected before the form was
        ' shown.
        CheckButtons()
    End Sub

    ''A link has been clicked in the editor.
    Private Sub EditorLinkClicked(ByVal LinkType As LinkRequestTypes)
        Select Case LinkType
            ' Appointment, Patient and Transaction links hide the wizard with OK before the owner
            ' handles the link. Other link types reach the owner with the form still shown.
            Case LinkRequestTypes.Appointment
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Hide()

            Case LinkRequestTypes.Patient
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Hide()

            Case LinkRequestTypes.Transaction
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Hide()

        End Select
        ' FormOwner must be set before an editor raises LinkClicked, because it is used without a
        ' null check.
        FormOwner.frmCheckOut_LinkClicked(LinkType)
    End Sub

    Private Sub ViewerClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim PageIndex As Integer = -1
        If TypeOf sender Is TaskFrame Then
            Dim pg As TaskFrame = CType(sender, TaskFrame)
            ' pg is typed TaskFrame, so the TaskFrame overload of IndexOf is chosen. It matches
            ' each step's ViewerFrame by reference.
            PageIndex = Me.Steps.IndexOf(pg)
        ElseIf TypeOf sender Is ctlDisplayDB Then
            Dim pg As ctlDisplayDB = CType(sender, ctlDisplayDB)
            PageIndex = Me.Steps.IndexOf(pg)
        Else
            'This means, we aren't prepared for this sender yet, but we asked for it
            Exit Sub
        End If
        If PageIndex > -1 Then
            'Navigate to the clicked viewer frame
            Navigate(Steps(PageIndex))
        End If

    End Sub

    Private Sub fCheckOut_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Listeners are told before Cleanup, while the steps and pages still exist.
        RaiseEvent FormIsClosing(Me, New EventArgs)

        Me.Hide()
        ' Clearing _Steps disposes every step and, through PageRemoved, takes each frame off the
        ' TaskPane.
        Cleanup(False)
    End Sub

    Protected Sub SelectServiceCode_Clicked(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
        ' The ByRef arguments here and in the other forwarders carry the owner's answer and the
        ' Canceled flag back to the editor that raised the event.
        FormOwner.SelectServiceCode_Clicked(ServiceCodeID, Canceled)
    End Sub

    Protected Sub AddTreatmentCode_Clicked(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
        FormOwner.AddTreatmentCode_Clicked(ServiceCodeID, TreatmentID, Canceled)
    End Sub

    Protected Sub ChangeCoverage_Clicked(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
        FormOwner.ChangeCoverage_Clicked(CoverageID, PatientEmployerID, Canceled)
    End Sub

    Protected Sub SelectToothNumber_Clicked(ByRef ToothNumber As String, ByRef Canceled As Boolean)
        FormOwner.SelectToothNumber_Clicked(ToothNumber, Canceled)
    End Sub

    Protected Sub SelectUDDBS_Clicked(ByVal DatabaseName As String, ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, ByRef SelectionString As String, ByRef Canceled As Boolean)
        FormOwner.SelectUDDBS_Clicked(DatabaseName, DatabaseTitle, MultiSelect, ShowLetter, SelectionString, Canceled)
    End Sub
    Protected Sub SelectProvider_Clicked(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean)
        FormOwner.SelectProvider_Clicked(ProviderID, ProviderInitials, Canceled)
    End Sub
    Protected Sub SelectDollarAmount_Clicked(<MarshalAs(UnmanagedType.Currency)> ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)
        FormOwner.SelectDollarAmount_Clicked(DollarAmount, Canceled)
    End Sub
    Protected Sub SelectSurface_Clicked(ByRef Surface As String, ByRef Canceled As Boolean)
        FormOwner.SelectSurface_Clicked(Surface, Canceled)
    End Sub

    Protected Sub PrintInsuranceClaim_Clicked(ByRef DentalTxIDs As Integer(), ByRef MedicalTxIDs As Integer(), ByVal MedicalFormOnly As Boolean)
        FormOwner.PrintInsuranceClaim_Clicked(DentalTxIDs, MedicalTxIDs, MedicalFormOnly)
    End Sub

    Protected Sub IssuePayment_Clicked(ByVal ServiceCodeID As Integer, <MarshalAs(UnmanagedType.BStr)> ByVal Description As String, <MarshalAs(UnmanagedType.Currency)> ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)
        FormOwner.IssuePayment_Clicked(ServiceCodeID, Description, DollarAmount, PaymentID)
    End Sub
    Protected Sub DistributePayment_Clicked(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs As Integer())
        FormOwner.DistributePayment_Clicked(PaymentID, DistributionType, DentalTxIDs)
    End Sub

    Private Sub _Steps_PageRemoved(ByVal CurrentStep As CheckInOutStep) Handles _Steps.PageRemoved
        ' Runs before the step is disposed, while ViewerFrame and EditorPage are still set. Both
        ' come off the form and are disposed with the viewer page in the frame.
        TaskPane1.TaskFrames.Remove(CurrentStep.ViewerFrame)
        Me.pnlContent.Controls.Remove(CurrentStep.EditorPage)
        CurrentStep.ViewerFrame.Dispose()
        CurrentStep.EditorPage.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        Me.Close()
    End Sub
#End Region

#Region "View BackEnd"

    'Alters the direction you want to go 
    ''Back, Next
    Private Enum NavDirection
        ''' <summary>
        ''' These values are added straight to the step index, so they must stay -1 and 1.
        ''' </summary>
        Back = -1
        [Next] = 1
    End Enum

    ''Code we redefine for all the types of events we want to expose
    Private Sub ViewerEvents_Add(ByRef Viewer As ctlDisplayDB)
        With Viewer
            'Before any code can reliably be added or removed from 
            'an object's AddHandler or RemoveHandler calls they have to be consistent!

            If (.ExposedEvents And HandledEvents.Clicked) <> 0 Then
                ' Only viewers that expose Clicked get a handler, so the flag must match the
                ' events a viewer can actually raise.
                AddHandler .Clicked, AddressOf ViewerClicked
            End If
        End With

    End Sub

    'Code we define for all the types of events we want to cancel
    Private Sub ViewerEvents_Remove(ByRef Viewer As ctlDisplayDB)
        With Viewer
            'Before any code can reliably be added or removed from 
            'an object's AddHandler or RemoveHandler calls they have to be consistent!

            If (.ExposedEvents And HandledEvents.Clicked) <> 0 Then
                RemoveHandler .Clicked, AddressOf ViewerClicked
            End If
        End With
    End Sub

#End Region

#Region "Edit BackEnd"
    ''Code we redefine for all the types of events we want to expose

    Private Sub EditorEvents_Add(ByRef Editor As ctlEditDB)
        With Editor
            Dim ExEvt As HandledEvents = .ExposedEvents
            'Before any code can reliably be added or removed from 
            'an object's AddHandler or RemoveHandler calls they have to be consistent!
            EditorEvents_Remove(Editor)

            If (ExEvt And HandledEvents.LinkClicked) <> 0 Then
                AddHandler .LinkClicked, AddressOf EditorLinkClicked
            End If

            If (ExEvt And HandledEvents.AddTreatmentCode) <> 0 Then
                AddHandler .AddTreatmentCode, AddressOf AddTreatmentCode_Clicked
            End If

            If (ExEvt And HandledEvents.SelectServiceCode) <> 0 Then
                AddHandler .SelectServiceCode, AddressOf SelectServiceCode_Clicked
            End If

            If (ExEvt And HandledEvents.ChangeCoverage) <> 0 Then
                AddHandler .ChangeCoverage, AddressOf ChangeCoverage_Clicked
            End If

            If (ExEvt And HandledEvents.SelectToothNumber) <> 0 Then
                AddHandler .SelectToothNumber, AddressOf SelectToothNumber_Clicked
            End If

            If (ExEvt And HandledEvents.SelectUDDBS) <> 0 Then
                AddHandler .SelectUDDBS, AddressOf SelectUDDBS_Clicked
            End If
            If (ExEvt And HandledEvents.SelectProvider) <> 0 Then
                AddHandler .SelectProvider, AddressOf SelectProvider_Clicked
            End If
            If (ExEvt And HandledEvents.SelectDollarAmount) <> 0 Then
                AddHandler .SelectDollarAmount, AddressOf SelectDollarAmount_Clicked
            End If
            If (ExEvt And HandledEvents.SelectSurface) <> 0 Then
                AddHandler .SelectSurface, AddressOf SelectSurface_Clicked
            End If

            If (ExEvt And HandledEvents.PrintInsuranceClaim) <> 0 Then
                AddHandler .PrintInsuranceClaim, AddressOf PrintInsuranceClaim_Clicked
            End If

            If (ExEvt And HandledEvents.IssuePayment) <> 0 Then
                ' IssuePayment and DistributePayment exist only on ctlEditPayments. An editor
                ' exposing these flags must be of that type, or the cast throws.
                AddHandler CType(Editor, ctlEditPayments).IssuePayment, AddressOf IssuePayment_Clicked
            End If
            If (ExEvt And HandledEvents.DistributePayment) <> 0 Then
                AddHandler CType(Editor, ctlEditPayments).DistributePayment, AddressOf DistributePayment_Clicked
            End If

        End With

    End Sub

    ''Code we define for all the types of events we want to cancel
    Private Sub EditorEvents_Remove(ByRef Editor As ctlEditDB)
        With Editor
            Dim ExEvt As HandledEvents = .ExposedEvents
            'Before any code can reliably be added or removed from 
            'an object's AddHandler or RemoveHandler calls they have to be consistent!

            If (ExEvt And HandledEvents.LinkClicked) <> 0 Then
                RemoveHandler .LinkClicked, AddressOf EditorLinkClicked
            End If

            If (ExEvt And HandledEvents.AddTreatmentCode) <> 0 Then
                RemoveHandler .AddTreatmentCode, AddressOf AddTreatmentCode_Clicked
            End If

            If (ExEvt And HandledEvents.SelectServiceCode) <> 0 Then
                RemoveHandler .SelectServiceCode, AddressOf SelectServiceCode_Clicked
            End If

            If (ExEvt And HandledEvents.ChangeCoverage) <> 0 Then
                RemoveHandler .ChangeCoverage, AddressOf ChangeCoverage_Clicked
            End If

            If (ExEvt And HandledEvents.SelectToothNumber) <> 0 Then
                RemoveHandler .SelectToothNumber, AddressOf SelectToothNumber_Clicked
            End If

            If (ExEvt And HandledEvents.SelectUDDBS) <> 0 Then
                RemoveHandler .SelectUDDBS, AddressOf SelectUDDBS_Clicked
            End If
            If (ExEvt And HandledEvents.SelectProvider) <> 0 Then
                RemoveHandler .SelectProvider, AddressOf SelectProvider_Clicked
            End If
            If (ExEvt And HandledEvents.SelectDollarAmount) <> 0 Then
                RemoveHandler .SelectDollarAmount, AddressOf SelectDollarAmount_Clicked
            End If
            If (ExEvt And HandledEvents.SelectSurface) <> 0 Then
                RemoveHandler .SelectSurface, AddressOf SelectSurface_Clicked
            End If

            If (ExEvt And HandledEvents.PrintInsuranceClaim) <> 0 Then
                RemoveHandler .PrintInsuranceClaim, AddressOf PrintInsuranceClaim_Clicked
            End If

            If (ExEvt And HandledEvents.IssuePayment) <> 0 Then
                RemoveHandler CType(Editor, ctlEditPayments).IssuePayment, AddressOf IssuePayment_Clicked
            End If
            If (ExEvt And HandledEvents.DistributePayment) <> 0 Then
                RemoveHandler CType(Editor, ctlEditPayments).DistributePayment, AddressOf DistributePayment_Clicked
            End If
        End With
    End Sub
#End Region

#Region "Base Functionality"
    ''Handles any changes outside starting forward
    Private Sub Navigate(ByVal Direction As NavDirection)
        ' With no steps there is nothing to clamp to, so the call does nothing.
        If _Steps.Count = 0 Then Exit Sub

        Dim NextStep As Integer
        ' NavDirection is added to the index. Example: with 3 steps, Next at index 2 gives 3,
        ' clamped to 2, and Back at index 0 gives -1, clamped to 0. A clamped move re-selects the
        ' current step, which Navigate treats as no change.
        If CurrentStep Is Nothing Then
            'No step present, use the first index
            NextStep = 0
        Else
            'A record exists, move by the Direction
            NextStep = _Steps.IndexOf(CurrentStep) + Direction
        End If

        'Check the last record first for efficiency
        If NextStep > _Steps.Count - 1 Then NextStep = _Steps.Count - 1

        'Check the first record next
        If NextStep < 0 Then NextStep = 0

        'Move to the next step
        Navigate(_Steps.Item(NextStep))
    End Sub

    ''This is where all the children can come to Navigate to a specific frame
    Private Sub Navigate(ByVal NextStep As CheckInOutStep)
        ' Guards against re-entry, such as a viewer click raised while a page is saving or
        ' loading, which would start a second switch part way through.
        If Navigating Then Exit Sub
        Navigating = True

        'Don't do anything while we're navigating
        LockWindow = True

        'Temp Variable for Enumeration
        Dim tf As TaskFrame

        Try
            'Clear Shadow Style from all TaskFrames
            For Each tf In TaskPane1.TaskFrames
                tf.ShowShadow = False
            Next

            ' CheckInOutStep does not override Equals, so this is a reference check. Choosing the
            ' step already shown skips the save and the reload, while the Finally block still
            ' resets shadow, layout and buttons.
            If CurrentStep Is Nothing OrElse Not NextStep.Equals(CurrentStep) Then

                ' Save the current Step

                If CurrentStep IsNot Nothing Then
                    With CurrentStep.EditorPage
                        If ((.SupportedOps And SupportedOperations.Insert) <> 0) OrElse _
                           ((.SupportedOps And SupportedOperations.Update) <> 0) Then

                            If Not .UpdateData(_PatientID, DataLocation) Then
                                ' A failed save keeps the user on the current step. Exit Sub still
                                ' runs the Finally block, which redocks and re-enables that same
                                ' editor page.
                                Exit Sub
                            End If
                        End If
                    End With
                    'Remove the events for the editor
                    EditorEvents_Remove(CurrentStep.EditorPage)

                    'Not set to protection level for Artistic Reasons
                    With CurrentStep.EditorPage
                        ' Editor pages share pnlContent. The one leaving is undocked, sent back
                        ' and disabled, so the next page's Fill and BringToFront decide what is
                        ' visible.
                        .Dock = DockStyle.None
                        .SendToBack()
                        .Enabled = False
                    End With
                End If

                ' CurrentStep changes only after the old page saved, so a failed save leaves it on
                ' the old step.
                CurrentStep = NextStep

                With CurrentStep
                    'Display the new Data
                    If (.EditorPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                        .EditorPage.DisplayData(_PatientID, DataLocation)
                    End If

                End With
            End If

        Catch err As Exception
            ' Any error during the switch is shown to the user. The Finally block still shows
            ' whichever step CurrentStep holds, which is already the new one if DisplayData threw.
            WELROVO.CodeModules.StandardCode.DisplayErrorMessage(err)
            Exit Sub
        Finally
            'Always Set the Current step Fixed. Reset the forms Disabled property and
            'reset the Cursor
            If CurrentStep IsNot Nothing Then
                ' Runs on every exit, including a failed save or an exception, so the current page
                ' is always shown and its handlers attached.
                EditorEvents_Add(CurrentStep.EditorPage)
                CurrentStep.ViewerFrame.ShowShadow = True

                'Not set to protection level for Artistic Reasons
                With CurrentStep.EditorPage
                    .Dock = DockStyle.Fill
                    .BringToFront()
                    .Enabled = True
                End With
            End If

            CheckButtons()
            'Set the form back to normal
            LockWindow = False
            Navigating = False

        End Try
    End Sub

    ''Ensures the user can't select an Invalid navigation Option

    Private Sub CheckButtons()
        ' With no current step the buttons keep their last state. Example: with 3 steps, index 0
        ' turns Back off and Next on, and index 2 turns Next off.
        If CurrentStep IsNot Nothing Then
            Dim Index As Integer = Steps.IndexOf(CurrentStep)
            'Check the Next Button
            cmdNext.Enabled = (Index < (Steps.Count - 1))

            'Check the Back Button
            cmdBack.Enabled = (Index > 0)
        End If
    End Sub
    

#End Region

#Region "Public NOT Inferited Methods"

    Friend Sub AddStep(ByVal ViewerPage As ctlDisplayDB, ByVal EditorPage As ctlEditDB, ByVal Selected As Boolean)
        If InvokeRequired Then
            ' Invoke blocks until the UI thread has run the call, so the step is in the collection
            ' when AddStep returns.
            Invoke(New AddStepDelegate(AddressOf AddStep), New Object() {ViewerPage, EditorPage, Selected})
        Else
            'Let the DataBins CollectionEvents handle the rest
            _Steps.Add(ViewerPage, EditorPage, Selected)
        End If
    End Sub

    Friend Sub Reset()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf Reset))
        Else
            SetCursor(Cursors.WaitCursor)
            LockWindow = True
            _Steps.Clear()
            ' Clearing CurrentStep makes the next Navigate start at index 0. It also stops
            ' Navigate from trying to save a step that Clear has already disposed.
            CurrentStep = Nothing
            LockWindow = False
            SetCursor(Cursors.Default)
        End If
    End Sub

    Friend Sub RefreshCurrentTask()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf RefreshCurrentTask))
        Else
            ' With no current step there is nothing to refresh. Only the current step's viewer and
            ' editor are reloaded.
            If CurrentStep IsNot Nothing Then
                SetCursor(Cursors.WaitCursor)
                LockWindow = True

                With CurrentStep
                    'Display the new Data
                    If (.ViewerPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                        .ViewerPage.DisplayData(_PatientID, DataLocation)
                    End If

                    'Display the new Data
                    If (.EditorPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                        .EditorPage.DisplayData(_PatientID, DataLocation)
                    End If

                End With

                LockWindow = False
                SetCursor(Cursors.Default)
            End If
        End If
    End Sub

    Public Sub RefreshAllTasks()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf RefreshAllTasks))
        Else
            If CurrentStep IsNot Nothing Then
                SetCursor(Cursors.WaitCursor)
                LockWindow = True

                For Each TaskStep As CheckInOutStep In _Steps
                    If (TaskStep.ViewerPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                        TaskStep.ViewerPage.DisplayData(_PatientID, DataLocation)
                    End If
                Next
                With CurrentStep

                    'Display the new Data
                    If (.EditorPage.SupportedOps And SupportedOperations.Data) <> 0 Then
                        .EditorPage.DisplayData(_PatientID, DataLocation)
                    End If

                End With

                LockWindow = False
                SetCursor(Cursors.Default)
            End If
        End If
    End Sub

    Friend Sub SaveStep()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf SaveStep))
        Else
            If CurrentStep IsNot Nothing Then
                With CurrentStep.EditorPage
                    If ((.SupportedOps And SupportedOperations.Insert) <> 0) OrElse _
                       ((.SupportedOps And SupportedOperations.Update) <> 0) Then

                        ' Unlike Navigate, this save neither waits for nor checks a result.
                        .UpdateDataAsync(_PatientID, DataLocation)
                    End If
                End With
            End If
        End If
    End Sub

    Friend Sub FormActivate()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf FormActivate))
        Else
            Me.Activate()
        End If
    End Sub

    Friend Sub FormClose()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf FormClose))
        Else
            Me.Close()
        End If
    End Sub

    Friend Sub FormHide()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf FormHide))
        Else
            Me.Hide()
        End If
    End Sub

    Friend Sub FormMinimize()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf FormMinimize))
        Else
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Friend Sub FormRestore()
        If InvokeRequired Then
            Invoke(New NoParamsDelegate(AddressOf FormRestore))
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

#End Region

#Region "Clean Up Code"
    Protected Sub Cleanup(ByVal Disposed As Boolean)
        _Steps.Clear()
    End Sub

#End Region

#Region "Declarations"
    Private WithEvents _Steps As New StepsCollection

    Private CurrentStep As CheckInOutStep
#End Region

#Region "Nested Classes"
    Friend Class CheckInOutStep
        Implements IDisposable

#Region "Class"
        ''' <summary>
        ''' Wraps the viewer page in a new TaskFrame sized to the viewer's MinimumSize and titled
        ''' with its PageTitle. The editor page is only held.
        ''' </summary>
        Public Sub New(ByVal Viewer As ctlDisplayDB, ByVal Editor As ctlEditDB)
            MyBase.New()

            _EditorPage = Editor
            _ViewerPage = Viewer

            _ViewerFrame = New TaskFrame
            With _ViewerPage
                .Dock = DockStyle.Fill
                With _ViewerFrame
                    .Controls.Add(_ViewerPage)
                    .Size = New Size(_ViewerPage.MinimumSize.Width, _ViewerPage.MinimumSize.Height)
                    .Text = _ViewerPage.PageTitle
                    .CollapseButtonVisible = True
                    .CollapseBehavior = TaskFrame.CollapseBehaviors.Animated
                End With
            End With

        End Sub


        Private _EditorPage As ctlEditDB
        Private _ViewerPage As ctlDisplayDB

        Private _FrameID As Integer
        Private _ViewerFrame As TaskFrame

        Friend Property FrameID As Integer
            Get
                Return _FrameID
            End Get
            Set(ByVal Value As Integer)
                _FrameID = Value
            End Set
        End Property

        Public ReadOnly Property EditorPage As ctlEditDB
            Get
                Return _EditorPage
            End Get
        End Property
        Public ReadOnly Property ViewerPage As ctlDisplayDB
            Get
                Return _ViewerPage
            End Get
        End Property
        Public ReadOnly Property ViewerFrame As TaskFrame
            Get
                Return _ViewerFrame
            End Get
        End Property

        ''' <summary>
        ''' Only drops references. The pages and the frame themselves are not disposed here.
        ''' </summary>
        Protected Sub Cleanup(ByVal Disposed As Boolean)
            _EditorPage = Nothing
            _ViewerPage = Nothing
            _ViewerFrame = Nothing
            If Disposed Then GC.SuppressFinalize(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Cleanup(True)
        End Sub
#End Region
    End Class


#Region "StepsCollection"
    ''''
    '''' MARS #2
    ''''  Steps holds all the information for the Tabs.
    ''''  This has been handled in a manner to both allow easy additions and
    ''''    make the tabs close (be removed).  
    ''''  This Collection creates all the Tabs at the same time by encapsulating
    ''''    the ViewerPages, TaskFrames, EditorPages, and adding everything to their
    ''''    respective homes.
    ''''  Routine Actions on Individual Tabs are handled here and include
    ''''   -  Move (Swap), 
    ''''   -  Create (Add)
    ''''   -  Destroy (Close).
    '''' 
    Friend Class StepsCollection
        Inherits CollectionBase


        '' Implement typesafe Add/Remove.

#Region "Nested Classes"
        Friend Delegate Sub PageRemovedEventHandler(ByVal CurrentStep As CheckInOutStep)
        Friend Event PageRemoved As PageRemovedEventHandler
        Friend Delegate Sub PageAddedEventHandler(ByVal CurrentStep As CheckInOutStep, ByVal Selected As Boolean)
        Friend Event PageAdded As PageAddedEventHandler

        Public Sub New()
            MyBase.New()

        End Sub

        'Use these methods, to set the cancel flag that will stop the action and leave the objects intact.
        Friend Delegate Sub BeforePageRemovedEventHandler(ByVal CurrentStep As CheckInOutStep, ByRef Cancel As Boolean)
        Friend Event BeforePageRemoved As BeforePageRemovedEventHandler
        Friend Delegate Sub BeforePageAddedEventHandler(ByVal CurrentStep As CheckInOutStep, ByRef Cancel As Boolean)
        Friend Event BeforePageAdded As BeforePageAddedEventHandler
#End Region


#Region "Methods"
        Public Sub Add(ByVal NewStep As CheckInOutStep)
            Add(NewStep, False)
        End Sub
        Public Sub Add(ByVal NewStep As CheckInOutStep, ByVal Selected As Boolean)
            ' A Nothing step is ignored without raising any event.
            If NewStep Is Nothing Then Exit Sub

            Dim Cancel As Boolean = False
            ' A BeforePageAdded handler can set Cancel to keep the step out of the list. PageAdded
            ' then never fires.
            RaiseEvent BeforePageAdded(NewStep, Cancel)

            If Not Cancel Then
                List.Add(NewStep)
                RaiseEvent PageAdded(NewStep, Selected)
            End If
        End Sub

        
        Public Sub Add(ByVal ViewerPage As ctlDisplayDB, ByVal EditorPage As ctlEditDB)
            Add(ViewerPage, EditorPage, False)
        End Sub
        Public Sub Add(ByVal ViewerPage As ctlDisplayDB, ByVal EditorPage As ctlEditDB, ByVal Selected As Boolean)
            Dim Cancel As Boolean = False
            Dim NewStep As New CheckInOutStep(ViewerPage, EditorPage)

            RaiseEvent BeforePageAdded(NewStep, Cancel)

            If Not Cancel Then
                List.Add(NewStep)
                RaiseEvent PageAdded(NewStep, Selected)
            End If

        End Sub

        Public Sub Remove(ByVal [Step] As CheckInOutStep)
            Dim Cancel As Boolean = False
            Dim found As Integer = IndexOf([Step])
            ' A step not in the collection is ignored, with no events and no Dispose.
            If found = -1 Then Exit Sub

            RaiseEvent BeforePageRemoved([Step], Cancel)

            If Not Cancel Then
                List.Remove([Step])
                ' PageRemoved is raised before Dispose because Dispose drops ViewerFrame, and the
                ' form's handler needs that frame to take it off the TaskPane.
                RaiseEvent PageRemoved([Step])
                [Step].Dispose()
            End If
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As CheckInOutStep
            Get
                Return CType(List(Index), CheckInOutStep)
            End Get
        End Property

        Public Function IndexOf(ByVal [Step] As CheckInOutStep) As Integer
            Return List.IndexOf([Step])
        End Function
        Public Function IndexOf(ByVal ViewerFrame As TaskFrame) As Integer
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.ViewerFrame Is ViewerFrame Then
                    Return Index
                End If
            Next
            Return -1
        End Function
        Public Function IndexOf(ByVal EditorPage As ctlEditDB) As Integer
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.EditorPage Is EditorPage Then
                    Return Index
                End If
            Next
            Return -1
        End Function
        Public Function IndexOf(ByVal ViewerPage As ctlDisplayDB) As Integer
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.ViewerPage Is ViewerPage Then
                    Return Index
                End If
            Next
            Return -1
        End Function
        Public Function Contains(ByVal [Step] As CheckInOutStep) As Boolean
            Return List.Contains([Step])
        End Function
        ''' <summary>
        ''' Falling off the end returns False, the Boolean default. The same holds for the other
        ''' Contains overloads.
        ''' </summary>
        Public Function Contains(ByVal ViewerFrame As TaskFrame) As Boolean
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.ViewerFrame Is ViewerFrame Then
                    Return True
                End If
            Next
        End Function
        Public Function Contains(ByVal EditorPage As ctlEditDB) As Boolean
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.EditorPage Is EditorPage Then
                    Return True
                End If
            Next
        End Function
        Public Function Contains(ByVal ViewerPage As ctlDisplayDB) As Boolean
            Dim Index As Int32
            Dim thisStep As CheckInOutStep
            For Index = 0 To List.Count - 1
                ' Should not be able to add non-Tabs,
                ' But in case we can, compare returns false.
                thisStep = CType(List(Index), CheckInOutStep)
                If thisStep.ViewerPage Is ViewerPage Then
                    Return True
                End If
            Next
        End Function

        ' Need to be sure all the Step Objects are properly Disposed of
        Protected Overrides Sub OnClear()
            Dim temp As CheckInOutStep
            If List.Count > 0 Then
                While List.Count > 0
                    temp = CType(List(0), CheckInOutStep)
                    ' Each step goes through Remove so that PageRemoved fires and the step is
                    ' disposed. The Count check above stops MyBase.Clear below from looping,
                    ' because that Clear calls OnClear again on an empty list.
                    Remove(temp)
                End While
                MyBase.Clear()
            End If
        End Sub

#End Region

    End Class

    'Propery Implementations
    Public ReadOnly Property Steps() As StepsCollection
        Get
            Return _Steps
        End Get
    End Property

    Friend Delegate Sub AddStepDelegate(ByVal ViewerPage As ctlDisplayDB, ByVal EditorPage As ctlEditDB, ByVal Selected As Boolean)
    Friend Delegate Sub RestoreDelegate()
    Friend Delegate Sub NoParamsDelegate()

#End Region

#End Region

    Private Sub fCheckOut_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

    End Sub

    Private Sub fCheckOut_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

#End Region

End Class
End Namespace
