Imports WELROVO.Windows.UI.Dialogs
Imports WELROVO.CodeModules.JetDataAccess

Namespace UI.Controls

    ''' <summary>
    ''' Edits one PATABLE row, the one whose pID is RecordID. The base class loads the row with
    ''' GetReadCommand and saves it with GetUpdateCommand. Edits typed into any text box set
    ''' _NeedToSave. Picking an alert through lblAlerts also sets bAlertChanged, which adds today's
    ''' date to the update.
    ''' </summary>
    Friend NotInheritable Class EditPatient

        ''' <summary>
        ''' Runs the parameterless constructor first so the designer controls exist, then adopts the
        ''' caller's connection and sets bSharedConnection; with Nothing the connection is left as
        ''' the base class set it.
        ''' </summary>
        Public Sub New(ByVal Conn As OleDb.OleDbConnection)
            MyClass.New()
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
            ' ORs SelectUDDBS into the existing flags, so the host is told it must answer the
            ' FireSelectUDDBS requests raised by lblAlerts and lblTitle.
            _ExposedEvents = ExposedEvents Or HandledEvents.SelectUDDBS

        End Sub

        ''' <summary>
        ''' Selects the single row whose pID equals RecordID; RecordID is concatenated as a bare
        ''' number, and each column is renamed by its alias.
        ''' </summary>
        Protected Overloads Overrides Function GetReadCommand() As String

            'Table -> PATABLE
            'ID Field -> (pID)

            Return "SELECT PATABLE.pLASNAM AS LastName, PATABLE.pFIRNAM AS FirstName, PATABLE.pTTL AS Title, PATABLE.pADD1 AS Address, PATABLE.pCIT AS City, PATABLE.pSTA AS State, PATABLE.pZIP AS Zip, PATABLE.pHomPho1 AS HomePhone, PATABLE.pHomEma AS HomeEmail, PATABLE.pBusPho1 AS WorkPhone, PATABLE.pBusEma AS WorkEmail, PATABLE.pBIRDAT AS BirthDate, PATABLE.pMEDALE AS MedicalAlert, PATABLE.pSSN AS Social FROM PATABLE WHERE (((PATABLE.pID)=" & RecordID & "))"

        End Function

#Region "Update SQL Methods..."

        ''' <summary>
        ''' Set only by the lblAlerts picker and cleared after every LoadData; typing in txtAlerts
        ''' does not set it. It decides whether the update stamps pMEDALEUPD.
        ''' </summary>
        Dim bAlertChanged As Boolean = False

        ''' <summary>
        ''' Every column is written from the current DBCDataValue of its box, whether or not that
        ''' box changed; the date uses MM/dd/yyyy with the invariant culture, so Jet reads it
        ''' month-first under any regional setting.
        ''' </summary>
        Protected Overloads Overrides Function GetUpdateCommand() As String

            Dim SqlStr As String

            'Remember to handle Apostrophes (String_To_SQL(vbstring))

            SqlStr = "UPDATE PATABLE" & " " & _
                     "SET PATABLE.pLASNAM=" & String_to_SQL(txtLastName.DBCDataValue) & _
                     ", PATABLE.pFIRNAM=" & String_to_SQL(txtFirstName.DBCDataValue) & _
                     ", PATABLE.pTTL=" & String_To_SQL(txtTitle.DBCDataValue) & _
                     ", PATABLE.pADD1=" & String_to_SQL(txtAddress.DBCDataValue) & _
                     ", PATABLE.pCIT=" & String_to_SQL(txtCity.DBCDataValue) & _
                     ", PATABLE.pSTA=" & String_to_SQL(txtState.DBCDataValue) & _
                     ", PATABLE.pZIP=" & String_to_SQL(txtZip.DBCDataValue) & _
                     ", PATABLE.pHomPho1=" & String_to_SQL(txtHPhone.DBCDataValue) & _
                     ", PATABLE.pHomEma=" & String_to_SQL(txtHEmail.DBCDataValue) & _
                     ", PATABLE.pBusPho1=" & String_to_SQL(txtWPhone.DBCDataValue) & _
                     ", PATABLE.pBusEma=" & String_to_SQL(txtWEmail.DBCDataValue) & _
                     ", PATABLE.pBIRDAT=#" & If(IsDate(txtBirthDate.DBCDataValue), CDate(txtBirthDate.DBCDataValue).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture), "") & "#" & _
                     ", PATABLE.pMEDALE=" & String_to_SQL(txtAlerts.DBCDataValue) & _
                     ", PATABLE.pSSN=" & String_to_SQL(txtSSN.DBCDataValue) & ""

            ' The stamp is today's date in the same invariant MM/dd/yyyy form inside # delimiters,
            ' added only after an alert was picked since the last load.
            If bAlertChanged Then
                SqlStr = SqlStr & ", PATABLE.pMEDALEUPD=#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "
            End If

            ' The WHERE clause goes on last, after the optional stamp, so the SET list is complete
            ' before it.
            SqlStr = SqlStr & " WHERE (((PATABLE.pID)=" & RecordID & "))"

            Return SqlStr

        End Function

#End Region

        '*******THE APPLICATION CONTAINER MUST HANDLE EVENTS TRIGGERED HERE!!*******

        'ALL LINK LABEL CLICKS MUST BE HANDLED BY THE COMMON EDIT/CONTROL!!
        Private Sub lnkGotoPatientInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGotoPatientInfo.LinkClicked

            ' The host must handle this request; the control only raises it.
            Me.FireLinkClicked(LinkRequestTypes.Patient)

        End Sub

        Private Sub lblBirthDate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBirthDate.LinkClicked

            ' SelectDate gets the parent form and the current value; DateTime.MinValue is treated
            ' as a cancelled pick and leaves the box unchanged.
            Dim dtDate As DateTime = SelectDate(Me.ParentForm, txtBirthDate.DBCDataValue)

            If Not dtDate.Equals(DateTime.MinValue) Then
                txtBirthDate.DBCDataValue = dtDate
                ' The flag is set here directly rather than left to the TextChanged handler.
                Me._NeedToSave = True
            End If

        End Sub

        ''' <summary>
        ''' Shared handler for every data text box; any text change marks the record as needing a
        ''' save.
        ''' </summary>
        Private Sub Object_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBirthDate.TextChanged, txtTitle.TextChanged, txtAlerts.TextChanged, txtHPhone.TextChanged, txtHEmail.TextChanged, txtLastName.TextChanged, txtFirstName.TextChanged, txtWPhone.TextChanged, txtSSN.TextChanged, txtCity.TextChanged, txtState.TextChanged, txtWEmail.TextChanged, txtZip.TextChanged, txtAddress.TextChanged
            'All data-bound textboxes redirected to this private sub...
            'This allows the parent form to update the appropriate form or object when
            'changes are entered into the datasource.
            Me._NeedToSave = True
        End Sub

        'ALL LINK LABEL CLICKS MUST BE HANDLED BY THE COMMON EDIT/CONTROL!!
        Private Sub lblAlerts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAlerts.LinkClicked

            Dim bMultiSelect As Boolean
            Dim sTABLEPREFIX As String
            Dim sCONTROLLABELTEXT As String
            Dim bIncludeNASSigned As Boolean
            Dim sCONTROLSOURCE As String
            Dim NoneSelected As Boolean

            sTABLEPREFIX = "ALERT"
            sCONTROLLABELTEXT = "Medical Alert"
            bMultiSelect = False  'Use to set the Dropdown Datasource...
            bIncludeNASSigned = False
            sCONTROLSOURCE = ""
            NoneSelected = False

            ' The host answers through sCONTROLSOURCE and NoneSelected, which are read back after
            ' the call; sCONTROLSOURCE may hold several lines.
            Me.FireSelectUDDBS(sTABLEPREFIX, sCONTROLLABELTEXT, bMultiSelect, bIncludeNASSigned, sCONTROLSOURCE, NoneSelected)

            If Not NoneSelected Then
                ' The separator is added only when both the box and the pick are non-empty:
                ' "Latex" plus "Penicillin" & vbCrLf & "Aspirin" gives "Latex, Penicillin,
                ' Aspirin".
                If txtAlerts.Text.Length > 0 AndAlso sCONTROLSOURCE <> "" Then txtAlerts.Text &= ", "
                txtAlerts.Text &= sCONTROLSOURCE.Replace(vbCrLf, ", ")
                ' Set whenever the host reports a selection, even an empty one.
                bAlertChanged = True
            End If

        End Sub

        'ALL LINK LABEL CLICKS MUST BE HANDLED BY THE COMMON EDIT/CONTROL!!
        Private Sub lblTitle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTitle.LinkClicked

            Dim bMultiSelect As Boolean
            Dim sTABLEPREFIX As String
            Dim sCONTROLLABELTEXT As String
            Dim bIncludeNASSigned As Boolean
            Dim sCONTROLSOURCE As String
            Dim NoneSelected As Boolean

            sTABLEPREFIX = "TITLE"
            sCONTROLLABELTEXT = "Title"
            bMultiSelect = False 'Use to set the Dropdown Datasource...
            bIncludeNASSigned = False
            sCONTROLSOURCE = ""
            NoneSelected = False

            Me.FireSelectUDDBS(sTABLEPREFIX, sCONTROLLABELTEXT, bMultiSelect, bIncludeNASSigned, sCONTROLSOURCE, NoneSelected)

            If Not NoneSelected Then
                ' Unlike the alerts, the title replaces the box's text instead of appending to it.
                txtTitle.Text = sCONTROLSOURCE.Replace(vbCrLf, ", ")
            End If

        End Sub

        Protected Overrides Function LoadData(ByVal RecordID As Integer) As Boolean

            Dim bReturn As Boolean

            bReturn = MyBase.LoadData(RecordID)

            'Be sure to set the medical alert to NOT CHANGED...
            bAlertChanged = False

            Return bReturn

        End Function

    End Class
End Namespace
