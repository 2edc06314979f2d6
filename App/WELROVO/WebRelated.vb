Imports System.Net

Namespace WELROVO
''' <summary>
''' Whether the WELROVO web services can be reached from this machine.
''' </summary>
Public Module WebRelated

    ''' <summary>
    ''' The address the web services live at. A caller that points its service proxies elsewhere
    ''' (such as a local server) sets this to the same place.
    ''' </summary>
    Public WebServicesAddress As String = "http://www.welrovo.net/"

    ''' <summary>
    ''' True when a web server answers at WebServicesAddress, whatever the status it answers with;
    ''' False when the name does not resolve or nothing answers within the timeout.
    ''' </summary>
    Public Function ConnectedToWeb() As Boolean
        Try
            Dim Request As WebRequest = WebRequest.Create(WebServicesAddress)
            Request.Timeout = 10000
            Request.GetResponse().Close()
            Return True
        Catch ex As WebException
            If ex.Response Is Nothing Then Return False
            ex.Response.Close()
            Return True
        End Try
    End Function

End Module
End Namespace
