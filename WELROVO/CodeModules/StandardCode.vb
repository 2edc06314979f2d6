Imports System.Windows.Forms

Namespace CodeModules
''' <summary>
''' What every program of the family shares: its data folder, its station and its error messages.
''' </summary>
Public Module StandardCode

    ''' <summary>
    ''' The practice's data folder.
    ''' </summary>
    Public DATA_PATH As String = ""

    Public CurrentAssembly As New AssemblyInfo(GetType(StandardCode))

    ''' <summary>
    ''' Windows 2000 reports version 5.0.
    ''' </summary>
    Private Const WIN2000_VER As Single = 5.0

    Public Sub DisplayErrorMessage(ByVal ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical, CurrentAssembly.Title)
    End Sub

    ''' <summary>
    ''' The STATION environment variable, else the "Station ID" registry value.
    ''' </summary>
    Public Function StnID() As String
        Dim S As String = Environ("STATION")
        If S = "" Then
            S = GetKeyValueFromRoot("SOFTWARE\WELROVO, Inc.\WELROVO Windows", "Station ID", "")
        End If
        Return S
    End Function

    Public Function OS_Is_Win2000_Or_Higher() As Boolean
        Dim A As Single

        With System.Environment.OSVersion.Version
            A = CSng(.Major + (.Minor * 0.1))
        End With
        Return A >= WIN2000_VER
    End Function

End Module
End Namespace
