' Stand-in for the WELROVO web services (not the company's server): maps the company's web-service
' addresses to the stand-in server, for a client whose Url its host cannot set (Interop.LabCase).
' A host registers it before its first call, e.g. from its .config's appSettings:
'   StandInRedirect.Register(ConfigurationManager.AppSettings("WebServicesStandIn"))
' (Mono does not read system.net/webRequestModules from a .config, so the registration is made in
' code.) Every request for https:// or http://www.welrovo.net/ then goes to the same path at Target.
Public Class StandInRedirect
    Implements IWebRequestCreate

    Public Shared ReadOnly CompanyAddresses() As String = {"https://www.welrovo.net/", "http://www.welrovo.net/"}

    ''' <summary>The stand-in's base address, such as http://127.0.0.1:8733/.</summary>
    Public Target As String

    ''' <summary>Registers a redirect to Target for the company's addresses and returns it.</summary>
    Public Shared Function Register(ByVal Target As String) As StandInRedirect
        Dim Redirect As New StandInRedirect With {.Target = Target}
        For Each Prefix As String In CompanyAddresses
            WebRequest.RegisterPrefix(Prefix, Redirect)
        Next
        Return Redirect
    End Function

    ''' <summary>With Target Nothing the request goes to its own address.</summary>
    Public Function Create(ByVal Address As Uri) As WebRequest Implements IWebRequestCreate.Create
        If Target Is Nothing Then Return WebRequest.CreateDefault(Address)
        Return WebRequest.CreateDefault(New Uri(New Uri(Target), Address.PathAndQuery))
    End Function

End Class
