' Declares the dispatch-only COM event interface that a checkout component uses to call back into
' its host. The calls cover showing screens, printing, recalculating the balance, prompting for
' choices and handling payments. Prompt methods get their answer back through ByRef parameters,
' plus a Canceled flag the host sets when the user backs out. Because the interface is
' IDispatch-only, the host binds each call by name at run time, and the Guid identifies the event
' interface to COM.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices
Imports WELROVO.Windows.UI
Imports WELROVO.Windows.UI.Controls

Namespace Interop
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)> _
<Guid("711405DB-1A96-41B1-A5FF-C90832E595D7")> _
Public Interface DCheckOutEvents
    Sub DisplayAppointment()
    Sub DisplayFamilyTable()
    Sub PrintInsuranceClaim(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean)
    Sub DisplayPatient()
    Sub PrintReceipt()
    Sub RecalculateBalance(ByVal MustRecalculate As Boolean)
    ''' <summary>
    ''' The caller reads ServiceCodeID only after checking Canceled, since a canceled prompt leaves
    ''' the ID unset.
    ''' </summary>
    Sub SelectServiceCode(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
    Sub AddTreatmentCode(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
    Sub ChangeCoverage(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
    Sub SelectToothNumber(<MarshalAs(UnmanagedType.BStr)> ByRef ToothNumber As String, ByRef Canceled As Boolean)
    Sub SelectSurface(<MarshalAs(UnmanagedType.BStr)> ByRef Surface As String, ByRef Canceled As Boolean)
    Sub SelectUDDBS(<MarshalAs(UnmanagedType.BStr)> ByVal DatabaseName As String, <MarshalAs(UnmanagedType.BStr)> ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, <MarshalAs(UnmanagedType.BStr)> ByRef SelectionString As String, ByRef Canceled As Boolean)
    Sub SelectProvider(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean)
    ''' <summary>
    ''' The Currency attribute converts the Decimal to COM's fixed-point currency type with four
    ''' decimal places, so the amount must fit that range.
    ''' </summary>
    Sub SelectDollarAmount(<MarshalAs(UnmanagedType.Currency)> ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)
    Sub DisplayFamilyAging()
    Sub DisplayTransaction()
    Sub DisplayTransactionHistory()
    Sub IssuePayment(ByVal ServiceCodeID As Integer, <MarshalAs(UnmanagedType.BStr)> ByVal Description As String, <MarshalAs(UnmanagedType.Currency)> ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)
    Sub DistributePayment(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs() As Integer)
End Interface
End Namespace
