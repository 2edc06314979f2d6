' Declares the dual COM interface a host uses to drive the checkout window, either modally or
' modelessly, for one patient.
Option Strict On
Option Explicit On 

Imports WELROVO.Windows.UI.Controls
Imports System.Runtime.InteropServices

Namespace Interop
<Guid("6124A00F-C50E-4983-BEBD-BCCE06F8FD33")> _
<InterfaceType(ComInterfaceType.InterfaceIsDual)> _
Public Interface ICheckOut
    ''' <summary>
    ''' hWndOwner is a native window handle, so a host outside .NET can parent the modal dialog.
    ''' </summary>
    Function ShowDialog(ByVal PatientID As Integer, ByVal hWndOwner As IntPtr) As Boolean
    Sub Show(ByVal PatientID As Integer)
    Sub Dispose()
    Sub Activate()
    Sub Minimize()
    Sub Restore()
    Sub Hide()
    Sub RefreshAllTasks()
    Sub RefreshCurrentTask()
    Sub Close()
End Interface
End Namespace
