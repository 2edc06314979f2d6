' Shows one patient's and their family's totals, insurance and balances as currency text in a
' ctlDisplayDB-derived control. GetReadCommand gives the base class a query keyed on RecordID. A
' connection passed to the constructor is kept and flagged as shared.
Imports System.Data.OleDb

Namespace UI.Controls
Partial Friend NotInheritable Class ViewBalance

#Region "CLINIC SPECIFIC CLASS"

    Inherits WELROVO.Windows.UI.Controls.ctlDisplayDB

#End Region

#Region "WELROVO MANAGED SHARED CONNECTION"

    ' The parameterized constructor is used to accept a shared connection
    ' from the parent form.
    Public Sub New(ByVal Conn As OleDbConnection)
        Me.New()

        ' With no connection, the control stays as the parameterless constructor left it and is
        ' not marked shared.
        If Conn Is Nothing Then
            Exit Sub
        Else
            Me._Connection = Nothing

            Me._Connection = Conn

            Me.bSharedConnection = True
        End If
    End Sub

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me._MinimumSize = New System.Drawing.Size(208, 81)

        ' The SupportsTransparentBackColor style must be set before assigning Color.Transparent,
        ' or WinForms rejects the colour.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = System.Drawing.Color.Transparent
    End Sub

#End Region

#Region " Generic ctlDisplayDB Methods "

    Protected Overloads Overrides Function GetReadCommand() As String
        ' The left joins keep the member row even when family or patient totals are absent, and
        ' those columns then come back null. PatIns adds the two insurance columns. RecordID is
        ' placed directly in the filter, so 42 yields fMEMID=42.
        Return "SELECT FAMTABLE.fMEMID as [PatID], format(ITTable.ITPatTot, 'Currency') AS [PatTot], format([ITTable].[ITIns1]+[ITTable].[ITIns2], 'Currency') as [PatIns], format(ITTable.ITPatPor, 'Currency') as [PatBal], format(FTTable.FTFamTot, 'Currency') as [FamTot], format(FTTable.FTFamIns, 'Currency') as [FamIns], format(FTTable.FTFamPor, 'Currency') as [FamBal] FROM (FAMTABLE LEFT JOIN FTTable ON FAMTABLE.fRSPID = FTTable.FTRspID) LEFT JOIN ITTable ON FAMTABLE.fMEMID = ITTable.ITPatID WHERE (((FAMTABLE.fMEMID)=" & Me.RecordID & ") )"
    End Function

#End Region

#Region "CODE MODULES"
    Private Sub Object_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1Sizer1.Click, lblFamTitle.Click, lblPatTitle.Click, lblPatBal.Click, lblBalTitle.Click, lblPatIns.Click, lblInsTitle.Click, lblPatTot.Click, lblTotTitle.Click, lblFamBal.Click, lblFamIns.Click, lblFamTotal.Click

        ' Clicks on any listed label or the sizer are passed on with their original sender and
        ' arguments.
        FireClicked(sender, e)

    End Sub
#End Region


End Class
End Namespace
