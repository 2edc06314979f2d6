Imports WELROVO.Windows.UI


Namespace UI.Controls

#Region " View Coverage Control "

    Friend NotInheritable Class ViewCoverage

        ''' <summary>
        ''' Uses the caller's connection and flags it as shared. Passing Nothing leaves the control
        ''' as the parameterless constructor built it.
        ''' </summary>
        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            Me.New()

            If Not Conn Is Nothing Then
                Me._Connection = Nothing
                Me._Connection = Conn
                Me.bSharedConnection = True
            End If
        End Sub

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            'Let the control support a transparent backcolor
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            'Use a transparent backcolor
            Me.BackColor = Color.Transparent

            Me._MinimumSize = New Size(120, 80)
        End Sub

        Protected Overrides Function GetReadCommand() As String
            ' All four joins are INNER, so a coverage link missing its subscriber, employer,
            ' insurer or group returns no row. The aliases must match the DBCColumn names set on
            ' the labels.
            Return "SELECT GroPlaTable.GroPlaGroNum as GroupNumber, EmpTable.EmpNam as Employer, InsCoTable.InsCoNam as Company, PATABLE.pFIRNAM + ' ' + PATABLE.pLASNAM as Subscriber " & _
                    "FROM (((PriCovLinks INNER JOIN PATABLE ON PriCovLinks.SubscriberID = PATABLE.pID) INNER JOIN EmpTable ON PriCovLinks.EmployerID = EmpTable.EmpInd) INNER JOIN InsCoTable ON PriCovLinks.InsuranceID = InsCoTable.InsCoInd) INNER JOIN GroPlaTable ON PriCovLinks.GroupID = GroPlaTable.GroPlaInd " & _
                    "WHERE (((PriCovLinks.PatientID)=" & Me.RecordID & "))"
        End Function

        ''' <summary>
        ''' Label clicks are passed on through FireClicked, so clicking any text counts as a click
        ''' on this panel.
        ''' </summary>
        Private Sub Object_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmp.Click, lblIns.Click, lblGroup.Click, lblSub.Click
            Me.FireClicked(sender, e)
        End Sub
    End Class

#End Region

#Region " View Patient Control "

    Friend NotInheritable Class ViewPatient

        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            Me.New()

            If Not Conn Is Nothing Then
                Me._Connection = Nothing
                Me._Connection = Conn
                Me.bSharedConnection = True
            End If
        End Sub

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call
            Me._MinimumSize = New Size(184, 96)

            'Let the control support a transparent backcolor
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            'Use a transparent backcolor
            Me.BackColor = Color.Transparent
        End Sub

        Protected Overrides Function GetReadCommand() As String
            ' The LEFT JOINs keep the patient row when there is no family link, and RspName is
            ' then Null. Format pads the ID to five digits, so 42 shows as "ID# 00042  CH# ...".
            ' The aliases must match the DBCColumn names set on the labels.
            Return "SELECT [PAT].[pFIRNAM]+' '+[PAT].[pLASNAM] AS PatientName, PAT.pHOMPHO AS PhoneNumber, PAT.pMEDALE AS MedicalAlert, [RSP].[pFIRNAM]+' '+[RSP].[pLASNAM] AS RspName, " & _
                    "'ID# '+ Format(PAT.pID, '00000') +'  CH# '+ PAT.pChaNum as PatientID " & _
                    "FROM (PATABLE AS PAT LEFT JOIN FAMTABLE AS FAM ON PAT.pID = FAM.fMEMID) LEFT JOIN PATABLE AS RSP ON FAM.fRSPID = RSP.pID " & _
                    "WHERE (((PAT.pID)=" & Me.RecordID & "))"
        End Function

        Private Sub Object_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.Click, lblAlert.Click, lblFamHead.Click, lblPhone.Click
            Me.FireClicked(sender, e)
        End Sub
    End Class

#End Region

#Region " View Patient Pic "

    Friend NotInheritable Class ViewPatientPic

        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            Me.New()

            If Not Conn Is Nothing Then
                Me._Connection = Nothing
                Me._Connection = Conn
                Me.bSharedConnection = True
            End If
        End Sub

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            Me._MinimumSize = New Size(120, 80)

            'Let the control support a transparent backcolor
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            'Use a transparent backcolor
            Me.BackColor = Color.Transparent
        End Sub

        Protected Overrides Function GetReadCommand() As String
            ' This panel has no bound labels, so it returns no query text.
            Return ""
        End Function
    End Class

#End Region

#Region " View Print Tasks "

    Friend NotInheritable Class ViewPrintTasks

        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            Me.New()

            If Not Conn Is Nothing Then
                Me._Connection = Nothing
                Me._Connection = Conn
                Me.bSharedConnection = True
            End If
        End Sub

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            Me._MinimumSize = New Size(120, 80)

            'Let the control support a transparent backcolor
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            'Use a transparent backcolor
            Me.BackColor = Color.Transparent
        End Sub

        Protected Overrides Function GetReadCommand() As String
            Return ""
        End Function
    End Class

#End Region

#Region " View Today's TX "

    Friend NotInheritable Class ViewTodaysTX

        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            Me.New()

            If Not Conn Is Nothing Then
                Me._Connection = Nothing
                Me._Connection = Conn
                Me.bSharedConnection = True
            End If
        End Sub

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            Me._MinimumSize = New Size(136, 48)

            'Let the control support a transparent backcolor
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            'Use a transparent backcolor
            Me.BackColor = Color.Transparent
        End Sub

        Protected Overrides Function GetReadCommand() As String
            ' The # delimiters mark a Jet date literal, which Jet reads month first, so today is
            ' written m/d/y whatever the regional date format. The leading = makes the test an
            ' exact match on today's date.
            Dim strDate As String = "=#" & DateTime.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"

            ' With aggregates and no GROUP BY, this always returns exactly one row. When nothing
            ' matches, the count is 0 and the sum is Null. Rows whose traBil is Null fail the
            ' <>'N' test, so they are left out along with the listed categories.
            Return "SELECT 'Treatment codes: ' + CStr(Count(traID)) as NumTX, " & _
                         "'Total Fee: ' + format(Sum(TraTotCha), 'Currency') as TotalFee " & _
                     "FROM DTTable " & _
                     "WHERE (((DTTable.TrapID)=" & Me.RecordID & ") AND ((DTTABLE.traTyp)=1) AND ((DTTABLE.traEndDat)" & strDate & ") " & _
                     "AND ((DTTABLE.traBil)<>'N') AND ((DTTABLE.traCat) Not In ('NSF','Reimburse','Pre Bal','TRANSFER'))) "
        End Function

        Private Sub Object_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataBoundLabel1.Click, DataBoundLabel2.Click
            Me.FireClicked(sender, e)
        End Sub
    End Class

#End Region


End Namespace
