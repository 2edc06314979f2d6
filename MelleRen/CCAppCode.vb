' Starts the wizard application. It records the running assembly, turns on visual styles on newer
' Windows, settles on a data folder, then builds the wizard form with its pages and runs it. The
' data folder comes from an INI setting, with the assembly folder as the INI default and two
' executable-location fallbacks after it. Each candidate must pass DataPath_Is_Valid before the
' next is tried. DATA_PATH is module state that must be set before any page is created, so the
' form is built only after the search succeeds. The time helpers convert between units and feed
' the busy-wait in Wait.
Imports WELROVO.CodeModules.IniFile
Imports WELROVO.CodeModules.Shlwapi_Paths
Imports MelleRen.UI.Wizards
Imports MelleRen.UI.Wizards.Pages
Imports System.Windows.Forms
Module CCAppCode

    ''' <summary>
    ''' DataAccess opens mogowin.mdb under this folder (or its DT\PR subfolder), and Main sets it
    ''' before any page is created.
    ''' </summary>
    Public DATA_PATH As String = ""
    ''' <summary>
    ''' Folder of the running assembly, with a trailing backslash; it is also the default handed to
    ''' the INI lookup.
    ''' </summary>
    Public EXE_PATH As String = ""
    Public CurrentAssembly As AssemblyInfo

    Private Const XP_VER As Single = 5.1

    <STAThread()> Sub Main(ByVal args() As String)
        Dim F As frmCCWizard
        Dim S As String = ""

        Try
            CurrentAssembly = New AssemblyInfo(GetType(CCAppCode))
            Application.DoEvents()
            If OS_Is_WinXP_Or_Higher() Then
                Application.EnableVisualStyles()
                Application.DoEvents()
            End If
            EXE_PATH = AddBackslash(GetFolder(CurrentAssembly.FileName))
            ' The INI value wins when present; otherwise the lookup returns EXE_PATH, so a missing
            ' setting still gets the assembly folder tested first.
            DATA_PATH = AddBackslash(GetINIValue("MOGOWIN.INI", "WELROVO Windows", "DATAPATH", EXE_PATH))
            If Not DataPath_Is_Valid() Then
                ' Each fallback is tried only when the previous folder failed; if all three fail
                ' the user is told and Main returns without showing any form.
                DATA_PATH = AddBackslash(Application.StartupPath)
                If Not DataPath_Is_Valid() Then
                    DATA_PATH = AddBackslash(GetFolder(Application.ExecutablePath))
                    If Not DataPath_Is_Valid() Then
                        S = CurrentAssembly.Title & " was unable to locate your copy of WELROVO Windows. " & _
                          "Please run this program from the WELROVO Windows folder or specify path to WELROVO " & _
                          "Windows through the command line."
                        MsgBox(S, MsgBoxStyle.Information, CurrentAssembly.Title)
                        Exit Sub
                    End If
                End If
            End If
            ' Pages are added in this fixed order before Application.Run, which blocks until the
            ' form closes.
            F = New frmCCWizard
            Application.DoEvents()
            F.Pages.Add(New CCAppWizWelcome) : Application.DoEvents()
            F.Pages.Add(New CCAppLogin) : Application.DoEvents()
            F.Pages.Add(New CCAppStep1) : Application.DoEvents()
            F.Pages.Add(New CCAppStep3) : Application.DoEvents()
            F.Pages.Add(New CCAppStep4) : Application.DoEvents()
            F.Pages.Add(New CCAppStep5) : Application.DoEvents()
            F.Pages.Add(New CCAppStep5_1) : Application.DoEvents()
            F.Pages.Add(New CCAppStep6) : Application.DoEvents()
            F.Pages.Add(New CCAppWizPrint) : Application.DoEvents()
            F.Pages.Add(New CCAppWizFinish) : Application.DoEvents()
            Application.Run(F)
        Catch ex As Exception
            MsgBox("The following exception has occured:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & _
              "Please restart this program and try again. If the problem persists, write down this " & _
              "message and contact WELROVO Support.", MsgBoxStyle.Critical, CurrentAssembly.Title)
        Finally
            ' Runs on every exit path, including the early Exit Sub and after the exception
            ' message.
            Application.Exit()
        End Try
    End Sub
    Public Sub Wait(ByVal Seconds As Double)
        ' Fractional milliseconds are rounded when stored in the Integer, so 1.5 seconds gives
        ' 1500; the loop keeps pumping messages while the time passes.
        Dim S As Integer = SecondsToMS(Seconds)
        Dim D As Date = Now
        Do While Convert.ToInt32(Now.Subtract(D).TotalMilliseconds) < S
            Application.DoEvents()
        Loop
    End Sub
    Public Function MSToSeconds(ByVal Milliseconds As Double) As Double
        Select Case Milliseconds
            ' Anything under one second reports 0, so 999 gives 0 while 2500 gives 2.5.
            Case Is < 1000 : Return 0
            Case Else : Return Milliseconds / 1000
        End Select
    End Function
    Public Function SecondsToMS(ByVal Seconds As Double) As Double
        Return Seconds * 1000
    End Function
    Public Function MinutesToMS(ByVal Minutes As Double) As Double
        Return SecondsToMS(Minutes * 60)
    End Function
    Public Function HoursToMS(ByVal Hours As Double) As Double
        Return MinutesToMS(Hours * 60)
    End Function
    Public Function DaysToMS(ByVal Days As Double) As Double
        Return HoursToMS(Days * 24)
    End Function
    Public Function DataPath_Is_Valid() As Boolean
        Dim A As String

        ' A path is valid only when the folder exists and MOGOWIN.MDB is in
        ' it or in its DT\PR subfolder.
        If DATA_PATH.Trim = "" Then Return False
        A = RemoveBackslash(DATA_PATH)
        If Not FolderExists(A) Then Return False
        A = AddBackslash(DATA_PATH) & "MOGOWIN.MDB"
        If Not FileExists(A) Then
            ' Only reached when the file is absent directly in the folder; the DT\PR copy then
            ' decides the result.
            A = AddBackslash(DATA_PATH) & "DT\PR\MOGOWIN.MDB"
            Return FileExists(A)
        End If
        Return True
    End Function
    Public Function OS_Is_WinXP_Or_Higher() As Boolean
        Dim A As Single

        With System.Environment.OSVersion.Version
            ' Major plus a tenth of Minor: version 5.1 gives 5.1 and passes, 5.0 gives 5.0 and
            ' fails, 6.0 gives 6.0 and passes.
            A = CSng(.Major + (.Minor * 0.1))
        End With
        Return A >= XP_VER
    End Function

End Module
