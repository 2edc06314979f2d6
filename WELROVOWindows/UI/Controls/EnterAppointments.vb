Imports System.Data.OleDb

Namespace UI.Controls

''' <summary>
''' The "Appointments" step: the patient's appointments from APPOINT.MDB (the ones ViewAppointments
''' looks among, past and future), and the link to the host's appointment book.
''' </summary>
Friend NotInheritable Class EnterAppointments

    Public Sub New(ByVal Conn As OleDbConnection)
        Me.New()
        ' With a connection, the default constructor runs first, then the caller's connection is
        ' adopted and flagged as shared.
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

        ' This page is read-only and raises only link clicks to the host.
        _SupportedOps = CRUD_OPS.Read
        _ExposedEvents = HandledEvents.LinkClicked
    End Sub

    ''' <summary>
    ''' The database file this page reads, in place of the base class's.
    ''' </summary>
    Protected Overrides Function DatabaseName() As String
        Return "APPOINT.MDB"
    End Function

    Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean
        Me.RecordID = RecordID
        lvAppointments.BeginUpdate()
        lvAppointments.Items.Clear()
        Dim Conn As OleDbConnection = Connection
        ' The connection is opened only if it was closed, and the Finally block closes it again
        ' only in that case, leaving a caller's open connection open.
        Dim CloseConnection As Boolean = (Conn.State = ConnectionState.Closed)
        Try
            If CloseConnection Then Conn.Open()
            ' The LEFT JOIN keeps appointments that have no matching type row; their ApTypDes is
            ' DBNull and is shown as "(Unspecified Type)".
            Dim Cmd As New OleDbCommand("SELECT APTable.ApDat, APTable.ApStaTim, APTable.ApEndTim, ApTypTable.ApTypDes " & _
                "FROM APTable LEFT JOIN ApTypTable ON APTable.ApRecTyp = ApTypTable.ApTypID " & _
                "WHERE APTable.ApPatID = ? AND APTable.ApOpeNum > 0 AND APTable.ApSta = 0 AND APTable.ApAppSta <> 128 " & _
                "ORDER BY APTable.ApDat, APTable.ApStaTim", Conn)
            ' OleDb parameters are positional; the name is ignored and only the order matters.
            Cmd.Parameters.AddWithValue("PatientID", RecordID)
            Using Reader As OleDbDataReader = Cmd.ExecuteReader()
                While Reader.Read()
                    Dim Item As New ListViewItem(CDate(Reader("ApDat")).ToString("ddd, MMM d, yyyy"))
                    ' Start and end times read, for example, "9:30 AM to 10:15 AM".
                    Item.SubItems.Add(CDate(Reader("ApStaTim")).ToString("h:mm tt") & " to " & CDate(Reader("ApEndTim")).ToString("h:mm tt"))
                    Item.SubItems.Add(If(IsDBNull(Reader("ApTypDes")), "(Unspecified Type)", CStr(Reader("ApTypDes"))))
                    lvAppointments.Items.Add(Item)
                End While
            End Using
            LoadData = True
        Catch ex As Exception
            ' Any failure returns False; rows already added before the failure stay in the list.
            LoadData = False
        Finally
            If CloseConnection Then Conn.Close()
            lvAppointments.EndUpdate()
        End Try
        ' Cleared on success and on failure alike, because the page has nothing to save.
        _NeedToSave = False
    End Function

    Private Sub lnkAppointments_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAppointments.LinkClicked
        FireLinkClicked(LinkRequestTypes.Appointment)
    End Sub

End Class

End Namespace
