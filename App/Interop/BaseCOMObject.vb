Imports WELROVO.WebRelated
Namespace Interop

    <System.Runtime.InteropServices.ComVisible(False)> _
    Public MustInherit Class BaseCOMObject
        Implements IDisposable


#Region "Base GUIDS"

        ''' <summary>
        ''' Friend constants, so only code in this assembly can read these identifiers; the class
        ''' itself is hidden from COM by ComVisible(False).
        ''' </summary>
        Friend Const ClassId As String = "DBB82C18-D1CC-4515-B324-2A188C882697"
        Friend Const InterfaceId As String = "384E7E9F-7517-4159-89D5-39A415871346"
        Friend Const EventsId As String = "B183C7E3-46E7-4abd-B2E5-12C85B58D5D3"

#End Region


#Region "Abstract Functions"

        Protected MustOverride Sub FireStatusEvent(ByVal StatusType As StatusTypes, ByVal StatusText As String, ByRef Cancel As Boolean)
        Protected MustOverride Sub FireInitializeEvent()
        Protected MustOverride Sub FireTerminateEvent()
        Public MustOverride Sub Dispose() Implements IDisposable.Dispose
        Public MustOverride Function ConnectedToInternet() As Boolean

#End Region

#Region "Commands"

        ''' <summary>
        ''' The base constructor raises the initialize event, so a derived override runs before the
        ''' derived class's field initializers and constructor body and must not rely on state they
        ''' set.
        ''' </summary>
        Protected Sub New()
            FireInitializeEvent()
        End Sub

        Protected Sub _Dispose()
            Cleanup(True)
        End Sub

        ''' <summary>
        ''' The terminate event is raised on every call; finalization is suppressed only when
        ''' Disposed is True, as it is through _Dispose.
        ''' </summary>
        Protected Overridable Sub Cleanup(ByVal Disposed As Boolean)
            Me.FireTerminateEvent()
            If Disposed Then
                GC.SuppressFinalize(Me)
            End If
        End Sub

        ''' <summary>
        ''' Delegates to ConnectedToWeb, resolved through the WELROVO.WebRelated import, so derived
        ''' classes can share one check behind ConnectedToInternet.
        ''' </summary>
        Protected Function _ConnectedToInternet() As Boolean
            Return ConnectedToWeb()
        End Function

#End Region

    End Class

End Namespace
