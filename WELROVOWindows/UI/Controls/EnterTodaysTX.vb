Imports System.Data.OleDb
Imports WELROVO.CodeModules

Namespace UI.Controls

''' <summary>
''' The "Treatment Today" step: lists the patient's treatment lines of today and adds a line
''' through the host. The host's pickers choose the service code, tooth, surface, provider and fee;
''' AddTreatmentCode has the host add the row, which this page then completes with those choices.
''' </summary>
Friend NotInheritable Class EnterTodaysTX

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

        ' Rows are added by the host, so the page only reads.
        _SupportedOps = CRUD_OPS.Read
        _ExposedEvents = HandledEvents.SelectServiceCode Or HandledEvents.SelectToothNumber Or HandledEvents.SelectSurface Or _
                         HandledEvents.SelectProvider Or HandledEvents.SelectDollarAmount Or HandledEvents.AddTreatmentCode
    End Sub

    ''' <summary>
    ''' Today's treatment lines of a patient: the DTTable rows that ViewTodaysTX counts, oldest
    ''' first. The connection is opened here only when it is closed, and then closed again.
    ''' </summary>
    Friend Shared Function ReadTodaysTreatment(ByVal Conn As OleDbConnection, ByVal PatientID As Integer) As DataTable
        Dim Lines As New DataTable("DTTable")
        If Conn Is Nothing OrElse Conn.ConnectionString = "" Then Return Lines
        Dim CloseConnection As Boolean = (Conn.State = ConnectionState.Closed)
        Try
            If CloseConnection Then Conn.Open()
            Dim Cmd As New OleDbCommand("SELECT traID, traDes, traToo, traSur, TraTotCha FROM DTTable " & _
                "WHERE TrapID = ? AND traTyp = 1 AND traEndDat = ? AND traBil <> 'N' " & _
                "AND traCat Not In ('NSF','Reimburse','Pre Bal','TRANSFER') ORDER BY traID", Conn)
            Cmd.Parameters.AddWithValue("PatientID", PatientID)
            Cmd.Parameters.AddWithValue("Today", Date.Today)
            Using Adapter As New OleDbDataAdapter(Cmd)
                Adapter.Fill(Lines)
            End Using
        Finally
            If CloseConnection Then Conn.Close()
        End Try
        Return Lines
    End Function

    ''' <summary>
    ''' The IDs of today's treatment lines of a patient.
    ''' </summary>
    Friend Shared Function TodaysTreatmentIDs(ByVal Conn As OleDbConnection, ByVal PatientID As Integer) As Integer()
        Dim IDs As New List(Of Integer)
        For Each Row As DataRow In ReadTodaysTreatment(Conn, PatientID).Rows
            IDs.Add(CInt(Row("traID")))
        Next
        Return IDs.ToArray()
    End Function

    Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        lvTX.BeginUpdate()
        lvTX.Items.Clear()
        Try
            For Each Row As DataRow In ReadTodaysTreatment(Connection, RecordID).Rows
                Dim Item As New ListViewItem(Convert.ToString(Row("traDes")))
                Item.SubItems.Add(Convert.ToString(Row("traToo")))
                Item.SubItems.Add(Convert.ToString(Row("traSur")))
                Item.SubItems.Add(If(IsDBNull(Row("TraTotCha")), "", CDec(Row("TraTotCha")).ToString("C")))
                Item.Tag = CInt(Row("traID"))
                lvTX.Items.Add(Item)
            Next
            LoadData = True
        Catch ex As Exception
            LoadData = False
        Finally
            lvTX.EndUpdate()
        End Try
        _NeedToSave = False
    End Function

    ''' <summary>
    ''' Asks the host for each part of the new line in turn; a cancelled pick adds nothing. The
    ''' host adds the row for the service code and returns its ID, the row takes the tooth, surface,
    ''' provider and fee, and the step (list and viewer) is shown again.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Dim Canceled As Boolean = False
        Dim ServiceCodeID As Integer = 0
        Dim ToothNumber As String = ""
        Dim Surface As String = ""
        Dim ProviderID As Integer = 0
        Dim ProviderInitials As String = ""
        Dim DollarAmount As Decimal = 0
        Dim TreatmentID As Integer = 0

        FireSelectServiceCode(ServiceCodeID, Canceled)
        If Canceled OrElse ServiceCodeID = 0 Then Return
        FireSelectToothNumber(ToothNumber, Canceled)
        If Canceled Then Return
        FireSelectSurface(Surface, Canceled)
        If Canceled Then Return
        FireSelectProvider(ProviderID, ProviderInitials, Canceled)
        If Canceled Then Return
        FireSelectDollarAmount(DollarAmount, Canceled)
        If Canceled Then Return
        FireAddTreatmentCode(ServiceCodeID, TreatmentID, Canceled)
        If Canceled OrElse TreatmentID = 0 Then Return

        Dim Conn As OleDbConnection = Connection
        Dim CloseConnection As Boolean = (Conn.State = ConnectionState.Closed)
        Try
            If CloseConnection Then Conn.Open()
            Dim Cmd As New OleDbCommand("UPDATE DTTable SET traToo = ?, traSur = ?, traProID = ?, TraTotCha = ? WHERE traID = ?", Conn)
            Cmd.Parameters.AddWithValue("Tooth", If(ToothNumber, ""))
            Cmd.Parameters.AddWithValue("Surface", If(Surface, ""))
            Cmd.Parameters.AddWithValue("ProviderID", ProviderID)
            Cmd.Parameters.AddWithValue("Fee", DollarAmount)
            Cmd.Parameters.AddWithValue("TreatmentID", TreatmentID)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            StandardCode.DisplayErrorMessage(ex)
        Finally
            If CloseConnection Then Conn.Close()
        End Try

        Dim frm As fCheckOut = TryCast(Me.ParentForm, fCheckOut)
        If frm IsNot Nothing Then frm.RefreshCurrentTask() Else LoadData(RecordID)
    End Sub

End Class

End Namespace
