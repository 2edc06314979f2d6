' Declares delegate types matching the display, print and recalculate methods of the checkout
' event interface. ComVisible(False) keeps them out of the exported type library.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices

Namespace Interop
<ComVisible(False)> _
Public Delegate Sub DisplayAppointmentDelegate()

<ComVisible(False)> _
Public Delegate Sub DisplayFamilyAgingDelegate()

<ComVisible(False)> _
Public Delegate Sub DisplayFamilyTableDelegate()

<ComVisible(False)> _
Public Delegate Sub DisplayPatientDelegate()

<ComVisible(False)> _
Public Delegate Sub DisplayTransactionDelegate()

<ComVisible(False)> _
Public Delegate Sub DisplayTransactionHistoryDelegate()

<ComVisible(False)> _
Public Delegate Sub PrintReceiptDelegate()

''' <summary>
''' The Boolean has the same shape as RecalculateBalance in the event interface.
''' </summary>
<ComVisible(False)> _
Public Delegate Sub RecalculateBalanceDelegate(ByVal MustRecalculate As Boolean)
End Namespace
