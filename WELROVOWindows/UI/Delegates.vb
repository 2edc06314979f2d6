' Declares delegate types for notifications that carry the affected patient's ID, plus the
' treatment's ID when a treatment is entered.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices

Namespace UI
<ComVisible(False)> _
Public Delegate Sub InsuranceChangedDelegate(ByVal PatientID As Integer)

<ComVisible(False)> _
Public Delegate Sub PatientChangedDelegate(ByVal PatientID As Integer)

<ComVisible(False)> _
Public Delegate Sub TreatmentEnteredDelegate(ByVal PatientID As Integer, ByVal TreatmentID As Integer)
End Namespace
