Imports WELROVO.Windows.Interop
Imports WELROVO.Windows.UI.Controls

''' <summary>
''' Does the host program's part for the patient check-out window: creates the COM class
''' WELROVO.Windows.Interop.CheckOut by its ProgId (or, where COM has no registration, by its type
''' name), points it at a data folder, shows it for one patient and answers each request it raises
''' from the user on the console.
''' Usage: CheckOut.Host DataFolder PatientID
''' </summary>
Module Program

    ''' <summary>
    ''' The same string serves as the COM ProgId and, in the fallback, as the full type name looked
    ''' up in the WELROVOWindows assembly.
    ''' </summary>
    Private Const ProgId As String = "WELROVO.Windows.Interop.CheckOut"

    <STAThread()> _
    Function Main(ByVal Args() As String) As Integer
        ' Needs a data folder and a numeric patient ID; IsNumeric also passes "12.5", which CInt
        ' at ShowDialog rounds to 12 (banker's rounding, so "13.5" gives 14).
        If Args.Length < 2 OrElse Not IsNumeric(Args(1)) Then
            Console.WriteLine("Usage: CheckOut.Host DataFolder PatientID")
            ' Exit codes: 2 for bad arguments, 0 when ShowDialog returns True, 1 when it returns
            ' False.
            Return 2
        End If

        Dim CheckOutType As Type = Nothing
        Try
            ' Either a Nothing result or an exception, which the empty Catch swallows, leads to
            ' the lookup by type name on the next line.
            CheckOutType = Type.GetTypeFromProgID(ProgId)
        Catch ex As Exception
        End Try
        ' With throwOnError True, a missing assembly or type throws here with its own message
        ' instead of leaving Nothing for CreateInstance.
        If CheckOutType Is Nothing Then CheckOutType = Type.GetType(ProgId & ", WELROVOWindows", True)

        ' CType throws InvalidCastException if the created object is not a CheckOut; Using
        ' disposes the window on every path out, the Return included.
        Using Window As CheckOut = CType(Activator.CreateInstance(CheckOutType), CheckOut)
            ' Handlers are attached before the window is shown, so requests it raises from the
            ' start find them; the ByRef parameters carry the answers back.
            AddHandler Window.SelectServiceCode, AddressOf SelectServiceCode
            AddHandler Window.AddTreatmentCode, AddressOf AddTreatmentCode
            AddHandler Window.SelectToothNumber, AddressOf SelectToothNumber
            AddHandler Window.SelectSurface, AddressOf SelectSurface
            AddHandler Window.SelectProvider, AddressOf SelectProvider
            AddHandler Window.SelectDollarAmount, AddressOf SelectDollarAmount
            AddHandler Window.SelectUDDBS, AddressOf SelectUDDBS
            AddHandler Window.ChangeCoverage, AddressOf ChangeCoverage
            AddHandler Window.IssuePayment, AddressOf IssuePayment
            AddHandler Window.DistributePayment, AddressOf DistributePayment
            AddHandler Window.PrintInsuranceClaim, AddressOf PrintInsuranceClaim
            ' These requests are only logged through Told; the host opens, prints or shows
            ' nothing.
            AddHandler Window.DisplayAppointment, Sub() Told("open the appointment book")
            AddHandler Window.DisplayFamilyTable, Sub() Told("open the family table")
            AddHandler Window.DisplayFamilyAging, Sub() Told("show the family's aging")
            AddHandler Window.DisplayPatient, Sub() Told("open the patient's record")
            AddHandler Window.DisplayTransaction, Sub() Told("open the transaction")
            AddHandler Window.DisplayTransactionHistory, Sub() Told("show the transaction history")
            AddHandler Window.PrintReceipt, Sub() Told("print a receipt")
            ' A True argument adds " (forced)" to the logged line.
            AddHandler Window.RecalculateBalance, Sub(Must As Boolean) Told("recalculate the balance" & If(Must, " (forced)", ""))

            ' The data folder is set before ShowDialog, which takes the patient ID as its first
            ' argument.
            Window.DataLocation = Args(0)
            Dim Shown As Boolean = Window.ShowDialog(CInt(Args(1)), IntPtr.Zero)
            Console.WriteLine("ShowDialog returned " & Shown)
            Return If(Shown, 0, 1)
        End Using
    End Function

    Private Sub Told(ByVal What As String)
        Console.WriteLine("Asked to " & What & ".")
    End Sub

    ''' <summary>
    ''' Prints the question and reads the answer; an empty answer (or end of input) is Nothing.
    ''' </summary>
    Private Function Ask(ByVal Question As String) As String
        Console.Write(Question & " (empty cancels): ")
        Dim Answer As String = Console.ReadLine()
        ' ReadLine gives Nothing at end of input; this WriteLine ends the prompt's line before
        ' Nothing is returned.
        If Answer Is Nothing Then Console.WriteLine()
        ' Whitespace-only answers count as empty, so the handlers treat them as a cancel.
        If Answer Is Nothing OrElse Answer.Trim = "" Then Return Nothing
        Return Answer.Trim
    End Function

    Private Function AskNumber(ByVal Question As String, ByRef Value As Integer) As Boolean
        Dim Answer As String = Ask(Question)
        ' AndAlso keeps TryParse away from Nothing; an empty answer leaves Value as it was, while
        ' a non-number makes TryParse set it to 0 and return False.
        Return Answer IsNot Nothing AndAlso Integer.TryParse(Answer, Value)
    End Function

    Private Function AskText(ByVal Question As String, ByRef Value As String) As Boolean
        Dim Answer As String = Ask(Question)
        If Answer Is Nothing Then Return False
        Value = Answer
        Return True
    End Function

    Private Sub SelectServiceCode(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
        ' For example, "abc" gives Canceled True with ServiceCodeID reset to 0, and "17" gives
        ' Canceled False and 17.
        Canceled = Not AskNumber("Service code ID", ServiceCodeID)
    End Sub

    Private Sub AddTreatmentCode(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
        Canceled = Not AskNumber("Add service code " & ServiceCodeID & " to the patient; treatment ID of the new line", TreatmentID)
    End Sub

    Private Sub SelectToothNumber(ByRef ToothNumber As String, ByRef Canceled As Boolean)
        Canceled = Not AskText("Tooth number", ToothNumber)
    End Sub

    Private Sub SelectSurface(ByRef Surface As String, ByRef Canceled As Boolean)
        Canceled = Not AskText("Surface", Surface)
    End Sub

    Private Sub SelectProvider(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean)
        ' AndAlso stops at the first failure: an empty provider ID cancels without asking for the
        ' initials.
        Canceled = Not (AskNumber("Provider ID", ProviderID) AndAlso AskText("Provider initials", ProviderInitials))
    End Sub

    Private Sub SelectDollarAmount(ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)
        Dim Answer As String = Ask("Dollar amount")
        ' Decimal.TryParse uses the current culture, so the decimal separator that is typed must
        ' match it.
        Canceled = Answer Is Nothing OrElse Not Decimal.TryParse(Answer, DollarAmount)
    End Sub

    Private Sub SelectUDDBS(ByVal DatabaseName As String, ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, ByRef SelectionString As String, ByRef Canceled As Boolean)
        Canceled = Not AskText(DatabaseTitle & " (list " & DatabaseName & If(MultiSelect, ", several allowed", "") & ")", SelectionString)
    End Sub

    Private Sub ChangeCoverage(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
        Dim Answer As String = Ask("Change coverage " & CoverageID & " to the patient-employer link " & PatientEmployerID & "? y/n")
        ' Only answers starting with y or Y accept, such as "yes"; "n", "no" or an empty line
        ' cancel the change.
        Canceled = Answer Is Nothing OrElse Not Answer.StartsWith("y", StringComparison.OrdinalIgnoreCase)
    End Sub

    Private Sub IssuePayment(ByVal ServiceCodeID As Integer, ByVal Description As String, ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)
        ' This request has no cancel flag, so an empty or non-numeric answer is returned as
        ' PaymentID 0.
        If Not AskNumber("Issue a payment of " & DollarAmount.ToString("0.00") & " """ & Description & """ (service code " & ServiceCodeID & "); payment ID", PaymentID) Then PaymentID = 0
    End Sub

    Private Sub DistributePayment(ByVal PaymentID As Integer, ByVal DistributionType As DistributionOptions, ByRef DentalTxIDs() As Integer)
        ' The IDs are only listed; DentalTxIDs is passed ByRef but left unchanged.
        Told("distribute payment " & PaymentID & " by " & DistributionType.ToString() & " over treatment IDs [" & String.Join(", ", DentalTxIDs) & "]")
    End Sub

    Private Sub PrintInsuranceClaim(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean)
        Told("print an insurance claim for dental treatment IDs [" & String.Join(", ", DentalTxIDs) & "], medical [" & String.Join(", ", MedicalTxIDs) & "]" & If(MedicalFormOnly, " on the medical form only", ""))
    End Sub

End Module
