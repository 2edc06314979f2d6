' Wraps a check-out window object so that a COM host can open, show, hide and close it, and relays
' that object's requests back to the host as COM events. The host's raw window handle is wrapped
' in ComWindowHelper so the dialog can take a non-.NET window as its owner. Requests carrying
' ByRef values are re-raised with the same variables, so a host handler's answers flow back into
' the inner object. Most relays swallow exceptions, which leaves those values as they were.
' Dispose releases the inner object, and every other member goes through that same object.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports WELROVO.Windows.UI
Imports WELROVO.Windows.UI.Controls


Namespace Interop

#Region "CheckOut"
    ''' <summary>
    ''' ComSourceInterfaces ties the Public Events below to the DCheckOutEvents dispinterface,
    ''' matched by name. ClassInterfaceType.None means COM clients reach the methods only through
    ''' ICheckOut.
    ''' </summary>
    <ComSourceInterfaces(GetType(DCheckOutEvents))> _
  <ClassInterface(ClassInterfaceType.None), _
  Guid("C4F4098A-89A0-4A08-A141-BC05B43AA1A2")> _
        Public NotInheritable Class CheckOut
        Implements ICheckOut, IDisposable

        ''' <summary>
        ''' Same value as the Guid attribute above; the two must be changed together.
        ''' </summary>
        Public Const ClassId As String = "C4F4098A-89A0-4A08-A141-BC05B43AA1A2"
        Public Const InterfaceId As String = "6124A00F-C50E-4983-BEBD-BCCE06F8FD33"
        Public Const EventsId As String = "711405DB-1A96-41B1-A5FF-C90832E595D7"

        ''' <summary>
        ''' Each event is raised only from a handler of objCheckOut, or from one of the Protected
        ''' _Clicked methods. None is raised on its own initiative.
        ''' </summary>
        Public Event SelectServiceCode As Controls.SelectServiceCodeDelegate
        Public Event AddTreatmentCode As Controls.AddTreatmentCodeDelegate
        Public Event ChangeCoverage As Controls.ChangeCoverageDelegate
        Public Event SelectToothNumber As Controls.SelectToothNumberDelegate
        Public Event DisplayAppointment As DisplayAppointmentDelegate
        Public Event SelectUDDBS As Controls.SelectUDDBSDelegate
        Public Event DisplayFamilyTable As DisplayFamilyTableDelegate
        Public Event DisplayPatient As DisplayPatientDelegate
        Public Event SelectProvider As Controls.SelectProviderDelegate
        Public Event PrintReceipt As PrintReceiptDelegate
        Public Event RecalculateBalance As RecalculateBalanceDelegate
        Public Event SelectDollarAmount As Controls.SelectDollarAmountDelegate
        Public Event SelectSurface As Controls.SelectSurfaceDelegate
        Public Event DistributePayment As Controls.DistributePaymentDelegate
        Public Event DisplayFamilyAging As DisplayFamilyAgingDelegate
        Public Event DisplayTransaction As DisplayTransactionDelegate
        Public Event IssuePayment As Controls.IssuePaymentDelegate
        Public Event PrintInsuranceClaim As Controls.PrintInsuranceClaimDelegate
        Public Event DisplayTransactionHistory As DisplayTransactionHistoryDelegate

        ''' <summary>
        ''' WithEvents is what lets the Handles clauses below bind to this instance. It is created
        ''' together with the wrapper and set to Nothing by Cleanup, so members other than Dispose
        ''' must not be called after disposal.
        ''' </summary>
        Private WithEvents objCheckOut As New WELROVO.Windows.UI.CheckInOut(True)

        ''' <summary>
        ''' Calling Dispose more than once is harmless, because Cleanup checks for Nothing before
        ''' disposing.
        ''' </summary>
        Public Sub Dispose() Implements ICheckOut.Dispose, IDisposable.Dispose
            Cleanup(True)
        End Sub

        ''' <summary>
        ''' The Disposed flag only decides whether finalization is suppressed. The inner object is
        ''' released either way.
        ''' </summary>
        Protected Sub Cleanup(ByVal Disposed As Boolean)
            If objCheckOut IsNot Nothing Then objCheckOut.Dispose()
            objCheckOut = Nothing
            If Disposed Then
                GC.SuppressFinalize(Me)
            End If
        End Sub

        ''' <summary>
        ''' Reads back the value that the most recent Show or ShowDialog call assigned, or any value
        ''' the inner object has changed since.
        ''' </summary>
        Public ReadOnly Property PatientID() As Integer
            Get
                Return objCheckOut.PatientID
            End Get
        End Property

        Public WriteOnly Property DataLocation() As String
            Set(<MarshalAs(UnmanagedType.BStr)> ByVal Value As String)
                objCheckOut.DataLocation = Value
            End Set
        End Property

        ''' <summary>
        ''' The owner handle arrives as a bare IntPtr, while the inner object expects an
        ''' IWin32Window, so it is wrapped first. The Boolean result is whatever ShowCheckOutDialog
        ''' returns, assigned through the function name.
        ''' </summary>
        Public Function ShowDialog(ByVal PatientID As Integer, ByVal hWndOwner As IntPtr) As Boolean Implements ICheckOut.ShowDialog
            objCheckOut.PatientID = PatientID
            Dim win32 As New ComWindowHelper
            win32.hWnd = hWndOwner
            ShowDialog = objCheckOut.ShowCheckOutDialog(win32)
            win32 = Nothing
        End Function


        ''' <summary>
        ''' Modeless counterpart of ShowDialog. It sets the same PatientID but passes no owner
        ''' window.
        ''' </summary>
        Public Sub Show(ByVal PatientID As Integer) Implements ICheckOut.Show
            objCheckOut.PatientID = PatientID
            objCheckOut.ShowCheckOut()
        End Sub

        ''' <summary>
        ''' Turns each link request into a parameterless COM event, with recalculation as the one
        ''' exception. Link types not listed here raise nothing.
        ''' </summary>
        Private Sub objCheckOut_LinkClicked(ByVal LinkType As Controls.LinkRequestTypes) Handles objCheckOut.LinkClicked
            Select Case LinkType
                Case Controls.LinkRequestTypes.Appointment
                    RaiseEvent DisplayAppointment()
                Case Controls.LinkRequestTypes.FamilyTable
                    RaiseEvent DisplayFamilyTable()
                Case Controls.LinkRequestTypes.Aging
                    RaiseEvent DisplayFamilyAging()
                Case Controls.LinkRequestTypes.Patient
                    RaiseEvent DisplayPatient()
                Case Controls.LinkRequestTypes.Transaction
                    RaiseEvent DisplayTransaction()
                Case Controls.LinkRequestTypes.TransactionHistory
                    RaiseEvent DisplayTransactionHistory()
                Case Controls.LinkRequestTypes.Receipt
                    RaiseEvent PrintReceipt()
                ' Both recalculation requests raise a single event. ForceReCalcBalance passes True
                ' and ReCalcBalance passes False, so hosts tell them apart by the argument.
                Case Controls.LinkRequestTypes.ReCalcBalance, Controls.LinkRequestTypes.ForceReCalcBalance
                    RaiseEvent RecalculateBalance(LinkType = Controls.LinkRequestTypes.ForceReCalcBalance)
            End Select
        End Sub


        Public Sub Activate() Implements ICheckOut.Activate
            objCheckOut.Activate()
        End Sub

        Public Sub Hide() Implements ICheckOut.Hide
            objCheckOut.Hide()
        End Sub

        Public Sub Minimize() Implements ICheckOut.Minimize
            objCheckOut.Minimize()
        End Sub

        Public Sub Restore() Implements ICheckOut.Restore
            objCheckOut.Restore()
        End Sub

        Public Sub RefreshCurrentTask() Implements ICheckOut.RefreshCurrentTask
            objCheckOut.RefreshCurrentTask()
        End Sub

        Public Sub RefreshAllTasks() Implements ICheckOut.RefreshAllTasks
            objCheckOut.RefreshAllTasks()
        End Sub

        ''' <summary>
        ''' Raises the same event as objCheckOut_SelectServiceCode. Any exception from the host
        ''' handler is discarded, so the ByRef values keep whatever they held when the exception
        ''' occurred.
        ''' </summary>
        Protected Sub SelectServiceCode_Clicked(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
            Try
                RaiseEvent SelectServiceCode(ServiceCodeID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub


        ''' <summary>
        ''' ServiceCodeID is passed ByVal, while TreatmentID and Canceled are ByRef so the host can
        ''' return a new treatment and a cancel flag.
        ''' </summary>
        Protected Sub AddTreatmentCode_Clicked(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)

            Try
                RaiseEvent AddTreatmentCode(ServiceCodeID, TreatmentID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Protected Sub ChangeCoverage_Clicked(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
            Try
                RaiseEvent ChangeCoverage(CoverageID, PatientEmployerID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub


        ''' <summary>
        ''' This follows the pattern used by most handlers below. The ByRef arguments are forwarded
        ''' unchanged to the COM event, so the host writes its answer straight into the inner
        ''' object's variables. Exceptions are caught and ignored so a failing host handler does not
        ''' propagate into the dialog.
        ''' </summary>
        Private Sub objCheckOut_AddTreatmentCode(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean) Handles objCheckOut.AddTreatmentCode
            Try
                RaiseEvent AddTreatmentCode(ServiceCodeID, TreatmentID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Private Sub objCheckOut_ChangeCoverage(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean) Handles objCheckOut.ChangeCoverage
            Try
                RaiseEvent ChangeCoverage(CoverageID, PatientEmployerID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Private Sub objCheckOut_SelectServiceCode(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean) Handles objCheckOut.SelectServiceCode
            Try
                RaiseEvent SelectServiceCode(ServiceCodeID, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' DollarAmount is a Decimal ByRef, so the host's chosen amount is returned through it.
        ''' </summary>
        Private Sub objCheckOut_SelectDollarAmount(ByRef DollarAmount As Decimal, ByRef Canceled As Boolean) Handles objCheckOut.SelectDollarAmount
            Try
                RaiseEvent SelectDollarAmount(DollarAmount, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Private Sub objCheckOut_SelectProvider(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean) Handles objCheckOut.SelectProvider


            ' Replaces Nothing with an empty string before the raise, so host handlers receive a
            ' string rather than Nothing for the initials.
            If ProviderInitials Is Nothing Then ProviderInitials = ""

            Try
                RaiseEvent SelectProvider(ProviderID, ProviderInitials, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try

        End Sub

        Private Sub objCheckOut_SelectSurface(ByRef Surface As String, ByRef Canceled As Boolean) Handles objCheckOut.SelectSurface

            ' Same Nothing-to-empty normalisation as for provider initials, applied before the
            ' host sees the value.
            If Surface Is Nothing Then Surface = ""

            Try
                RaiseEvent SelectSurface(Surface, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Private Sub objCheckOut_SelectToothNumber(ByRef ToothNumber As String, ByRef Canceled As Boolean) Handles objCheckOut.SelectToothNumber

            ' ToothNumber is a string, not a number, and is normalised to an empty string when it
            ' is Nothing.
            If ToothNumber Is Nothing Then ToothNumber = ""

            Try
                RaiseEvent SelectToothNumber(ToothNumber, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        Private Sub objCheckOut_SelectUDDBS(ByVal DatabaseName As String, ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, ByRef SelectionString As String, ByRef Canceled As Boolean) Handles objCheckOut.SelectUDDBS

            ' Only DatabaseName and SelectionString are normalised here. SelectionString is the
            ' ByRef result the host fills in.
            If DatabaseName Is Nothing Then DatabaseName = ""
            If SelectionString Is Nothing Then SelectionString = ""

            Try
                RaiseEvent SelectUDDBS(DatabaseName, DatabaseTitle, MultiSelect, ShowLetter, SelectionString, Canceled)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' The ID arrays are ByRef, so a host handler may replace either array. MedicalFormOnly is
        ''' input only.
        ''' </summary>
        Private Sub objCheckOut_PrintInsuranceClaim(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean) Handles objCheckOut.PrintInsuranceClaim
            Try
                RaiseEvent PrintInsuranceClaim(DentalTxIDs, MedicalTxIDs, MedicalFormOnly)
            Catch e As System.Runtime.InteropServices.COMException

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Forwards to the inner object without touching objCheckOut, so the wrapper can still be
        ''' shown again until Dispose is called.
        ''' </summary>
        Public Sub Close() Implements ICheckOut.Close
            objCheckOut.Close()
        End Sub


        ''' <summary>
        ''' Unlike the handlers above, this has no Try block, so an exception from the host's
        ''' handler propagates back into objCheckOut.
        ''' </summary>
        Private Sub objCheckOut_DistributePayment(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs() As Integer) Handles objCheckOut.DistributePayment
            RaiseEvent DistributePayment(PaymentID, DistributionType, DentalTxIDs)
        End Sub

        ''' <summary>
        ''' PaymentID is ByRef: the host returns the ID of the issued payment through it. Like
        ''' DistributePayment, exceptions are not caught here.
        ''' </summary>
        Private Sub objCheckOut_IssuePayment(ByVal ServiceCodeID As Integer, ByVal Description As String, ByVal DollarAmount As Decimal, ByRef PaymentID As Integer) Handles objCheckOut.IssuePayment
            RaiseEvent IssuePayment(ServiceCodeID, Description, DollarAmount, PaymentID)
        End Sub


    End Class
#End Region


End Namespace

''' <summary>
''' Minimal IWin32Window that carries a window handle supplied by the caller, so a COM host's HWND
''' can be passed wherever WinForms expects an owner window.
''' </summary>
Friend Class ComWindowHelper
    Implements IWin32Window

    Public Const ClassId As String = "CCFC01DC-EB6C-49E5-8D9B-218F4BEC7489"
    Public Const InterfaceId As String = "4D94F647-89A8-48DC-B3B6-CB0E9CC293F2"
    Public Const EventsId As String = "1B8E71B8-5182-4D83-AFDC-112AC2D68AAF"

    ''' <summary>
    ''' Holds IntPtr.Zero until hWnd is assigned.
    ''' </summary>
    Private _Handle As IntPtr

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Read-only view required by IWin32Window. It returns the same field that hWnd sets.
    ''' </summary>
    Public ReadOnly Property Handle() As IntPtr Implements System.Windows.Forms.IWin32Window.Handle
        Get
            Return _Handle
        End Get
    End Property

    ''' <summary>
    ''' Writable alias of Handle, used by CheckOut.ShowDialog to store the owner handle before the
    ''' dialog is shown.
    ''' </summary>
    Public Property hWnd() As IntPtr
        Get
            Return _Handle
        End Get
        Set(ByVal value As IntPtr)
            _Handle = value
        End Set
    End Property
End Class
