Imports System.IO

Namespace CodeModules
''' <summary>
''' Path helpers named after the Windows shell path calls. They work on the text alone, so
''' AddBackslash also serves registry key paths.
''' </summary>
Public Module Shlwapi_Paths

    Public Function AddBackslash(ByVal sPath As String) As String
        If sPath.EndsWith("\") Then Return sPath
        Return sPath & "\"
    End Function

    Public Function RemoveBackslash(ByVal sPath As String) As String
        If sPath.Length > 1 AndAlso sPath.EndsWith("\") Then Return sPath.Substring(0, sPath.Length - 1)
        Return sPath
    End Function

    Public Function BuildPath(ByVal sFolder As String, ByVal sFileName As String) As String
        Return AddBackslash(sFolder) & sFileName
    End Function

    Public Function FileExists(ByVal sFileName As String) As Boolean
        Return File.Exists(sFileName)
    End Function

    Public Function FolderExists(ByVal sFolder As String) As Boolean
        Return Directory.Exists(sFolder)
    End Function

    ''' <summary>
    ''' The folder part of a file path, without its trailing separator.
    ''' </summary>
    Public Function GetFolder(ByVal sFileName As String) As String
        Dim i As Integer = Math.Max(sFileName.LastIndexOf("\"c), sFileName.LastIndexOf("/"c))
        If i < 0 Then Return ""
        Return sFileName.Substring(0, Math.Max(i, 1))
    End Function

End Module
End Namespace
