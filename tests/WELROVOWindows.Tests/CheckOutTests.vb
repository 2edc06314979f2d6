Imports WELROVO.Windows.Interop

''' <summary>
''' The patient check-out window as its host uses it: through the COM class Interop.CheckOut.
''' </summary>
Public Class CheckOutTests

    ''' <summary>
    ''' Creates the COM class by name from the WELROVOWindows assembly, throwing if the type is not
    ''' found, and points DataLocation at the clinic's folder.
    ''' </summary>
    Private Shared Function NewHost(ByVal P As Clinic) As CheckOut
        Dim Host As CheckOut = CType(Activator.CreateInstance(Type.GetType("WELROVO.Windows.Interop.CheckOut, WELROVOWindows", True)), CheckOut)
        Host.DataLocation = P.Folder
        Return Host
    End Function

    Private Shared Function Money(ByVal Amount As Decimal) As String
        ' Formats in the thread's current culture, so expectations follow any culture a test sets,
        ' such as en-GB.
        Return Amount.ToString("C")
    End Function

    <Fact>
    Public Sub OpensSixStepsWithThePatientsData()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Titles() As String = Nothing, Views As New List(Of String())
            Dim Current As String = ""
            ' Opens patient 1 modally with no owner. The script reads everything while the window
            ' is up, Run closes it, and ShowDialog is then expected to return True.
            Assert.True(Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    Titles = Frames(frm).Select(Function(f) f.Text).ToArray()
                    For i As Integer = 0 To 5
                        Views.Add(Shown(frm, i))
                    Next
                    Current = Page(frm).Name
                    ' The shadow marks the current step, here the third frame, today's treatment.
                    Assert.True(Frames(frm)(2).ShowShadow)
                End Sub))
            Assert.Equal({"Patient Information", "Coverage Information", "Today's Treatment", "Current Balance", "Next Appointment", "Print Jobs"}, Titles)
            ' Patient view: name, the ID padded to five digits beside the chart number, phone,
            ' medical alert, then the family head from FAMTABLE.
            Assert.Equal({"Jane Doe", "ID# 00001  CH# AB0001", "555-1234", "Penicillin", "John Doe"}, Views(0))
            Assert.Equal({"Acme", "Delta Dental", "G-100", "Jane Doe"}, Views(1))
            ' One treatment line of fee 80 from the clinic setup.
            Assert.Equal({"Treatment codes: 1", "Total Fee: " & Money(80)}, Views(2))
            Assert.Contains(Money(70.5D), Views(3))
            ' 200 is held by both the secondary balance and the family portion in the setup, so
            ' either label satisfies this.
            Assert.Contains(Money(200), Views(3))
            ' The appointment a week ahead, its 9:00 and 10:00 times in lower-case am/pm, and its
            ' type description from APPOINT.MDB.
            Assert.Equal({Date.Today.AddDays(7).ToString("ddd, MMM d, yyyy"), "9:00 am to 10:00 am", "Cleaning"}, Views(4))
            ' The window opens on the today's treatment editor, not on the first step.
            Assert.Equal("EnterTodaysTX", Current)

            ' Patient 0, or no data folder, opens nothing.
            Assert.False(Host.ShowDialog(0, IntPtr.Zero))
            Using Bare As New CheckOut
                ' A CheckOut with no DataLocation set cannot open either.
                Assert.False(Bare.ShowDialog(1, IntPtr.Zero))
            End Using
            ' Neither refused call leaves a check-out form behind.
            Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "fCheckOut"))
        End Using
    End Sub

    <Fact>
    Public Sub ShowsNoFeeForAPatientWithNoTreatmentToday()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Today() As String = Nothing
            Run(Function() Host.ShowDialog(2, IntPtr.Zero), Sub(frm) Today = Shown(frm, 2))
            ' Patient 2 has no treatment today: a count of 0 and an empty fee, not a zero amount.
            Assert.Equal({"Treatment codes: 0", "Total Fee: "}, Today)
        End Using
    End Sub

    <Fact>
    Public Sub MovesBetweenStepsSavingTheStepLeft()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ' Back from the treatment step lands on coverage and moves the shadow there.
                    Click(frm, "cmdBack")
                    Assert.Equal("EditCoverage", Page(frm).Name)
                    Assert.True(Frames(frm)(1).ShowShadow)
                    Click(frm, "cmdNext")
                    Assert.Equal("EnterTodaysTX", Page(frm).Name)
                    ' Clicking a frame jumps straight to that step.
                    ClickFrame(frm, 0)
                    Assert.Equal("EditPatient", Page(frm).Name)
                    ' Back is disabled on the first step.
                    Assert.False(Find(Of Button)(frm, "cmdBack").Enabled)

                    Find(Of TextBox)(Page(frm), "txtFirstName").Text = "Janet"
                    ' Next saves the step being left before moving on, so the new first name is
                    ' already in the database when coverage shows.
                    Click(frm, "cmdNext")
                    Assert.Equal("EditCoverage", Page(frm).Name)
                    Assert.Equal("Janet", P.Value("SELECT pFIRNAM FROM PATABLE WHERE pID = 1"))

                    ' A save that finds no row fails, and the step stays.
                    ClickFrame(frm, 0)
                    Find(Of TextBox)(Page(frm), "txtFirstName").Text = "Jo"
                    ' The row is deleted behind the editor, so its update matches nothing.
                    P.Exec("DELETE FROM PATABLE WHERE pID = 1")
                    Click(frm, "cmdNext")
                    ' A failed save keeps both the page and the frame highlight on the patient
                    ' step.
                    Assert.Equal("EditPatient", Page(frm).Name)
                    Assert.True(Frames(frm)(0).ShowShadow)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SavesInTheBackgroundToTheFolderEachCallNames()
        Using P As New Clinic, Q As New Clinic
            ' The True argument lets Activator use a non-public constructor.
            Dim Editor As Control = CType(Activator.CreateInstance(Type.GetType("WELROVO.Windows.UI.Controls.EditPatient, WELROVOWindows", True), True), Control)
            Try
                ' Reading Handle creates the control's window handle before any save starts.
                Dim Handle As IntPtr = Editor.Handle
                ' Late-bound calls through CObj, loading patient 1 from P's folder.
                CObj(Editor).DisplayData(1, P.Folder)
                Find(Of TextBox)(Editor, "txtFirstName").Text = "Joan"
                ' A second save starts before the first has run.
                CObj(Editor).UpdateDataAsync(1, P.Folder)
                CObj(Editor).UpdateDataAsync(1, Q.Folder)
                ' Waits up to ten seconds for both rows, pumping messages while waiting.
                Dim Until As Date = Date.Now.AddSeconds(10)
                Do While Date.Now < Until AndAlso Not (P.Value("SELECT pFIRNAM FROM PATABLE WHERE pID = 1").Equals("Joan") AndAlso Q.Value("SELECT pFIRNAM FROM PATABLE WHERE pID = 1").Equals("Joan"))
                    Application.DoEvents()
                Loop
                ' Checked again after the loop, so a timeout reports which folder missed the
                ' change.
                Assert.Equal({"Joan", "Joan"}, {P, Q}.Select(Function(C) CStr(C.Value("SELECT pFIRNAM FROM PATABLE WHERE pID = 1"))))
            Finally
                Editor.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheDesignerWritesAFinishButtonTurnedOff()
        Using Editor As Control = CType(Activator.CreateInstance(Type.GetType("WELROVO.Windows.UI.Controls.ctlEditDB, WELROVOWindows", True), True), Control)
            ' AllowFinish defaults to True. Once set to False, ShouldSerializeValue must report
            ' it, so the designer writes the False into the form's code.
            Dim AllowFinish As ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(Editor)("AllowFinish")
            Assert.True(CBool(AllowFinish.GetValue(Editor)))
            AllowFinish.SetValue(Editor, False)
            Assert.True(AllowFinish.ShouldSerializeValue(Editor))
        End Using
    End Sub

    <Fact>
    Public Sub EditsThePatientAndSavesIt()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Asked As New List(Of String)
            ' Records each list the editor asks for, answering Latex for ALERT and Dr. for
            ' anything else.
            AddHandler Host.SelectUDDBS, Sub(Db As String, Title As String, Multi As Boolean, Letter As Boolean, ByRef Selection As String, ByRef Canceled As Boolean)
                                             Asked.Add(Db & ":" & Title)
                                             Selection = If(Db = "ALERT", "Latex", "Dr.")
                                         End Sub
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 0)
                    Dim Editor As Control = Page(frm)
                    Find(Of TextBox)(Editor, "txtLastName").Text = "Smith"
                    Find(Of TextBox)(Editor, "txtAddress").Text = "9 Elm St"
                    Find(Of TextBox)(Editor, "txtHPhone").Text = "555-2222"
                    Find(Of TextBox)(Editor, "txtWEmail").Text = "jane@work.example.com"
                    Find(Of TextBox)(Editor, "txtSSN").Text = "987-65-4321"
                    ' Registered before the link is followed, because the date dialog runs its own
                    ' modal loop and only a timer inside that loop can answer it.
                    WhenShown("fSelectDate", Sub(d)
                                                 d.Controls.OfType(Of DateTimePicker)().First().Value = New Date(1975, 5, 6)
                                                 d.DialogResult = DialogResult.OK
                                             End Sub)
                    FollowLink(frm, "lblBirthDate")
                    ' The alert picked through SelectUDDBS is appended to the existing alert after
                    ' a comma.
                    FollowLink(frm, "lblAlerts")
                    FollowLink(frm, "lblTitle")
                    Assert.Equal("Penicillin, Latex", Find(Of TextBox)(Editor, "txtAlerts").Text)
                    Click(frm, "cmdNext")
                End Sub)
            ' The birth-date link uses fSelectDate, not SelectUDDBS, so only two lists were asked
            ' for.
            Assert.Equal({"ALERT:Medical Alert", "TITLE:Title"}, Asked)
            ' txtHPhone saves to pHomPho1 and txtWEmail to pBusEma, not to the columns read for
            ' the viewer.
            Assert.Equal({"Smith", "9 Elm St", "555-2222", "jane@work.example.com", "987-65-4321", "Penicillin, Latex", "Dr."},
                         {"pLASNAM", "pADD1", "pHomPho1", "pBusEma", "pSSN", "pMEDALE", "pTTL"}.Select(Function(c) CStr(P.Value("SELECT " & c & " FROM PATABLE WHERE pID = 1"))))
            Assert.Equal(New Date(1975, 5, 6), P.Value("SELECT pBIRDAT FROM PATABLE WHERE pID = 1"))
            ' Changing the alerts stamps pMEDALEUPD with today's date.
            Assert.Equal(Date.Today, P.Value("SELECT pMEDALEUPD FROM PATABLE WHERE pID = 1"))
        End Using
    End Sub

    ''' <summary>
    ''' The date Jet reads from the #date# literal that follows Column in a command: month first.
    ''' </summary>
    Private Shared Function JetDate(ByVal SQL As String, ByVal Column As String) As Date
        ' Finds the first # after Column and reads up to the next #. If Column is absent, IndexOf
        ' gets -1 as its start and throws.
        Dim At As Integer = SQL.IndexOf("#", SQL.IndexOf(Column)) + 1
        ' Parsing month first under the invariant culture makes a day-first literal fail or give a
        ' different date.
        Return Date.ParseExact(SQL.Substring(At, SQL.IndexOf("#", At) - At), "M/d/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub KeepsDatesUnderADayFirstRegionalFormat()
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' en-GB puts the day first, so a date formatted with the current culture would be read
        ' differently by Jet.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Using P As New Clinic, Host As CheckOut = NewHost(P)
                Dim Today() As String = Nothing, Read As String = "", Update As String = ""
                Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                    Sub(frm)
                        Today = Shown(frm, 2)
                        ' The READ command text of the treatment viewer, the first control of the
                        ' third frame.
                        Read = CType(Frames(frm)(2).Controls(0), DataBoundControl).GetCommandText(CRUD_OPS.READ)
                        ClickFrame(frm, 0)
                        WhenShown("fSelectDate", Sub(d)
                                                     d.Controls.OfType(Of DateTimePicker)().First().Value = New Date(1975, 5, 6)
                                                     d.DialogResult = DialogResult.OK
                                                 End Sub)
                        FollowLink(frm, "lblBirthDate")
                        ' Following the alerts link makes the save write pMEDALEUPD, so the UPDATE
                        ' text carries that date literal.
                        FollowLink(frm, "lblAlerts")
                        Update = CType(Page(frm), DataBoundControl).GetCommandText(CRUD_OPS.UPDATE)
                        Click(frm, "cmdNext")
                    End Sub)
                ' The fee shows in pounds because Money follows the en-GB culture set above.
                Assert.Equal({"Treatment codes: 1", "Total Fee: " & Money(80)}, Today)
                ' Both literals must read back as today when taken month first.
                Assert.Equal(Date.Today, JetDate(Read, "traEndDat"))
                Assert.Equal(Date.Today, JetDate(Update, "pMEDALEUPD"))
                Assert.Equal(New Date(1975, 5, 6), P.Value("SELECT pBIRDAT FROM PATABLE WHERE pID = 1"))
                Assert.Equal(Date.Today, P.Value("SELECT pMEDALEUPD FROM PATABLE WHERE pID = 1"))
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub EditsCoverageAndLetsTheHostChangeIt()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Changes As New List(Of String)
            Dim Refuse As Boolean = True
            ' Records the coverage and patient-employer IDs and cancels while Refuse is set. Once
            ' accepted, it points the secondary link at the primary's employer, insurer and group,
            ' so the editor's reload shows the primary employer there.
            AddHandler Host.ChangeCoverage, Sub(CoverageID As Integer, PatientEmployerID As Integer, ByRef Canceled As Boolean)
                                                Changes.Add(CoverageID & ">" & PatientEmployerID)
                                                Canceled = Refuse
                                                If Not Canceled Then P.Exec("UPDATE SecCovLinks SET LinkID = 1, EmployerID = 1, InsuranceID = 1, GroupID = 1")
                                            End Sub
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 1)
                    Dim Editor As Control = Page(frm)
                    ' The remaining benefit comes from pPRIBAL (500), and relationship 1 shows as
                    ' 01 - Self.
                    Assert.Equal({"Acme", "Delta Dental", "G-100", "Jane Doe", Money(500), "01 - Self"},
                                 {"txtPriEmployer", "txtPriInsCo", "txtPriGroupNum", "txtPriSubscriber", "txtPriRemBen", "cboPriRel"}.Select(Function(n) Find(Of Control)(Editor, n).Text))
                    Assert.Equal({"Globex", "MetLife", "John Doe", Money(200), "02 - Spouse"},
                                 {"txtSecEmployer", "txtSecInsCo", "txtSecSubscriber", "txtSecRemBen", "cboSecRel"}.Select(Function(n) Find(Of Control)(Editor, n).Text))

                    ' The host refuses the first change of the secondary coverage and takes the second.
                    Dim SecCov As ComboBox = Find(Of ComboBox)(Editor, "cboSecCov")
                    SecCov.SelectedIndex = 1
                    ' Refused, so the secondary fields keep their employer.
                    Assert.Equal("Globex", Find(Of TextBox)(Editor, "txtSecEmployer").Text)
                    Refuse = False
                    ' The event must fire again, which means the refusal put the selection back; a
                    ' ComboBox raises no change when the index is set to its current value.
                    SecCov.SelectedIndex = 1
                    ' Accepted, so the editor reloads the secondary part from the rewritten link.
                    Assert.Equal("Acme", Find(Of TextBox)(Editor, "txtSecEmployer").Text)

                    Find(Of TextBox)(Editor, "txtPriRemBen").Text = "750"
                    Find(Of TextBox)(Editor, "txtPriSSN").Text = "111-22-3333"
                    ' Index 2 is expected to be stored as Relationship 2.
                    Find(Of ComboBox)(Editor, "cboPriRel").SelectedIndex = 2
                    ' An empty remaining benefit saves as NULL, not 0.
                    Find(Of TextBox)(Editor, "txtSecRemBen").Text = ""
                    Click(frm, "cmdNext")
                    Assert.Equal("EnterTodaysTX", Page(frm).Name)
                End Sub)
            ' The refused and the accepted change carry the same IDs.
            Assert.Equal({"6>1", "6>1"}, Changes)
            Assert.Equal(750D, P.Value("SELECT pPRIBAL FROM PATABLE WHERE pID = 1"))
            Assert.Equal(DBNull.Value, P.Value("SELECT pSECBAL FROM PATABLE WHERE pID = 1"))
            Assert.Equal("111-22-3333", P.Value("SELECT pSSN FROM PATABLE WHERE pID = 1"))
            Assert.Equal(2, P.Value("SELECT Relationship FROM PriCovLinks WHERE PatientID = 1"))

            ' With primary coverage only, the secondary part is left alone.
            Run(Function() Host.ShowDialog(2, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 1)
                    Find(Of TextBox)(Page(frm), "txtPriRemBen").Text = "650"
                    Click(frm, "cmdNext")
                End Sub)
            Assert.Equal(650D, P.Value("SELECT pPRIBAL FROM PATABLE WHERE pID = 2"))

            ' A coverage save that finds no coverage row fails, and the step stays.
            Run(Function() Host.ShowDialog(2, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 1)
                    Find(Of TextBox)(Page(frm), "txtPriRemBen").Text = "600"
                    ' The coverage row is removed behind the editor, so the save finds nothing to
                    ' update.
                    P.Exec("DELETE FROM PriCovLinks WHERE PatientID = 2")
                    Click(frm, "cmdNext")
                    Assert.Equal("EditCoverage", Page(frm).Name)
                End Sub)
            ' Still 650, so the failed coverage save wrote nothing to the patient row either.
            Assert.Equal(650D, P.Value("SELECT pPRIBAL FROM PATABLE WHERE pID = 2"))
        End Using
    End Sub

    <Fact>
    Public Sub AddsTodaysTreatmentThroughTheHostsPickers()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Asked As New List(Of String), Added As Integer = 0
            Dim CancelSurface As Boolean = False
            ' Each picker handler fills its ByRef outputs. Only the surface picker ever cancels,
            ' and only once CancelSurface is set.
            AddHandler Host.SelectServiceCode, Sub(ByRef Code As Integer, ByRef Canceled As Boolean)
                                                   Asked.Add("code")
                                                   Code = 42
                                               End Sub
            AddHandler Host.SelectToothNumber, Sub(ByRef Tooth As String, ByRef Canceled As Boolean)
                                                   Asked.Add("tooth")
                                                   Tooth = "14"
                                               End Sub
            AddHandler Host.SelectSurface, Sub(ByRef Surface As String, ByRef Canceled As Boolean)
                                               Asked.Add("surface")
                                               Surface = "MO"
                                               Canceled = CancelSurface
                                           End Sub
            AddHandler Host.SelectProvider, Sub(ByRef ID As Integer, ByRef Initials As String, ByRef Canceled As Boolean)
                                                Asked.Add("provider")
                                                ID = 3
                                                Initials = "DR"
                                            End Sub
            AddHandler Host.SelectDollarAmount, Sub(ByRef Amount As Decimal, ByRef Canceled As Boolean)
                                                    Asked.Add("amount")
                                                    Amount = 95.5D
                                                End Sub
            AddHandler Host.AddTreatmentCode, Sub(Code As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
                                                  Asked.Add("add " & Code)
                                                  ' The host inserts the row with fee 0 and hands back
                                                  ' its ID; the provider picked earlier is expected in
                                                  ' that row afterwards.
                                                  TreatmentID = P.AddTreatment(1, "Filling", 0)
                                                  Added = TreatmentID
                                              End Sub
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    Dim Lines As ListView = Find(Of ListView)(Page(frm), "lvTX")
                    ' Add runs the pickers in order: code, tooth, surface, provider and amount,
                    ' then AddTreatmentCode with the picked code.
                    Click(frm, "cmdAdd")
                    ' The new line follows the seeded one and shows the picked amount, not the 0
                    ' fee the host stored.
                    Assert.Equal({"Filling", "14", "MO", Money(95.5D)}, Lines.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                    ' The count becomes 2 and the fee 80 + 95.5 = 175.5.
                    Assert.Equal({"Treatment codes: 2", "Total Fee: " & Money(175.5D)}, Shown(frm, 2))

                    ' A cancelled pick adds nothing.
                    CancelSurface = True
                    ' Cancelling at the surface ends the sequence: no provider, amount or add
                    ' follows.
                    Click(frm, "cmdAdd")
                    Assert.Equal(2, Lines.Items.Count)
                End Sub)
            Assert.Equal({"code", "tooth", "surface", "provider", "amount", "add 42", "code", "tooth", "surface"}, Asked)
            Assert.Equal(3, P.Value("SELECT traProID FROM DTTable WHERE traID = ?", Added))
        End Using
    End Sub

    <Fact>
    Public Sub TakesAPaymentThroughTheHost()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Told As New List(Of String)
            ' Lowers the patient portion by the amount, as a host posting the payment would, so
            ' the refreshed balance shows it.
            AddHandler Host.IssuePayment, Sub(Code As Integer, Description As String, Amount As Decimal, ByRef PaymentID As Integer)
                                              Told.Add(Description & " " & Amount)
                                              PaymentID = 77
                                              P.Exec("UPDATE ITTable SET ITPatPor = ITPatPor - ?", Amount)
                                          End Sub
            AddHandler Host.DistributePayment, Sub(PaymentID As Integer, Way As DistributionOptions, ByRef IDs() As Integer)
                                                   Told.Add(PaymentID & " " & Way.ToString() & " " & String.Join(",", IDs))
                                               End Sub
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 3)
                    Dim Editor As Control = Page(frm)
                    ' With no amount entered, Pay only prompts; no host event is raised.
                    Click(frm, "cmdPay")
                    Assert.Equal("Enter the amount of the payment.", Find(Of Label)(Editor, "lblStatus").Text)
                    Find(Of TextBox)(Editor, "txtAmount").Text = "25"
                    Find(Of TextBox)(Editor, "txtDescription").Text = "Check 1001"
                    ' Chooses to distribute the payment over today's treatment.
                    Find(Of RadioButton)(Editor, "optTodaysTreatment").Checked = True
                    Click(frm, "cmdPay")
                    Assert.Equal("Payment 77 issued.", Find(Of Label)(Editor, "lblStatus").Text)
                    ' 70.5 - 25 = 45.5, shown both in the viewer and on the editor.
                    Assert.Contains(Money(45.5D), Shown(frm, 3))
                    Assert.Equal(Money(45.5D), Find(Of Label)(Editor, "lblPatBal").Text)
                End Sub)
            ' DistributePayment gets payment 77, the chosen option and the ID of today's one
            ' treatment line.
            Assert.Equal({"Check 1001 25", "77 TodaysTreatment " & P.TodaysTxID}, Told)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentAndPrintLinksReachTheHost()
        Using P As New Clinic, Host As CheckOut = NewHost(P)
            Dim Told As New List(Of String)
            AddHandler Host.PrintReceipt, Sub() Told.Add("receipt")
            AddHandler Host.PrintInsuranceClaim, Sub(ByRef Dental() As Integer, ByRef Medical() As Integer, MedicalOnly As Boolean)
                                                     Told.Add("claim " & String.Join(",", Dental) & "/" & Medical.Length & "/" & MedicalOnly)
                                                 End Sub
            AddHandler Host.DisplayFamilyTable, Sub() Told.Add("family")
            AddHandler Host.DisplayAppointment, Sub() Told.Add("appointment")
            AddHandler Host.DisplayPatient, Sub() Told.Add("patient")
            AddHandler Host.DisplayFamilyAging, Sub() Told.Add("aging")
            AddHandler Host.RecalculateBalance, Sub(Must As Boolean) Told.Add("recalc " & Must)
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ' The print jobs step; both links raise their host events, and the window
                    ' stays open.
                    ClickFrame(frm, 5)
                    FollowLink(frm, "lnkReceipt")
                    FollowLink(frm, "lnkClaim")
                    ClickFrame(frm, 3)
                    FollowLink(frm, "lnkAging")
                    FollowLink(frm, "lnkRecalc")
                    ClickFrame(frm, 1)
                    ' The family table link keeps the window visible.
                    FollowLink(frm, "lnkGotoFamilyTable")
                    Assert.True(frm.Visible)
                    ClickFrame(frm, 4)
                    Assert.Equal("Cleaning", Find(Of ListView)(Page(frm), "lvAppointments").Items(0).SubItems(2).Text)
                    ' The appointments link hides the window, ending this run.
                    FollowLink(frm, "lnkAppointments")
                    Assert.False(frm.Visible)
                End Sub)
            ' ShowDialog still returns True after a link hid the window.
            Assert.True(Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ClickFrame(frm, 0)
                    FollowLink(frm, "lnkGotoPatientInfo")
                    Assert.False(frm.Visible)
                End Sub))
            ' The claim carries today's treatment ID, no medical IDs and False; recalculation is
            ' asked with False.
            Assert.Equal({"receipt", "claim " & P.TodaysTxID & "/0/False", "aging", "recalc False", "family", "appointment", "patient"}, Told)
        End Using
    End Sub

    <Fact>
    Public Sub ShowsTheModelessWindowAgainForAnotherPatient()
        Using P As New Clinic, Native As New CheckInOut(P.Folder)
            Native.PatientID = 1
            Native.ShowCheckOut()
            Application.DoEvents()
            Native.PatientID = 2
            ' A second ShowCheckOut for patient 2 reuses the open form, so there are six frames
            ' and six pages rather than twelve.
            Native.ShowCheckOut()
            Application.DoEvents()
            Dim frm As Form = OpenForm("fCheckOut")
            Assert.Equal(6, Frames(frm).Length)
            Assert.Equal(6, Find(Of Panel)(frm, "pnlContent").Controls.Count)
            Assert.Equal("John Doe", Shown(frm, 0)(0))
            ' The reused form returns to the today's treatment step.
            Assert.Equal("EnterTodaysTX", Page(frm).Name)
            Native.Close()
        End Using
        ' Closing the native object leaves no check-out form behind.
        Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "fCheckOut"))
    End Sub

    <Fact>
    Public Sub AnswersTheHostsWindowCalls()
        Using P As New Clinic
            Dim Host As CheckOut = NewHost(P)
            ' Show is modeless and returns at once; Run's timer still finds the form, and Open
            ' reports True.
            Run(Function()
                    Host.Show(1)
                    Return True
                End Function,
                Sub(frm)
                    Host.Activate()
                    ' (Without a window manager, Xvfb leaves a minimized window as it is.)
                    Host.Minimize()
                    Host.Restore()
                    ' Restore must bring the form back to Normal after Minimize.
                    Assert.Equal(FormWindowState.Normal, frm.WindowState)
                    P.AddTreatment(1, "X-ray", 20)
                    ' RefreshCurrentTask reloads the current step, today's treatment, so both the
                    ' viewer and the list show the new line.
                    Host.RefreshCurrentTask()
                    Assert.Equal("Treatment codes: 2", Shown(frm, 2)(0))
                    Assert.Equal(2, Find(Of ListView)(Page(frm), "lvTX").Items.Count)
                    P.Exec("UPDATE PATABLE SET pMEDALE = 'Latex' WHERE pID = 1")
                    ' RefreshAllTasks also reloads the patient viewer, whose fourth label is the
                    ' medical alert.
                    Host.RefreshAllTasks()
                    Assert.Equal("Latex", Shown(frm, 0)(3))
                    Host.Hide()
                    Assert.False(frm.Visible)
                End Sub)
            Run(Function() Host.ShowDialog(1, IntPtr.Zero),
                Sub(frm)
                    ' Close from the host ends the modal dialog.
                    Host.Close()
                    Assert.True(frm.IsDisposed OrElse Not frm.Visible)
                End Sub)
            ' Disposing the host must leave no check-out form open.
            Host.Dispose()
            Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "fCheckOut"))
        End Using
    End Sub

End Class
