Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' Starts MelleRen through its Sub Main, as a user does, and drives the wizard that Main opens.
''' Message boxes are answered from Answers (Cancel when none is left) and their texts kept.
''' </summary>
Module WizardRun

    Public Messages As New List(Of String)
    Public Answers As New Queue(Of DialogResult)

    ''' <summary>
    ''' A data folder made by the data/ script, named by MOGOWIN.INI in $WINDIR.
    ''' </summary>
    Function NewDataFolder() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "MelleRenTests", Guid.NewGuid.ToString("N"))
        Dim Folder As String = Path.Combine(Root, "data")
        Directory.CreateDirectory(Folder)
        Dim Script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "data", "create.sh"))
        Dim P As Process = Process.Start(New ProcessStartInfo("sh", """" & Script & """ """ & Folder & """") With {.UseShellExecute = False})
        P.WaitForExit()
        Assert.Equal(0, P.ExitCode)
        WriteIni(Root, Folder)
        Return Folder
    End Function

    Sub WriteIni(ByVal WinDir As String, ByVal DataPath As String)
        Directory.CreateDirectory(WinDir)
        File.WriteAllText(Path.Combine(WinDir, "MOGOWIN.INI"), "[WELROVO Windows]" & vbLf & "DATAPATH=" & DataPath & vbLf)
        Environment.SetEnvironmentVariable("WINDIR", WinDir)
    End Sub

    Sub RunMain(ByVal Script As Action(Of frmCCWizard))
        Dim Failure As Exception = Nothing
        ' Two timers: a timer does not tick again while its own Tick runs, and the script's clicks
        ' open message boxes that the other one answers.
        Dim Answerer As New Timer With {.Interval = 50}
        Dim Driver As New Timer With {.Interval = 50}
        Messages.Clear()
        AddHandler Answerer.Tick, Sub()
                                      For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If F.GetType.Name = "MessageBoxForm" AndAlso F.Visible Then
                                              Messages.Add(CStr(F.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                                              F.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
                                          End If
                                      Next
                                  End Sub
        AddHandler Driver.Tick, Sub()
                                    Dim F As frmCCWizard = Application.OpenForms.OfType(Of frmCCWizard).FirstOrDefault()
                                    If F Is Nothing OrElse Not F.Visible Then Return
                                    Driver.Stop()
                                    Try
                                        Script(F)
                                    Catch ex As Exception
                                        Failure = ex
                                    End Try
                                    If Not F.IsDisposed Then F.Close()
                                End Sub
        Answerer.Start()
        If Script IsNot Nothing Then Driver.Start()
        Try
            CCAppCode.Main(Nothing)
        Finally
            Answerer.Dispose()
            Driver.Dispose()
            ' Main ends with Application.Exit: take its quit message off this thread's queue.
            Application.DoEvents()
            Answers.Clear()
        End Try
        If Failure IsNot Nothing Then ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Clicks a wizard button as the user does; only an enabled button does anything.
    ''' </summary>
    Sub Click(ByVal B As Button)
        B.PerformClick()
    End Sub

    ''' <summary>
    ''' A mouse click on a link or a check box: the control's own click handling, then its Click event.
    ''' </summary>
    Sub Click(ByVal C As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The page on show: the one whose panel (interior or exterior) is visible.
    ''' </summary>
    Function Current(ByVal F As frmCCWizard) As BaseWizardPage
        Return F.Pages.Cast(Of BaseWizardPage).Single(Function(P) P.Parent IsNot Nothing AndAlso P.Parent.Visible)
    End Function

    ''' <summary>
    ''' From the welcome page: signs in, or makes the login when the page asks for a new one.
    ''' </summary>
    Sub SignIn(ByVal F As frmCCWizard, ByVal Name As String, ByVal Password As String)
        Click(F.cmdNext)
        Dim L As CCAppLogin = Page(Of CCAppLogin)(F)
        L.txtLoginName.Text = Name
        L.txtPassword.Text = Password
        If L.txtPassword2.Visible Then
            L.txtPassword2.Text = Password
            L.txtHint.Text = "the usual"
        End If
        Click(F.cmdNext)
    End Sub

    ''' <summary>
    ''' Fills the owner (Step3) and bank (Step4) pages, Next on each.
    ''' </summary>
    Sub FillOwnerAndBankPages(ByVal F As frmCCWizard)
        With Page(Of CCAppStep3)(F)
            .TextBox14.Text = "Lee" : .TextBox13.Text = "Ann" : .TextBox11.Text = "Owner" : .TextBox12.Text = "123-45-6789"
            .txtAddr.Text = "2 Elm St" : .TextBox4.Text = "Springfield" : .TextBox5.Text = "IL" : .TextBox6.Text = "62702"
            .TextBox7.Text = "(217) 555-0101"
        End With
        Click(F.cmdNext)
        With Page(Of CCAppStep4)(F)
            .TextBox14.Text = "First Bank" : .TextBox1.Text = "071000013" : .TextBox2.Text = "0012345"
        End With
        Click(F.cmdNext)
    End Sub

    Function Page(Of T As BaseWizardPage)(ByVal F As frmCCWizard) As T
        Return F.Pages.Cast(Of BaseWizardPage).OfType(Of T).Single()
    End Function

    ''' <summary>
    ''' Runs a query on the wizard's database, CCSetup.mdb in the data folder.
    ''' </summary>
    Function Query(ByVal SQL As String) As DataTable
        Dim T As New DataTable
        Using CN As New OleDb.OleDbConnection(Connect_Jet40(CCAppCode.DATA_PATH & "CCSetup.mdb"))
            Call New OleDb.OleDbDataAdapter(SQL, CN).Fill(T)
        End Using
        Return T
    End Function

End Module
