Imports System.Data.OleDb
Imports System.Reflection

''' <summary>
''' A practice data folder made by data/create.sh, holding patient 1 (Jane Doe, with primary and
''' secondary coverage, one treatment line today, balances and a cleaning in a week) and her family
''' head 2 (John Doe, primary coverage only).
''' </summary>
Friend NotInheritable Class Clinic
    Implements IDisposable

    Public ReadOnly Folder As String = NewDataFolder()
    Public ReadOnly TodaysTxID As Integer

    Public Sub New()
        Dim Birth As New Date(1980, 1, 2)
        Exec("INSERT INTO PATABLE (pID, pLASNAM, pFIRNAM, pTTL, pADD1, pCIT, pSTA, pZIP, pHOMPHO, pHomPho1, pHomEma, pBIRDAT, pMEDALE, pSSN, pChaNum, pPRIBAL, pSECBAL) " &
             "VALUES (1, 'Doe', 'Jane', 'Mrs.', '1 Main St', 'Austin', 'TX', '78701', '555-1234', '555-1234', 'jane@example.com', ?, 'Penicillin', '123-45-6789', 'AB0001', 500, 200)", Birth)
        Exec("INSERT INTO PATABLE (pID, pLASNAM, pFIRNAM, pHOMPHO, pSSN, pChaNum, pPRIBAL) VALUES (2, 'Doe', 'John', '555-1234', '222-33-4444', 'AB0002', 900)")
        Exec("INSERT INTO FAMTABLE (fMEMID, fRSPID) VALUES (1, 2)")
        Exec("INSERT INTO FAMTABLE (fMEMID, fRSPID) VALUES (2, 2)")
        Exec("INSERT INTO EmpTable (EmpInd, EmpNam) VALUES (1, 'Acme')")
        Exec("INSERT INTO EmpTable (EmpInd, EmpNam) VALUES (2, 'Globex')")
        Exec("INSERT INTO InsCoTable (InsCoInd, InsCoNam) VALUES (1, 'Delta Dental')")
        Exec("INSERT INTO InsCoTable (InsCoInd, InsCoNam) VALUES (2, 'MetLife')")
        Exec("INSERT INTO GroPlaTable (GroPlaInd, GroPlaGroNum, GroPlaMax1) VALUES (1, 'G-100', 1500)")
        Exec("INSERT INTO GroPlaTable (GroPlaInd, GroPlaGroNum, GroPlaMax1) VALUES (2, 'G-200', 1000)")
        For Link As Integer = 1 To 2
            Exec("INSERT INTO ELTable (elID, elEmpID, elInsID, elGroID, elFla) VALUES (?, ?, ?, ?, 0)", Link, Link, Link, Link)
            Exec("INSERT INTO PatEmpTable (PatEmpID, PatEmpElID, PatEmpPatID, PatEmpFla) VALUES (?, ?, ?, 0)", Link, Link, Link)
        Next
        Exec("INSERT INTO PriCovLinks (LinkID, PatientID, SubscriberID, EmployerID, InsuranceID, GroupID, Relationship, CoverageID, PatientEmployerID) VALUES (1, 1, 1, 1, 1, 1, 1, 5, 1)")
        Exec("INSERT INTO SecCovLinks (LinkID, PatientID, SubscriberID, EmployerID, InsuranceID, GroupID, Relationship, CoverageID, PatientEmployerID) VALUES (2, 1, 2, 2, 2, 2, 2, 6, 2)")
        Exec("INSERT INTO PriCovLinks (LinkID, PatientID, SubscriberID, EmployerID, InsuranceID, GroupID, Relationship, CoverageID, PatientEmployerID) VALUES (2, 2, 2, 2, 2, 2, 1, 7, 2)")
        TodaysTxID = AddTreatment(1, "Exam", 80)
        Exec("INSERT INTO ITTable (ITPatID, ITPatTot, ITIns1, ITIns2, ITPatPor) VALUES (1, 120.5, 40, 10, 70.5)")
        Exec("INSERT INTO FTTable (FTRspID, FTFamTot, FTFamIns, FTFamPor) VALUES (2, 300, 100, 200)")
        Exec("INSERT INTO ApTypTable (ApTypID, ApTypDes) VALUES (1, 'Cleaning')", "APPOINT.MDB")
        Exec("INSERT INTO APTable (ApPatID, ApDat, ApStaTim, ApEndTim, ApRecTyp, ApOpeNum, ApSta, ApAppSta) VALUES (1, ?, ?, ?, 1, 1, 0, 0)",
             "APPOINT.MDB", Date.Today.AddDays(7), New Date(1899, 12, 30, 9, 0, 0), New Date(1899, 12, 30, 10, 0, 0))
    End Sub

    ''' <summary>
    ''' Adds a billed treatment line of today for a patient, as the host does, and returns its ID.
    ''' </summary>
    Public Function AddTreatment(ByVal PatientID As Integer, ByVal Description As String, ByVal Fee As Decimal) As Integer
        Exec("INSERT INTO DTTable (TrapID, traTyp, traEndDat, traBil, traCat, TraTotCha, traDes) VALUES (?, 1, ?, 'Y', 'Service', ?, ?)", PatientID, Date.Today, Fee, Description)
        Return CInt(Value("SELECT Max(traID) FROM DTTable"))
    End Function

    ''' <summary>
    ''' Runs SQL on MOGOWIN.MDB, or on the database named by a first value ending in ".MDB"; the
    ''' values fill its "?" in order.
    ''' </summary>
    Public Function Exec(ByVal SQL As String, ByVal ParamArray Values() As Object) As Integer
        Using Cmd As OleDbCommand = Command(SQL, Values)
            Try
                Return Cmd.ExecuteNonQuery()
            Finally
                Cmd.Connection.Close()
            End Try
        End Using
    End Function

    Public Function Value(ByVal SQL As String, ByVal ParamArray Values() As Object) As Object
        Using Cmd As OleDbCommand = Command(SQL, Values)
            Try
                Return Cmd.ExecuteScalar()
            Finally
                Cmd.Connection.Close()
            End Try
        End Using
    End Function

    Private Function Command(ByVal SQL As String, ByVal Values() As Object) As OleDbCommand
        Dim Db As String = "MOGOWIN.MDB"
        If Values.Length > 0 AndAlso TypeOf Values(0) Is String AndAlso CStr(Values(0)).EndsWith(".MDB") Then
            Db = CStr(Values(0))
            Values = Values.Skip(1).ToArray()
        End If
        Dim Conn As New OleDbConnection(Connect_Jet40(Path.Combine(Folder, Db)))
        Conn.Open()
        Dim Cmd As New OleDbCommand(SQL, Conn)
        For Each V As Object In Values
            Cmd.Parameters.AddWithValue("p" & Cmd.Parameters.Count, V)
        Next
        Return Cmd
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class

''' <summary>
''' Drives the check-out window as a user would, from timers that run inside its modal loop.
''' </summary>
Friend Module CheckOutWindow

    ''' <summary>
    ''' Texts of the message boxes that came up (and were closed) while a window ran.
    ''' </summary>
    Public ReadOnly MessageBoxes As New List(Of String)

    ''' <summary>
    ''' Calls Open (ShowDialog or Show of the host's CheckOut), runs Script on the check-out window
    ''' once it shows, and closes the window if the script left it open. Returns what Open returned;
    ''' a failure inside the script fails the test.
    ''' </summary>
    Public Function Run(ByVal Open As Func(Of Boolean), ByVal Script As Action(Of Form)) As Boolean
        Dim Failure As Exception = Nothing
        Dim Started As Boolean = False
        Dim Starter As New Timer With {.Interval = 100}
        Dim Guard As New Timer With {.Interval = 300}
        AddHandler Starter.Tick, Sub()
                                     Dim frm As Form = OpenForm("fCheckOut")
                                     If frm Is Nothing OrElse Not frm.Visible OrElse Started Then Return
                                     Started = True
                                     Starter.Stop()
                                     Try
                                         Script(frm)
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                     If Not frm.IsDisposed Then frm.Close()
                                 End Sub
        ' Message boxes (managed forms under Mono) are noted and closed, so no test waits on one.
        AddHandler Guard.Tick, Sub()
                                   For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Box.GetType().FullName.Contains("MessageBox") Then
                                           MessageBoxes.Add(String.Join(" ", Box.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & Box.Text)
                                           Box.Close()
                                       End If
                                   Next
                               End Sub
        MessageBoxes.Clear()
        Starter.Start()
        Guard.Start()
        Try
            Run = Open()
        Finally
            Starter.Dispose()
            Guard.Dispose()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("The script on the check-out window failed: " & Failure.Message & String.Join(" / ", MessageBoxes), Failure)
        Assert.Empty(MessageBoxes)
    End Function

    Public Function OpenForm(ByVal Name As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = Name OrElse f.GetType().Name = Name)
    End Function

    ''' <summary>
    ''' Answers the next dialog of the given name with Answer, from a timer that runs inside the
    ''' dialog's own modal loop.
    ''' </summary>
    Public Sub WhenShown(ByVal Name As String, ByVal Answer As Action(Of Form))
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  Dim Dialog As Form = OpenForm(Name)
                                  If Dialog Is Nothing OrElse Not Dialog.Visible Then Return
                                  Poll.Dispose()
                                  Answer(Dialog)
                              End Sub
        Poll.Start()
    End Sub

    ''' <summary>
    ''' The editor page of the current step: the one page of the content panel that is enabled.
    ''' </summary>
    Public Function Page(ByVal frm As Form) As Control
        Return Find(Of Panel)(frm, "pnlContent").Controls.Cast(Of Control).Single(Function(c) c.Enabled)
    End Function

    Public Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True).First(), T)
    End Function

    Public Function Frames(ByVal frm As Form) As TaskFrame()
        Return Find(Of TaskPane)(frm, "TaskPane1").TaskFrames.Cast(Of TaskFrame).ToArray()
    End Function

    ''' <summary>
    ''' The texts of a step's viewer labels, top to bottom.
    ''' </summary>
    Public Function Shown(ByVal frm As Form, ByVal StepIndex As Integer) As String()
        Dim Labels As New List(Of Control)
        Dim Walk As Action(Of Control) = Sub(c)
                                             For Each Child As Control In c.Controls
                                                 If TypeOf Child Is Label Then Labels.Add(Child)
                                                 Walk(Child)
                                             Next
                                         End Sub
        Walk(Frames(frm)(StepIndex))
        Return Labels.OrderBy(Function(l) l.Top).ThenBy(Function(l) l.Left).Select(Function(l) l.Text).ToArray()
    End Function

    ''' <summary>
    ''' Clicks a step's frame in the task pane.
    ''' </summary>
    Public Sub ClickFrame(ByVal frm As Form, ByVal StepIndex As Integer)
        Invoke(Frames(frm)(StepIndex), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 40, 10, 0))
    End Sub

    Public Sub Click(ByVal frm As Form, ByVal Name As String)
        Find(Of Button)(frm, Name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Follows a link label of the current page.
    ''' </summary>
    Public Sub FollowLink(ByVal frm As Form, ByVal Name As String)
        Dim Link As LinkLabel = Find(Of LinkLabel)(Page(frm), Name)
        Invoke(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Link.Links(0)))
    End Sub

    Private Sub Invoke(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {Args})
    End Sub

End Module
