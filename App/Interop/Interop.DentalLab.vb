' Declares the gender and lab-case status enums, the IBaseCOMObject interface and the event
' delegates used by LabCase and its data classes.
Option Strict Off
Option Explicit On

Namespace Interop
#Region " From WebClientProtocol "
Public Enum GenderValues
	''' <summary>
	''' As member 0, unspecified is the value a new Patient's Gender holds.
	''' </summary>
	unspecified
	Male
	Female
End Enum
#End Region

#Region " BaseDentalLab "
''' <summary>
''' Numbered 0 to 11 by position. GetOrderStatus parses the service's status text by these names,
''' and Order.Status stores the names, so renaming a member changes which texts are recognised.
''' </summary>
Public Enum LabCaseStatus
    Unspecified
    Received
    SendToLab
    LabInProgress1
    LabInProgress2
    LabInProgress3
    LabInProgress4
    LabInProgress5
    MailedFromLab
    ReceivedFromLab
    MailedToDentist
    ReceivedByDentist
End Enum

#End Region

#Region " Support Interfaces and Delegates "
<System.Runtime.InteropServices.ComVisible(False)> Public Interface IBaseCOMObject
    Inherits IDisposable
    Function ConnectedToInternet() As Boolean
End Interface
<System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub InitializeDelegate()
<System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub TerminateDelegate()
#End Region

#Region " Common Enumerations "
Public Enum StatusTypes
    Unspecified
End Enum

''' <summary>
''' Cancel is ByRef so that a Status handler can signal back to the code raising the event.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub StatusDelegate(ByVal StatusType As StatusTypes, _
                                                                                      ByVal StatusText As String, _
                                                                                      ByRef Cancel As Boolean)

#End Region

End Namespace
