Imports System.Data.OleDb

Namespace UI.Controls

''' <summary>
''' The "Print Tasks" step: the print jobs of today's visit, the receipt (through the host's
''' Receipt link) and the insurance claim for today's treatment (PrintInsuranceClaim with the
''' treatment IDs).
''' </summary>
Friend NotInheritable Class SelectPrintTasks

    Private TodaysTxIDs() As Integer = New Integer() {}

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

        _SupportedOps = CRUD_OPS.Read
        _ExposedEvents = HandledEvents.LinkClicked Or HandledEvents.PrintInsuranceClaim
    End Sub

    Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        Try
            TodaysTxIDs = EnterTodaysTX.TodaysTreatmentIDs(Connection, RecordID)
            LoadData = True
        Catch ex As Exception
            TodaysTxIDs = New Integer() {}
            LoadData = False
        End Try
        ' A claim needs treatment to claim.
        lnkClaim.Enabled = (TodaysTxIDs.Length > 0)
        lblClaim.Text = "Treatment lines today: " & TodaysTxIDs.Length
        _NeedToSave = False
    End Function

    Private Sub lnkReceipt_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkReceipt.LinkClicked
        FireLinkClicked(LinkRequestTypes.Receipt)
    End Sub

    Private Sub lnkClaim_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkClaim.LinkClicked
        Dim DentalTxIDs() As Integer = CType(TodaysTxIDs.Clone(), Integer())
        Dim MedicalTxIDs() As Integer = New Integer() {}
        FirePrintInsuranceClaim(DentalTxIDs, MedicalTxIDs, False)
    End Sub

End Class

End Namespace
