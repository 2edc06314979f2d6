Imports System.Data.OleDb

Namespace UI.Controls

''' <summary>
''' The "Payment Today" step: shows the patient's and family's balances, takes a payment amount and
''' description, and has the host issue the payment (IssuePayment) and then distribute it
''' (DistributePayment) in the chosen way. Links ask the host for a receipt, the family's aging or a
''' new balance calculation.
''' </summary>
Friend NotInheritable Class EnterPayment

    Private Balances As ViewBalance

    Public Sub New(ByVal Conn As OleDbConnection)
        Me.New()
        If Conn IsNot Nothing Then
            _Connection = Nothing
            _Connection = Conn
            bSharedConnection = True
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The payment goes to the host; the page itself writes nothing.
        _SupportedOps = CRUD_OPS.Read
        _ExposedEvents = HandledEvents.LinkClicked Or HandledEvents.IssuePayment Or HandledEvents.DistributePayment
    End Sub

    ''' <summary>
    ''' The chosen distribution, from the option buttons.
    ''' </summary>
    Friend ReadOnly Property Distribution() As DistributionOptions
        Get
            If optTodaysTreatment.Checked Then Return DistributionOptions.TodaysTreatment
            If optOldestPatient.Checked Then Return DistributionOptions.OldestPatient
            If optOldestFamily.Checked Then Return DistributionOptions.OldestFamily
            Return DistributionOptions.ShowWindow
        End Get
    End Property

    ''' <summary>
    ''' The balances are those of a ViewBalance on this page, sharing its connection.
    ''' </summary>
    Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        If Balances Is Nothing Then
            Balances = New ViewBalance(If(bSharedConnection, _Connection, Nothing))
            Balances.Dock = DockStyle.Fill
            pnlBalances.Controls.Add(Balances)
        End If
        lblStatus.Text = ""
        _NeedToSave = False
        Return Balances.DisplayData(RecordID, DataLocation)
    End Function

    Private Sub cmdPay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPay.Click
        Dim Amount As Object = txtAmount.DBCDataValue
        If Amount Is Nothing OrElse CDec(Amount) <= 0 Then
            lblStatus.Text = "Enter the amount of the payment."
            txtAmount.Focus()
            Return
        End If

        Dim PaymentID As Integer = 0
        ' The host chooses the payment's service code.
        FireIssuePayment(0, txtDescription.Text.Trim, CDec(Amount), PaymentID)
        If PaymentID = 0 Then
            lblStatus.Text = "The payment was not issued."
            Return
        End If

        Dim Chosen As DistributionOptions = Distribution
        Dim DentalTxIDs() As Integer = New Integer() {}
        If Chosen = DistributionOptions.TodaysTreatment Then
            DentalTxIDs = EnterTodaysTX.TodaysTreatmentIDs(Connection, RecordID)
        End If
        FireDistributePayment(PaymentID, Chosen, DentalTxIDs)

        txtAmount.Text = ""
        txtDescription.Text = ""
        Dim frm As fCheckOut = TryCast(Me.ParentForm, fCheckOut)
        If frm IsNot Nothing Then frm.RefreshCurrentTask() Else LoadData(RecordID)
        lblStatus.Text = "Payment " & PaymentID & " issued."
    End Sub

    Private Sub lnkReceipt_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkReceipt.LinkClicked
        FireLinkClicked(LinkRequestTypes.Receipt)
    End Sub

    Private Sub lnkAging_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAging.LinkClicked
        FireLinkClicked(LinkRequestTypes.Aging)
    End Sub

    Private Sub lnkRecalc_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkRecalc.LinkClicked
        FireLinkClicked(LinkRequestTypes.ReCalcBalance)
    End Sub

End Class

End Namespace
