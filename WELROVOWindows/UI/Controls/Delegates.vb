' Declares delegate types whose signatures and marshaling attributes match the prompt, payment and
' printing methods of the checkout event interface. Matching the attributes keeps results flowing
' back the same way: ByRef outputs and the Canceled flag set by the invoked method are visible to
' the caller once Invoke returns. ComVisible(False) keeps these types out of the exported type
' library.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices

Namespace UI.Controls
<ComVisible(False)> _
Public Delegate Sub AddTreatmentCodeDelegate(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub ChangeCoverageDelegate(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub DistributePaymentDelegate(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs() As Integer)

<ComVisible(False)> _
Public Delegate Sub IssuePaymentDelegate(ByVal ServiceCodeID As Integer, <MarshalAs(UnmanagedType.BStr)> ByVal Description As String, <MarshalAs(UnmanagedType.Currency)> ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)

''' <summary>
''' A single delegate covers every display-style link request, with the LinkRequestTypes value
''' choosing which screen is wanted.
''' </summary>
<ComVisible(False)> _
Public Delegate Sub LinkClickedDelegate(ByVal LinkType As LinkRequestTypes)

<ComVisible(False)> _
Public Delegate Sub PrintInsuranceClaimDelegate(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean)

''' <summary>
''' The amount goes in and comes back through the same ByRef Decimal, so the callee can change the
''' starting value it receives.
''' </summary>
<ComVisible(False)> _
Public Delegate Sub SelectDollarAmountDelegate(<MarshalAs(UnmanagedType.Currency)> ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub SelectProviderDelegate(ByRef ProviderID As Integer, <MarshalAs(UnmanagedType.BStr)> ByRef ProviderInitials As String, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub SelectServiceCodeDelegate(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub SelectSurfaceDelegate(<MarshalAs(UnmanagedType.BStr)> ByRef Surface As String, ByRef Canceled As Boolean)

<ComVisible(False)> _
Public Delegate Sub SelectToothNumberDelegate(<MarshalAs(UnmanagedType.BStr)> ByRef ToothNumber As String, ByRef Canceled As Boolean)

''' <summary>
''' MultiSelect and ShowLetter shape the prompt, and SelectionString carries the chosen entries back
''' as one string.
''' </summary>
<ComVisible(False)> _
Public Delegate Sub SelectUDDBSDelegate(<MarshalAs(UnmanagedType.BStr)> ByVal DatabaseName As String, <MarshalAs(UnmanagedType.BStr)> ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, <MarshalAs(UnmanagedType.BStr)> ByRef SelectionString As String, ByRef Canceled As Boolean)
End Namespace
