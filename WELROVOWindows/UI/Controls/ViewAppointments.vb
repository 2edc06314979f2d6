' Displays the earliest upcoming appointment for the record in RecordID, in a transparent panel
' that reacts to clicks. This class supplies only the query text and the database file name
' through overrides, and forwards label clicks as the control's own click.
Imports System.Data.OleDb

Namespace UI.Controls

Partial Friend NotInheritable Class ViewAppointments
#Region " Variables & Constants "

#End Region

#Region " Public Variables & Properties "

#End Region

#Region " Private Variables & Properties "

#End Region

#Region " Constructors & Initializers "

    ''' <summary>
    ''' A supplied connection is kept and marked as shared; passing Nothing leaves the connection
    ''' state from the parameterless constructor unchanged.
    ''' </summary>
    Public Sub New(ByVal Conn As System.Data.OleDb.OleDbConnection)
        Me.New()

        ' Set the connection to the shared connection object
        If Not Conn Is Nothing Then
            _Connection = Nothing
            _Connection = Conn
            bSharedConnection = True
        End If

    End Sub

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        ' Make sure to reserve enough space for the title bar
        Me._MinimumSize = New Size(120, 64)

        'Allow a transparent background
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Setting the style first is required, because WinForms rejects a transparent BackColor
        ' otherwise.
        Me.BackColor = Color.Transparent

    End Sub

#End Region

#Region " Public Methods "

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Any of the three labels covering the surface raises the control's click.
    ''' </summary>
    Private Sub Object_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblType.Click, lblTime.Click, lblDate.Click
        Me.FireClicked(sender, e)
    End Sub

#End Region

#Region " Protected Methods "

    ''' <summary>
    ''' TOP 1 with this ORDER BY returns the soonest appointment whose date plus start time is after
    ''' Now; the LEFT JOIN keeps appointments without a type row.
    ''' </summary>
    Protected Overrides Function GetReadCommand() As String
        Return "SELECT TOP 1 Format(APTable.ApDat,'ddd, mmm d, yyyy') AS ApDate, " & _
            "Format([APTable].[ApStaTim],'h:nn am/pm')+' to '+Format([APTable].[ApEndTim],'h:nn am/pm') " & _
            "AS ApTime, IIf(IsNull(ApTypTable.ApTypDes),'(Unspecified Type)',ApTypTable.ApTypDes) AS ApType " & _
            "FROM APTable LEFT JOIN ApTypTable ON APTable.ApRecTyp = ApTypTable.ApTypID " & _
            "WHERE (((APTable.ApPatID)=" & RecordID & ") AND ((APTable.ApOpeNum) > 0) AND ((APTable.ApSta) = 0)" & _
            " AND ((APTable.ApAppSta) <> 128) AND (([APTable].[ApDat]+[APTable].[ApStaTim])>Now())) " & _
            "ORDER BY APTable.ApDat, APTable.ApStaTim"
    End Function

    ''' <summary>
    ''' Names the Access file holding APTable and ApTypTable.
    ''' </summary>
    Protected Overrides Function DatabaseName() As String
        Return "APPOINT.MDB"
    End Function

#End Region

End Class

End Namespace
