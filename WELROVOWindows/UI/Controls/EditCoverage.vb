' Edits a patient's primary and secondary insurance coverage on a ctlEditDB page. LoadData sets
' RecordID and fills both coverage combos with the active coverage links of the patient's family.
' The base class then reads the row from GetReadCommand, and SetupDisplay shows or hides the two
' groups. Editing a field only marks the page dirty, while picking another coverage asks for
' confirmation, raises ChangeCoverage and reloads. SaveData calls the base save once per UPDATE
' and sets _UpdateCommand through SetUpdateCommand before each call, so GetUpdateCommand returns
' the matching statement.
Imports WELROVO.Windows.Data
Imports WELROVO.CodeModules
Imports System.Data.OleDb

Namespace UI.Controls
Friend NotInheritable Class EditCoverage
    Inherits WELROVO.Windows.UI.Controls.ctlEditDB

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs the parameterless constructor first so the designer controls and combos exist, then
    ''' adopts the caller's connection and flags it as shared; passing Nothing leaves _Connection
    ''' and bSharedConnection as that constructor left them.
    ''' </summary>
    Public Sub New(ByVal Conn As OleDbConnection)
        Me.New()
        If (Conn IsNot Nothing) Then
            _Connection = Nothing
            _Connection = Conn
            bSharedConnection = True
        End If
    End Sub
    ''' <summary>
    ''' Relationship combos are filled only here, and ChangeCoverage is ORed into ExposedEvents so
    ''' the flags already exposed are kept.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Setup Relationships Combos
        SetupRelationships(cboPriRel)
        SetupRelationships(cboSecRel)

        'Initialize background color
        Me.PriGroup.BackColor = Me.BackColor
        Me.SecGroup.BackColor = Me.BackColor

        'Add any initialization after the InitializeComponent() call

        Me._ExposedEvents = Me.ExposedEvents Or HandledEvents.ChangeCoverage

    End Sub

#End Region

    ''' <summary>
    ''' The number in each item carries the relationship code, not its position: "29 - Significant
    ''' Other" lands at index 8 with value 29. Clearing first keeps the list at twelve entries if
    ''' this runs twice on one combo.
    ''' </summary>
    Private Sub SetupRelationships(ByVal Combo As DataBoundComboBox)
        'Setup ListItems for Relationship Dropdowns
        Dim item As WELROVOListItem

        'Clear list to prevent duplicates
        Combo.Items.Clear()

        'Blank relationship
        item = New WELROVOListItem("", 0)
        item.ListIndex = Combo.Items.Add(item)

        'Valid relationships for family members
        item = New WELROVOListItem("01 - Self", 1)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("02 - Spouse", 2)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("03 - Child", 3)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("04 - Other", 4)
        item.ListIndex = Combo.Items.Add(item)

        'Other Valid relationships
        item = New WELROVOListItem("20 - Employee", 20)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("21 - Unknown", 21)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("22 - Handicapped Dependent", 22)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("29 - Significant Other", 29)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("41 - Injured Plaintiff", 41)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("53 - Life Partner", 53)
        item.ListIndex = Combo.Items.Add(item)

        item = New WELROVOListItem("76 - Dependent", 76)
        item.ListIndex = Combo.Items.Add(item)

    End Sub
    ''' <summary>
    ''' Called only from LoadData, inside its Try after the connection is opened there, and needs
    ''' RecordID already set.
    ''' </summary>
    Private Sub SetupCoverages()
        'Setup ListItems for Coverages AND INSERT PATIENTS
        Dim item As WELROVOListItem
        Dim dr As OleDbDataReader
        Dim sCommand As String
        Dim sDisplay As String

        'Clear list to prevent duplicates
        Me.cboPriCov.Items.Clear()

        'Blank coverage
        item = New WELROVOListItem("(none)", 0)
        item.ListIndex = Me.cboPriCov.Items.Add(item)
        ' Index 0 of each coverage combo is always "(none)" with value 0; SetupDisplay and
        ' SaveData treat that position as no coverage.
        Me.cboPriCov.SelectedIndex = item.ListIndex

        'Clear list to prevent duplicates
        Me.cboSecCov.Items.Clear()

        'Blank coverage
        item = New WELROVOListItem("(none)", 0)
        item.ListIndex = Me.cboSecCov.Items.Add(item)
        Me.cboSecCov.SelectedIndex = item.ListIndex

        ' With both combos at "(none)", this hides both groups until LoadData's final SetupDisplay
        ' runs.
        SetupDisplay()

        'Get list of all employers/coverages for this person
        sCommand = "SELECT EL.elID, EL.elEmpID, EL.elInsID, EL.elGroID, PE.PatEmpID, SUB.pFIRNAM, EMP.EmpNam, INS.InsCoNam, GROUP.GroPlaGroNum "
        sCommand += "FROM (((((FAMTABLE AS PAT INNER JOIN FAMTABLE AS FAM ON PAT.fRSPID = FAM.fRSPID) INNER JOIN (ELTable AS EL INNER JOIN PatEmpTable AS PE ON EL.elID = PE.PatEmpElID) ON FAM.fMEMID = PE.PatEmpPatID) INNER JOIN PATABLE AS SUB ON PE.PatEmpPatID = SUB.pID) INNER JOIN EmpTable AS EMP ON EL.elEmpID = EMP.EmpInd) INNER JOIN InsCoTable AS INS ON EL.elInsID = INS.InsCoInd) INNER JOIN GroPlaTable AS [GROUP] ON EL.elGroID = GROUP.GroPlaInd "
        ' PAT is the patient's family row and FAM every row sharing its fRSPID, so the whole
        ' family's links are listed; links with elInsID 0 or a nonzero elFla or PatEmpFla are
        ' excluded.
        sCommand &= "WHERE(((EL.elInsID) <> 0) And ((PAT.fMEMID) =" & RecordID & ") And ((EL.elFla) = 0) And ((PE.PatEmpFla) = 0)) "
        sCommand &= "ORDER BY SUB.pFIRNAM, EMP.EmpNam, INS.InsCoNam, GROUP.GroPlaGroNum"

        'Build a dataset
        Dim dbcData As New DataBoundControlUtilities
        dr = dbcData.DataBoundControl_GetDataReader(Me, sCommand)

        ' Each row becomes "first name / employer / insurer / group number", with elID as the
        ' item's value and PatEmpID as its extra ID.
        While dr.Read
            sDisplay = ""
            sDisplay = dr("pFIRNAM") & " / "
            sDisplay += dr("EmpNam") & " / "
            sDisplay += dr("InsCoNam") & " / "
            sDisplay += dr("GroPlaGroNum")

            'Insert Combo Item for Primary Coverage
            item = New WELROVOListItem(sDisplay, CType(dr("elID"), Integer))
            item.ExtraID = dr("PatEmpID")
            ' Each combo gets its own item object because ListIndex holds the position in that one
            ' combo.
            item.ListIndex = Me.cboPriCov.Items.Add(item)

            'Insert Combo Item for Secondary Coverage
            item = New WELROVOListItem(sDisplay, CType(dr("elID"), Integer))
            item.ExtraID = dr("PatEmpID")
            item.ListIndex = Me.cboSecCov.Items.Add(item)
        End While

        'Close DataReader
        dr.Close()

    End Sub

    Private Sub lnkGotoFamilyTable_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGotoFamilyTable.LinkClicked
        Me.FireLinkClicked(LinkRequestTypes.FamilyTable)
    End Sub

    ''' <summary>
    ''' Every join is a LEFT JOIN, so a patient with no coverage links still returns one row, with
    ''' the Pri and Sec columns null; subscriber names are first and last name joined by a space.
    ''' </summary>
    Protected Overrides Function GetReadCommand() As String
        Return "SELECT PriEmp.EmpNam AS PriEmployer, PriIns.InsCoNam AS PriInsurance, PriGro.GroPlaGroNum AS PriGroup, " & _
         "[PriSub.pFIRNAM]+' '+[PriSub.pLASNAM] AS PriSub, " & _
               "PriSub.pSSN AS PriSocial, PriCovLinks.Relationship AS PriRelationship, PriCovLinks.LinkID AS PriLinkID, " & _
         "PriCovLinks.CoverageID AS PriCoverageID, PriCovLinks.PatientEmployerID AS PriPatientEmployerID, " & _
               "Pat.pPRIBAL AS PriRemaining, PriGro.GroPlaMax1 AS PriCoverage, " & _
        "SecEmp.EmpNam AS SecEmployer, " & _
        "SecIns.InsCoNam AS SecInsurance, SecGro.GroPlaGroNum AS SecGroup, " & _
        "[SecSub.pFIRNAM]+' '+[SecSub.pLASNAM] AS SecSub, " & _
        "SecSub.pSSN AS SecSocial, SecCovLinks.Relationship AS SecRelationship, SecCovLinks.LinkID AS SecLinkID, " & _
        "SecCovLinks.CoverageID AS SecCoverageID, SecCovLinks.PatientEmployerID AS SecPatientEmployerID, " & _
               "Pat.pSecBAL AS SecRemaining, SecGro.GroPlaMax1 AS SecCoverage " & _
         "FROM (((((((((PATABLE AS Pat LEFT JOIN PriCovLinks ON Pat.pID = PriCovLinks.PatientID) LEFT JOIN SecCovLinks ON Pat.pID = SecCovLinks.PatientID) LEFT JOIN PATABLE AS SecSub ON SecCovLinks.SubscriberID = SecSub.pID) LEFT JOIN EmpTable AS SecEmp ON SecCovLinks.EmployerID = SecEmp.EmpInd) LEFT JOIN InsCoTable AS SecIns ON SecCovLinks.InsuranceID = SecIns.InsCoInd) LEFT JOIN GroPlaTable AS SecGro ON SecCovLinks.GroupID = SecGro.GroPlaInd) LEFT JOIN PATABLE AS PriSub ON PriCovLinks.SubscriberID = PriSub.pID) LEFT JOIN EmpTable AS PriEmp ON PriCovLinks.EmployerID = PriEmp.EmpInd) LEFT JOIN InsCoTable AS PriIns ON PriCovLinks.InsuranceID = PriIns.InsCoInd) LEFT JOIN GroPlaTable AS PriGro ON PriCovLinks.GroupID = PriGro.GroPlaInd " & _
         "WHERE (((Pat.pID)=" & RecordID & "))"
    End Function

    ''' <summary>
    ''' Returns what SetUpdateCommand stored last; without a call before each base save, the
    ''' previous or empty statement is returned.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As String
        Return _UpdateCommand
    End Function

    ''' <summary>
    ''' LoadingData stays True so the change handlers ignore updates made during the load, and
    ''' RecordID is set first because SetupCoverages and GetReadCommand build their SQL from it.
    ''' </summary>
    Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean
        Dim CloseConnection As Boolean

        LoadingData = True

        'Setup the PageRecordId property
        Me.RecordID = RecordID

        'Open the Connection if it is currently closed
        CloseConnection = (Connection.State = ConnectionState.Closed)

        Try
            ' Opened only when found closed and closed in Finally only then, so a connection the
            ' caller left open stays open.
            If CloseConnection Then Connection.Open()

            Me.SetupCoverages()
            LoadData = MyBase.LoadData(RecordID)
        Catch ex As Exception
            ' Any exception makes LoadData return False; the display reset and clearing of
            ' NeedToSave below still run.
            LoadData = False
        Finally
            If CloseConnection Then Connection.Close()
        End Try

        'Setup Display
        SetupDisplay()

        _NeedToSave = False

        LoadingData = False

    End Function
    Private Sub Object_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSecRel.SelectedIndexChanged, cboPriRel.SelectedIndexChanged, txtSecRemBen.TextChanged, txtSecSSN.TextChanged, txtPriRemBen.TextChanged, txtPriSSN.TextChanged
        If LoadingData Then Exit Sub
        _NeedToSave = True
    End Sub

    ''' <summary>
    ''' The current coverage and employer-link IDs come from the fields of the combo that changed,
    ''' and become 0 if they cannot be read as integers.
    ''' </summary>
    Private Sub cboCov_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSecCov.SelectedIndexChanged, cboPriCov.SelectedIndexChanged
        If LoadingData Then Exit Sub

        Dim cbo As DataBoundComboBox
        Dim bCancel As Boolean
        Dim item As WELROVOListItem
        Dim CurrentCoverageID As Integer
        Dim CurrentEmployerID As Integer
        Dim NewPatEmpLink As Integer

        cbo = CType(sender, DataBoundComboBox)
        item = cbo.SelectedItem

        CurrentCoverageID = 0
        NewPatEmpLink = 0
        CurrentEmployerID = 0

        Try
            'Get the Pri/Sec CoverageID based on the control that was changed, also, get the CurrentEmployerID
            If sender Is cboPriCov Then
                CurrentCoverageID = CType(Me.PriCoverageID.DBCDataValue, Integer)
                CurrentEmployerID = CType(Me.PriEmployerLinkID.DBCDataValue, Integer)
            Else
                CurrentCoverageID = CType(Me.SecCoverageID.DBCDataValue, Integer)
                CurrentEmployerID = CType(Me.SecEmployerLinkID.DBCDataValue, Integer)
            End If
        Catch ex As Exception
            CurrentCoverageID = 0
            CurrentEmployerID = 0
        End Try

        'Did they actually change it?  (Important due to the way phones window tries to re-set its dataset)
        If CurrentEmployerID = item.ItemData Then
            Exit Sub
        End If
        'Get the PatEmpID (stored as extra data)
        NewPatEmpLink = item.ExtraID

        'They changed the patient!
        'We need to ask them if we're really going to discard their changes
        If (Me.NeedToSave = True) Then
            ' DefaultButton2 makes Cancel the default; on Cancel the combo returns to the stored
            ' link and nothing is raised or reloaded.
            If MsgBox("Changing this person's insurance coverage will discard your existing changes. Click Ok to change insurance coverage and discard your changes.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "Change Insurance Coverage") = MsgBoxResult.Cancel Then
                cbo.DBCDataValue = CurrentEmployerID
                Exit Sub
            End If
        End If

        'Give anyone else a chance to reject/cancel new selection
        bCancel = False
        'Pass the coverageID and the patempLink ID
        Me.FireChangeCoverage(CurrentCoverageID, NewPatEmpLink, bCancel)
        ' If bCancel comes back True from FireChangeCoverage, the old link is restored the same
        ' way.
        If bCancel Then
            'The user rejected the change so restore the original patient
            cbo.DBCDataValue = CurrentEmployerID
            Exit Sub
        End If

        'They selected a new patient and they didn't care if the dialog popped up.
        'So we'll go ahead and discard any changes and load the new patient
        Dim frmBase As BaseForm
        ' The parent form must be a BaseForm for this cast.
        frmBase = CType(Me.ParentForm, BaseForm)
        frmBase.LockWindow = True
        ' The reload rebuilds both combos and rereads the links for RecordID, so the selection
        ' afterwards is whatever that reread returns, and NeedToSave is cleared.
        Me.LoadData(Me.RecordID)
        Me.SetupDisplay()
        frmBase.LockWindow = False

    End Sub

    ''' <summary>
    ''' Holds the one UPDATE the next base save runs; empty until SetUpdateCommand fills it.
    ''' </summary>
    Protected _UpdateCommand As String = ""

    Private Enum UpdateCommands
        None = 0
        PrimaryPatient = 1
        SecondaryPatient = 2
        PrimarySubscriber = 3
        SecondarySubscriber = 4
        PrimaryInsurance = 5
        SecondaryInsurance = 6
    End Enum

    ''' <summary>
    ''' Each statement is keyed on PatientID = RecordID. Patient cases set the remaining balance on
    ''' the patient's row, Subscriber cases set pSSN on the row named by SubscriberID, which may be
    ''' another family member, and Insurance cases set the link's relationship; None leaves the
    ''' command empty.
    ''' </summary>
    Private Sub SetUpdateCommand(ByVal UpdateCommand As UpdateCommands)
        Me._UpdateCommand = ""

        Select Case UpdateCommand
            Case UpdateCommands.PrimaryPatient
                _UpdateCommand = "UPDATE PriCovLinks INNER JOIN PATABLE ON PriCovLinks.PatientID = PATABLE.pID SET PATABLE.pPRIBAL = " & ToSqlNumber(Me.txtPriRemBen.DBCDataValue) & " WHERE (((PriCovLinks.PatientID)=" & Me.RecordID & "))"

            Case UpdateCommands.SecondaryPatient
                _UpdateCommand = "UPDATE SecCovLinks INNER JOIN PATABLE ON SecCovLinks.PatientID = PATABLE.pID SET PATABLE.pSECBAL = " & ToSqlNumber(Me.txtSecRemBen.DBCDataValue) & " WHERE (((SecCovLinks.PatientID)=" & Me.RecordID & "))"

            Case UpdateCommands.PrimarySubscriber
                _UpdateCommand = "UPDATE PriCovLinks INNER JOIN PATABLE ON PriCovLinks.SubscriberID = PATABLE.pID SET PATABLE.pSSN = " & JetDataAccess.String_to_SQL(CType(Me.txtPriSSN.DBCDataValue, String)) & " WHERE (((PriCovLinks.PatientID)=" & Me.RecordID & "))"

            Case UpdateCommands.SecondarySubscriber
                _UpdateCommand = "UPDATE SecCovLinks INNER JOIN PATABLE ON SecCovLinks.SubscriberID = PATABLE.pID SET PATABLE.pSSN = " & JetDataAccess.String_to_SQL(CType(Me.txtSecSSN.DBCDataValue, String)) & " WHERE (((SecCovLinks.PatientID)=" & Me.RecordID & "))"

            Case UpdateCommands.PrimaryInsurance
                _UpdateCommand = "UPDATE PriCovLinks SET PriCovLinks.Relationship = " & Me.cboPriRel.DBCDataValue & " WHERE (((PriCovLinks.PatientID)=" & Me.RecordID & "))"

            Case UpdateCommands.SecondaryInsurance
                _UpdateCommand = "UPDATE SecCovLinks SET SecCovLinks.Relationship = " & Me.cboSecRel.DBCDataValue & " WHERE (((SecCovLinks.PatientID)=" & Me.RecordID & "))"
        End Select
    End Sub
    ''' <summary>
    ''' Nothing or DBNull give NULL; other values go through Decimal and the invariant culture, so
    ''' 1234.5 gives "1234.5" even where the local culture writes "1234,5". Text that does not
    ''' convert throws to the caller.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return "NULL"
        Return Convert.ToDecimal(Value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Primary statements run only when a primary coverage above index 0 is selected, and secondary
    ''' ones only when a secondary is also selected; with no primary, nothing runs and True is
    ''' returned.
    ''' </summary>
    Protected Overrides Function SaveData(ByVal RecordID As Integer) As Boolean
        Dim CloseConnection As Boolean

        'Open the Connection if it is currently closed
        CloseConnection = (Connection.State = ConnectionState.Closed)

        If CloseConnection Then Connection.Open()
        SaveData = True

        'Primary Patient
        If cboPriCov.SelectedIndex > 0 Then

            Me.SetUpdateCommand(UpdateCommands.PrimaryPatient)
            ' MyBase.SaveData is evaluated before And, so every step runs after an earlier
            ' failure, and True, False, True ends as False.
            SaveData = MyBase.SaveData(RecordID) And SaveData

            'Primary Subscriber
            Me.SetUpdateCommand(UpdateCommands.PrimarySubscriber)
            SaveData = MyBase.SaveData(RecordID) And SaveData

            'Primary Insurance
            Me.SetUpdateCommand(UpdateCommands.PrimaryInsurance)
            SaveData = MyBase.SaveData(RecordID) And SaveData

            If cboSecCov.SelectedIndex > 0 Then
                'Secondary Patient
                Me.SetUpdateCommand(UpdateCommands.SecondaryPatient)
                SaveData = MyBase.SaveData(RecordID) And SaveData

                'Secondary Subscriber
                Me.SetUpdateCommand(UpdateCommands.SecondarySubscriber)
                SaveData = MyBase.SaveData(RecordID) And SaveData

                'Secondary Insurance
                Me.SetUpdateCommand(UpdateCommands.SecondaryInsurance)
                SaveData = MyBase.SaveData(RecordID) And SaveData
            End If

        End If

        ' A failed part keeps the page marked as changed, so the next save tries again.
        If Not SaveData Then _NeedToSave = True

        'Close the Connection if it was opened here
        If CloseConnection Then Connection.Close()

    End Function
    ''' <summary>
    ''' The primary group shows only for a real primary selection with a nonzero PriEmployerLinkID,
    ''' and the secondary group only when that holds and the same is true for the secondary. Setting
    ''' SelectedIndex to 0 relies on the "(none)" entry at index 0.
    ''' </summary>
    Private Sub SetupDisplay()
        Dim bPriGroupVisible As Boolean = False
        Dim bSecGroupVisible As Boolean = False

        'Hide Groups if no Primary coverage
        If cboPriCov.SelectedItem Is Nothing OrElse cboPriCov.SelectedIndex < 1 Then
            'This relationship means "NONE" so we hide it
            cboPriCov.SelectedIndex = 0
        Else
            'Is primary coverage blank based on priemplinkid?
            Try
                ' A value that does not convert to Integer, such as DBNull, resets the link ID to
                ' 0, selects "(none)" and hides the group.
                bPriGroupVisible = (CType(Me.PriEmployerLinkID.DBCDataValue, Integer) <> 0)
            Catch ex As Exception
                bPriGroupVisible = False
                Me.PriEmployerLinkID.DBCDataValue = 0
                cboPriCov.SelectedIndex = 0
            End Try

            'Hide Groups if no Secondary coverage
            If cboSecCov.SelectedItem Is Nothing OrElse cboSecCov.SelectedIndex < 1 Then
                'This relationship means "NONE" so we hide it
                cboSecCov.SelectedIndex = 0
            ElseIf bPriGroupVisible Then
                Try
                    bSecGroupVisible = (CType(Me.SecEmployerLinkID.DBCDataValue, Integer) <> 0)
                Catch ex As Exception
                    bSecGroupVisible = False
                    Me.SecEmployerLinkID.DBCDataValue = 0
                    cboSecCov.SelectedIndex = 0
                End Try
            End If

        End If

        Me.PriGroup.Visible = bPriGroupVisible

        Me.SecGroup.Visible = bSecGroupVisible

    End Sub

End Class
End Namespace
