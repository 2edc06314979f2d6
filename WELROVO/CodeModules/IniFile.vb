' Reads text and integer values from INI files through the kernel32 private-profile functions.
' Both GetINIValue overloads pass the file name through GetIniPath, so every read takes the
' CommonApplicationData copy when GetIniPath picks it.
Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
Imports System.Security

Namespace CodeModules
Public Module IniFile
    <SuppressUnmanagedCodeSecurity()> _
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" ( _
       ByVal Section As String, _
       ByVal Key As String, _
       ByVal lpDefault As String, _
       ByVal ReturnedString As String, _
       ByVal nSize As Integer, _
       ByVal Filename As String) As Integer
    Const MAX_PATH As Integer = 260

    Public Function GetINIValue(ByVal Filename As String, ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String

        Dim nSize As Integer
        Dim sReturnString As String
        Dim lengthReturned As Integer

        nSize = MAX_PATH
        ' The buffer is MAX_PATH spaces long, and its length is what the API is told it may fill.
        sReturnString = New String(CType(" ", Char), nSize)
        lengthReturned = sReturnString.Length
        lengthReturned = GetPrivateProfileString(Section, Key, DefaultValue, sReturnString, lengthReturned, GetIniPath(Filename))
        ' The API returns the count of characters it copied, so a value "abc" gives 3 and
        ' Substring(0, 3). A missing key with an empty default gives 0, which returns "". Longer
        ' values come back cut to fit the buffer.
        If lengthReturned > 0 AndAlso lengthReturned <= MAX_PATH Then
            Return sReturnString.Substring(0, lengthReturned)
        Else
            Return ""
        End If
    End Function

    <SuppressUnmanagedCodeSecurity()> _
    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" ( _
       ByVal Section As String, _
       ByVal Key As String, ByVal lpDefault As Integer, _
       ByVal Filename As String) As Integer

    Public Function GetINIValue(ByVal Filename As String, ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Integer) As Integer
        ' When the key is absent, the API returns DefaultValue.
        Return GetPrivateProfileInt(Section, Key, DefaultValue, GetIniPath(Filename))
    End Function

    ''' <summary>
    ''' A copy under CommonApplicationData\WELROVO Windows takes precedence over the name as given.
    ''' It is used only if that file exists.
    ''' </summary>
    Public Function GetIniPath(ByVal sFileName As String) As String
        ' first try Win 2000, XP now Vista path for INIs, and if found, supercede the default path
        Dim sRetVal As String = sFileName
        If OS_Is_Win2000_Or_Higher() Then
            Dim sTestFileName As String
            ' For "app.ini", the candidate path is the common application data folder, then
            ' "WELROVO Windows\app.ini".
            sTestFileName = BuildPath(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "WELROVO Windows" & "\" & sFileName)
            If FileExists(sTestFileName) Then
                sRetVal = sTestFileName
            End If
        End If
        Return sRetVal
    End Function

End Module
End Namespace
