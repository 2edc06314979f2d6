Option Strict Off
Option Explicit On

Imports WELROVO.Windows.UI
Imports System.Data.OleDb
Namespace UI.Controls

    Friend Class ctlEditDB
#Region "Public Events"
        ''' <exclude/>
        Public Event SelectProvider As SelectProviderDelegate
        ''' <exclude/>
        Public Event SelectDollarAmount As SelectDollarAmountDelegate
        ''' <exclude/>
        Public Event SelectSurface As SelectSurfaceDelegate
        ''' <exclude/>
        Public Event AddTreatmentCode As AddTreatmentCodeDelegate
        ''' <exclude/>
        Public Event SelectUDDBS As SelectUDDBSDelegate
        ''' <exclude/>
        Public Event PrintInsuranceClaim As PrintInsuranceClaimDelegate
        ''' <exclude/>
        Public Event SelectToothNumber As SelectToothNumberDelegate
        ''' <exclude/>
        Public Event IssuePayment As IssuePaymentDelegate
        ''' <exclude/>
        Public Event SelectServiceCode As SelectServiceCodeDelegate
        ''' <exclude/>
        Public Event DistributePayment As DistributePaymentDelegate
        ''' <exclude/>
        Public Event ChangeCoverage As ChangeCoverageDelegate
#End Region

        ''' <summary>
        ''' Shares a connection the caller already holds. Me.New() runs first so the designer setup
        ''' and the supported operations are in place before the connection is swapped in.
        ''' </summary>
        Public Sub New(ByVal Conn As OleDbConnection)
            Me.New()
            ' With no connection the base class keeps its own, and bSharedConnection stays unset.
            If Conn Is Nothing Then Return
            MyBase._Connection = Nothing
            MyBase._Connection = Conn
            ' Flags that the connection came from the caller rather than from this control.
            MyBase.bSharedConnection = True
        End Sub

        Public Sub New()
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            MyBase._SupportedOps = CRUD_OPS.READ Or CRUD_OPS.UPDATE	' This form allows edits
            ' LinkClicked is the only event exposed to the host.
            MyBase._ExposedEvents = HandledEvents.LinkClicked
            ' Also sets the priority of the background save thread in UpdateDataAsync.
            AsyncLoadPriority = Threading.ThreadPriority.Normal
        End Sub

#Region "Navigation Properties"
        Private _AllowCancel As Boolean = True
        ''' <summary>
        ''' Determins if the Cancel button is available to the end user
        ''' </summary>
        <System.ComponentModel.Category("Navigation Setup"), _
         System.ComponentModel.Description("Determins if the Cancel button is available to the end user"), _
         System.ComponentModel.DefaultValue(True)> _
        Public Overridable Property AllowCancel() As Boolean
            Get
                Return _AllowCancel
            End Get
            Set(ByVal Value As Boolean)
                _AllowCancel = Value
            End Set
        End Property

        Private _AllowBack As Boolean = True
        ''' <summary>
        ''' Determins if the Back button is available to the end user
        ''' </summary>
        <System.ComponentModel.Category("Navigation Setup"), _
       System.ComponentModel.Description("Determins if the Back button is available to the end user"), _
       System.ComponentModel.DefaultValue(True)> _
        Public Overridable Property AllowBack() As Boolean
            Get
                Return _AllowBack
            End Get
            Set(ByVal Value As Boolean)
                _AllowBack = Value
            End Set
        End Property

        Private _AllowNext As Boolean = True
        ''' <summary>
        ''' Determins if the Next button is available to the end user
        ''' </summary>
        <System.ComponentModel.Category("Navigation Setup"), _
       System.ComponentModel.Description("Determins if the Next button is available to the end user"), _
       System.ComponentModel.DefaultValue(True)> _
        Public Overridable Property AllowNext() As Boolean
            Get
                Return _AllowNext
            End Get
            Set(ByVal Value As Boolean)
                _AllowNext = Value
            End Set
        End Property

        Private _AllowFinish As Boolean = True
        ''' <summary>
        ''' Determins if the Finish button is available to the end user
        ''' </summary>
        <System.ComponentModel.Category("Navigation Setup"), _
       System.ComponentModel.Description("Determins if the Finish button is available to the end user"), _
       System.ComponentModel.DefaultValue(True)> _
        Public Overridable Property AllowFinish() As Boolean
            Get
                Return _AllowFinish
            End Get
            Set(ByVal Value As Boolean)
                _AllowFinish = Value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the designer because it is computed at run time. Derived panels can override
        ''' it to add their own checks on top of AllowNext.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Overridable ReadOnly Property CanClickNext() As Boolean
            Get
                Return Me.AllowNext
            End Get
        End Property

        ''' <summary>
        ''' Hidden from the designer; derived panels can override it to add their own checks on top
        ''' of AllowFinish.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Overridable ReadOnly Property CanClickFinish() As Boolean
            Get
                Return Me.AllowFinish
            End Get
        End Property
#End Region

#Region "Eventing Procedures"

        ''' <summary>
        ''' This procedure is called to save the current data on the form
        ''' </summary>
        Public Overridable Function UpdateData(ByVal RecordID As Integer, ByVal DataLocation As String) As Boolean
            ' Reports success without saving while a load is in progress, so a save cannot write
            ' back half-loaded fields.
            If LoadingData Then Return True
            ' With nothing changed, it returns True so the wizard can move on without touching the
            ' database.
            If Not _NeedToSave Then Return True
            ' DataLocation is not passed to SaveData, so it must be set on the instance before the
            ' save runs.
            Me.DataLocation = DataLocation
            Me.RecordID = RecordID
            Return SaveData(RecordID)
        End Function

        Private ReadOnly SaveLock As New Object

        Public Overridable Function UpdateDataAsync(ByVal RecordID As Integer, ByVal DataLocation As String) As Boolean
            ' Same guards as UpdateData, so an async call with nothing to save starts no thread.
            If LoadingData Then Return True
            If Not _NeedToSave Then Return True
            ' SaveDataAsync takes no arguments and reads these properties instead. Each thread sets
            ' them itself and saves while holding SaveLock, so a second call cannot overwrite the
            ' record or folder of a save that is still running.
            ' A background thread does not keep the process alive on exit, so a save still running
            ' at shutdown can be cut off.
            Dim UpdateThread As New Threading.Thread(Sub()
                                                   SyncLock SaveLock
                                                       Me.DataLocation = DataLocation
                                                       Me.RecordID = RecordID
                                                       SaveDataAsync()
                                                   End SyncLock
                                               End Sub)
            With UpdateThread
                .IsBackground = True
                UpdateThread.Name = Me.Name & "Update"
                .Priority = AsyncLoadPriority
                .Start()
            End With
            ' Returns True once the thread starts. The outcome of the save is not reported to the
            ' caller.
            Return True
        End Function

        ''' <summary>
        ''' This procedure is called to obtain a Service Code
        ''' </summary>
        Protected Sub FireSelectServiceCode(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
            ' Handlers return their results through the ByRef arguments. With no handler attached,
            ' ServiceCodeID and Canceled come back unchanged.
            RaiseEvent SelectServiceCode(ServiceCodeID, Canceled)
        End Sub

        ''' <summary>
        ''' This function Adds a Treatment Code assigning it to a patient
        ''' </summary>
        Protected Sub FireAddTreatmentCode(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
            RaiseEvent AddTreatmentCode(ServiceCodeID, TreatmentID, Canceled)
        End Sub

        ''' <summary>
        ''' This function is used to change the Patient Coverage associated to the Patient
        ''' </summary>
        ''' <param name="CoverageID">The database ID of the Coverage that will be used.</param>
        ''' <param name="PatientEmployerID">The database ID of the Coverage Record that will be used.</param>
        ''' <remarks>When a person has a secondary coverage and chooses to use the secondary coverage, then this
        ''' function is used to switch from Plan A to Plan B.
        ''' </remarks>
        Protected Sub FireChangeCoverage(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
            RaiseEvent ChangeCoverage(CoverageID, PatientEmployerID, Canceled)
        End Sub

        ''' <summary>
        ''' This procedure is called to obtain a Tooth Number
        ''' </summary>
        Protected Sub FireSelectToothNumber(ByRef ToothNumber As String, ByRef Canceled As Boolean)
            ' With no handler attached, ToothNumber and Canceled come back unchanged.
            RaiseEvent SelectToothNumber(ToothNumber, Canceled)
        End Sub


        ''' <summary>
        ''' This procedure is called to obtain a selection from the data store
        ''' </summary>
        Protected Sub FireSelectUDDBS(ByVal DatabaseName As String, ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, ByRef SelectionString As String, ByRef Canceled As Boolean)
            RaiseEvent SelectUDDBS(DatabaseName, DatabaseTitle, MultiSelect, ShowLetter, SelectionString, Canceled)
        End Sub

        ''' <summary>
        ''' This procedure is called to obtain a Provider Initials
        ''' </summary>
        Protected Sub FireSelectProvider(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean)
            RaiseEvent SelectProvider(ProviderID, ProviderInitials, Canceled)
        End Sub

        ''' <summary>
        ''' Obtain a dollar amount
        ''' </summary>
        Protected Sub FireSelectDollarAmount(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)> ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)
            RaiseEvent SelectDollarAmount(DollarAmount, Canceled)
        End Sub

        ''' <summary>
        ''' Obtain a Surface code
        ''' </summary>
        Protected Sub FireSelectSurface(ByRef Surface As String, ByRef Canceled As Boolean)
            RaiseEvent SelectSurface(Surface, Canceled)
        End Sub

        ''' <summary>
        ''' Print the insurance claim forms
        ''' </summary>
        Protected Sub FirePrintInsuranceClaim(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean)
            ' The arrays are passed ByRef, so a handler may replace them and the caller sees the
            ' new arrays.
            RaiseEvent PrintInsuranceClaim(DentalTxIDs, MedicalTxIDs, MedicalFormOnly)
        End Sub
        ''' <summary>
        ''' Issues a payment.
        ''' </summary>
        Protected Sub FireIssuePayment(ByVal ServiceCodeID As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Description As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)> ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)
            ' The host writes the new payment's ID back into PaymentID. With no handler attached,
            ' it keeps the value passed in.
            RaiseEvent IssuePayment(ServiceCodeID, Description, DollarAmount, PaymentID)
        End Sub

        ''' <summary>
        ''' Distributes a Payment 
        ''' </summary>
        Protected Sub FireDistributePayment(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs() As Integer)
            ' A handler may replace DentalTxIDs, and the caller sees the replacement.
            RaiseEvent DistributePayment(PaymentID, DistributionType, DentalTxIDs)
        End Sub


#End Region

    End Class

End Namespace
