Namespace UI.Controls

    Partial Class EditPatient
        Inherits WELROVO.Windows.UI.Controls.ctlEditDB

        'Component overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents stName As WELROVO.Windows.UI.Controls.SectionTitle
        Friend WithEvents stAddr As WELROVO.Windows.UI.Controls.SectionTitle
        Friend WithEvents stContact As WELROVO.Windows.UI.Controls.SectionTitle
        Friend WithEvents SectionTitle1 As WELROVO.Windows.UI.Controls.SectionTitle
        Friend WithEvents txtLastName As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblLastName As System.Windows.Forms.Label
        Friend WithEvents lblFirstName As System.Windows.Forms.Label
        Friend WithEvents txtFirstName As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblAddress As System.Windows.Forms.Label
        Friend WithEvents txtAddress As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblState As System.Windows.Forms.Label
        Friend WithEvents txtState As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblCity As System.Windows.Forms.Label
        Friend WithEvents txtCity As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblZip As System.Windows.Forms.Label
        Friend WithEvents txtZip As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblHEmail As System.Windows.Forms.Label
        Friend WithEvents txtHEmail As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblHPhone As System.Windows.Forms.Label
        Friend WithEvents txtHPhone As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblWEmail As System.Windows.Forms.Label
        Friend WithEvents txtWEmail As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblWPhone As System.Windows.Forms.Label
        Friend WithEvents txtWPhone As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblAlerts As System.Windows.Forms.LinkLabel
        Friend WithEvents txtAlerts As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblBirthDate As System.Windows.Forms.LinkLabel
        Friend WithEvents txtBirthDate As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lblSSN As System.Windows.Forms.Label
        Friend WithEvents txtSSN As WELROVO.Windows.UI.Controls.FormattedTextBox
        Friend WithEvents lnkGotoPatientInfo As System.Windows.Forms.LinkLabel
        Friend WithEvents lblTitle As System.Windows.Forms.LinkLabel
        Friend WithEvents txtTitle As WELROVO.Windows.UI.Controls.FormattedTextBox

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.stName = New WELROVO.Windows.UI.Controls.SectionTitle()
            Me.stAddr = New WELROVO.Windows.UI.Controls.SectionTitle()
            Me.stContact = New WELROVO.Windows.UI.Controls.SectionTitle()
            Me.SectionTitle1 = New WELROVO.Windows.UI.Controls.SectionTitle()
            Me.txtLastName = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblLastName = New System.Windows.Forms.Label()
            Me.lblFirstName = New System.Windows.Forms.Label()
            Me.txtFirstName = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblAddress = New System.Windows.Forms.Label()
            Me.txtAddress = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblState = New System.Windows.Forms.Label()
            Me.txtState = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblCity = New System.Windows.Forms.Label()
            Me.txtCity = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblZip = New System.Windows.Forms.Label()
            Me.txtZip = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblHEmail = New System.Windows.Forms.Label()
            Me.txtHEmail = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblHPhone = New System.Windows.Forms.Label()
            Me.txtHPhone = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblWEmail = New System.Windows.Forms.Label()
            Me.txtWEmail = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblWPhone = New System.Windows.Forms.Label()
            Me.txtWPhone = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblAlerts = New System.Windows.Forms.LinkLabel()
            Me.txtAlerts = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblBirthDate = New System.Windows.Forms.LinkLabel()
            Me.txtBirthDate = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lblSSN = New System.Windows.Forms.Label()
            Me.txtSSN = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.lnkGotoPatientInfo = New System.Windows.Forms.LinkLabel()
            Me.lblTitle = New System.Windows.Forms.LinkLabel()
            Me.txtTitle = New WELROVO.Windows.UI.Controls.FormattedTextBox()
            Me.SuspendLayout()
            '
            'stName
            '
            Me.stName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.stName.BackColor = System.Drawing.SystemColors.Window
            Me.stName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.stName.ForeColor = System.Drawing.Color.Navy
            Me.stName.Location = New System.Drawing.Point(8, 0)
            Me.stName.Name = "stName"
            Me.stName.Size = New System.Drawing.Size(589, 24)
            Me.stName.TabIndex = 0
            Me.stName.TabStop = False
            Me.stName.TitleText = "Patient Name"
            '
            'stAddr
            '
            Me.stAddr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.stAddr.BackColor = System.Drawing.SystemColors.Window
            Me.stAddr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.stAddr.ForeColor = System.Drawing.Color.Navy
            Me.stAddr.Location = New System.Drawing.Point(8, 136)
            Me.stAddr.Name = "stAddr"
            Me.stAddr.Size = New System.Drawing.Size(589, 24)
            Me.stAddr.TabIndex = 1
            Me.stAddr.TabStop = False
            Me.stAddr.TitleText = "Patient Address"
            '
            'stContact
            '
            Me.stContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.stContact.BackColor = System.Drawing.SystemColors.Window
            Me.stContact.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.stContact.ForeColor = System.Drawing.Color.Navy
            Me.stContact.Location = New System.Drawing.Point(8, 248)
            Me.stContact.Name = "stContact"
            Me.stContact.Size = New System.Drawing.Size(589, 24)
            Me.stContact.TabIndex = 2
            Me.stContact.TabStop = False
            Me.stContact.TitleText = "Preferred Phone && E-mail"
            '
            'SectionTitle1
            '
            Me.SectionTitle1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.SectionTitle1.BackColor = System.Drawing.SystemColors.Window
            Me.SectionTitle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.SectionTitle1.ForeColor = System.Drawing.Color.Navy
            Me.SectionTitle1.Location = New System.Drawing.Point(8, 360)
            Me.SectionTitle1.Name = "SectionTitle1"
            Me.SectionTitle1.Size = New System.Drawing.Size(589, 24)
            Me.SectionTitle1.TabIndex = 3
            Me.SectionTitle1.TabStop = False
            Me.SectionTitle1.TitleText = "Personal"
            '
            'txtLastName
            '
            Me.txtLastName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtLastName.BuddyLabel = Me.lblLastName
            Me.txtLastName.BuddyLabelText = "Last Name"
            Me.txtLastName.DBCColumn = "LastName"
            Me.txtLastName.DBCDataValue = ""
            Me.txtLastName.DBCDisplayValue = ""
            Me.txtLastName.DBCSource = Nothing
            Me.txtLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtLastName.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtLastName.Location = New System.Drawing.Point(108, 40)
            Me.txtLastName.Name = "txtLastName"
            Me.txtLastName.Size = New System.Drawing.Size(476, 21)
            Me.txtLastName.TabIndex = 0
            Me.txtLastName.Text = ""
            '
            'lblLastName
            '
            Me.lblLastName.Location = New System.Drawing.Point(16, 40)
            Me.lblLastName.Name = "lblLastName"
            Me.lblLastName.Size = New System.Drawing.Size(80, 20)
            Me.lblLastName.TabIndex = 5
            Me.lblLastName.Text = "Last Name"
            Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblFirstName
            '
            Me.lblFirstName.Location = New System.Drawing.Point(16, 64)
            Me.lblFirstName.Name = "lblFirstName"
            Me.lblFirstName.Size = New System.Drawing.Size(80, 20)
            Me.lblFirstName.TabIndex = 7
            Me.lblFirstName.Text = "First Name"
            Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtFirstName
            '
            Me.txtFirstName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtFirstName.BuddyLabel = Me.lblFirstName
            Me.txtFirstName.BuddyLabelText = "First Name"
            Me.txtFirstName.DBCColumn = "FirstName"
            Me.txtFirstName.DBCDataValue = ""
            Me.txtFirstName.DBCDisplayValue = ""
            Me.txtFirstName.DBCSource = Nothing
            Me.txtFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtFirstName.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtFirstName.Location = New System.Drawing.Point(108, 64)
            Me.txtFirstName.Name = "txtFirstName"
            Me.txtFirstName.Size = New System.Drawing.Size(476, 21)
            Me.txtFirstName.TabIndex = 1
            Me.txtFirstName.Text = ""
            '
            'lblAddress
            '
            Me.lblAddress.Location = New System.Drawing.Point(16, 176)
            Me.lblAddress.Name = "lblAddress"
            Me.lblAddress.Size = New System.Drawing.Size(80, 20)
            Me.lblAddress.TabIndex = 11
            Me.lblAddress.Text = "Address"
            Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtAddress
            '
            Me.txtAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtAddress.BuddyLabel = Me.lblAddress
            Me.txtAddress.BuddyLabelText = "Address"
            Me.txtAddress.DBCColumn = "Address"
            Me.txtAddress.DBCDataValue = ""
            Me.txtAddress.DBCDisplayValue = ""
            Me.txtAddress.DBCSource = Nothing
            Me.txtAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtAddress.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtAddress.Location = New System.Drawing.Point(104, 176)
            Me.txtAddress.Name = "txtAddress"
            Me.txtAddress.Size = New System.Drawing.Size(480, 21)
            Me.txtAddress.TabIndex = 3
            Me.txtAddress.Text = ""
            '
            'lblState
            '
            Me.lblState.BackColor = System.Drawing.Color.Transparent
            Me.lblState.Location = New System.Drawing.Point(280, 200)
            Me.lblState.Name = "lblState"
            Me.lblState.Size = New System.Drawing.Size(72, 20)
            Me.lblState.TabIndex = 15
            Me.lblState.Text = "State"
            Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtState
            '
            Me.txtState.BuddyLabel = Me.lblState
            Me.txtState.BuddyLabelText = "State"
            Me.txtState.DBCColumn = "State"
            Me.txtState.DBCDataValue = ""
            Me.txtState.DBCDisplayValue = ""
            Me.txtState.DBCSource = Nothing
            Me.txtState.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtState.Format = WELROVO.Windows.UI.Controls.FormatTypes.State_TX
            Me.txtState.Location = New System.Drawing.Point(360, 200)
            Me.txtState.Name = "txtState"
            Me.txtState.Size = New System.Drawing.Size(40, 21)
            Me.txtState.TabIndex = 5
            Me.txtState.Text = ""
            '
            'lblCity
            '
            Me.lblCity.BackColor = System.Drawing.Color.Transparent
            Me.lblCity.Location = New System.Drawing.Point(16, 200)
            Me.lblCity.Name = "lblCity"
            Me.lblCity.Size = New System.Drawing.Size(80, 20)
            Me.lblCity.TabIndex = 13
            Me.lblCity.Text = "City"
            Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtCity
            '
            Me.txtCity.BuddyLabel = Me.lblCity
            Me.txtCity.BuddyLabelText = "City"
            Me.txtCity.DBCColumn = "City"
            Me.txtCity.DBCDataValue = ""
            Me.txtCity.DBCDisplayValue = ""
            Me.txtCity.DBCSource = Nothing
            Me.txtCity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtCity.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtCity.Location = New System.Drawing.Point(104, 200)
            Me.txtCity.Name = "txtCity"
            Me.txtCity.Size = New System.Drawing.Size(156, 21)
            Me.txtCity.TabIndex = 4
            Me.txtCity.Text = ""
            '
            'lblZip
            '
            Me.lblZip.BackColor = System.Drawing.Color.Transparent
            Me.lblZip.Location = New System.Drawing.Point(408, 200)
            Me.lblZip.Name = "lblZip"
            Me.lblZip.Size = New System.Drawing.Size(32, 20)
            Me.lblZip.TabIndex = 17
            Me.lblZip.Text = "Zip"
            Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtZip
            '
            Me.txtZip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtZip.BuddyLabel = Me.lblZip
            Me.txtZip.BuddyLabelText = "Zip"
            Me.txtZip.DBCColumn = "Zip"
            Me.txtZip.DBCDataValue = ""
            Me.txtZip.DBCDisplayValue = ""
            Me.txtZip.DBCSource = Nothing
            Me.txtZip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtZip.Format = WELROVO.Windows.UI.Controls.FormatTypes.Zip
            Me.txtZip.Location = New System.Drawing.Point(448, 200)
            Me.txtZip.Name = "txtZip"
            Me.txtZip.Size = New System.Drawing.Size(136, 21)
            Me.txtZip.TabIndex = 6
            Me.txtZip.Text = ""
            '
            'lblHEmail
            '
            Me.lblHEmail.Location = New System.Drawing.Point(24, 312)
            Me.lblHEmail.Name = "lblHEmail"
            Me.lblHEmail.Size = New System.Drawing.Size(80, 20)
            Me.lblHEmail.TabIndex = 21
            Me.lblHEmail.Text = "Home E-mail"
            Me.lblHEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtHEmail
            '
            Me.txtHEmail.BuddyLabel = Me.lblHEmail
            Me.txtHEmail.BuddyLabelText = "Home E-mail"
            Me.txtHEmail.DBCColumn = "HomeEmail"
            Me.txtHEmail.DBCDataValue = ""
            Me.txtHEmail.DBCDisplayValue = ""
            Me.txtHEmail.DBCSource = Nothing
            Me.txtHEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtHEmail.Format = WELROVO.Windows.UI.Controls.FormatTypes.Email
            Me.txtHEmail.Location = New System.Drawing.Point(112, 312)
            Me.txtHEmail.Name = "txtHEmail"
            Me.txtHEmail.Size = New System.Drawing.Size(152, 21)
            Me.txtHEmail.TabIndex = 9
            Me.txtHEmail.Text = ""
            '
            'lblHPhone
            '
            Me.lblHPhone.Location = New System.Drawing.Point(24, 288)
            Me.lblHPhone.Name = "lblHPhone"
            Me.lblHPhone.Size = New System.Drawing.Size(80, 20)
            Me.lblHPhone.TabIndex = 19
            Me.lblHPhone.Text = "Home Phone"
            Me.lblHPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtHPhone
            '
            Me.txtHPhone.BuddyLabel = Me.lblHPhone
            Me.txtHPhone.BuddyLabelText = "Home Phone"
            Me.txtHPhone.DBCColumn = "HomePhone"
            Me.txtHPhone.DBCDataValue = ""
            Me.txtHPhone.DBCDisplayValue = ""
            Me.txtHPhone.DBCSource = Nothing
            Me.txtHPhone.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtHPhone.Format = WELROVO.Windows.UI.Controls.FormatTypes.Phone
            Me.txtHPhone.Location = New System.Drawing.Point(112, 288)
            Me.txtHPhone.Name = "txtHPhone"
            Me.txtHPhone.Size = New System.Drawing.Size(152, 21)
            Me.txtHPhone.TabIndex = 7
            Me.txtHPhone.Text = ""
            '
            'lblWEmail
            '
            Me.lblWEmail.Location = New System.Drawing.Point(272, 312)
            Me.lblWEmail.Name = "lblWEmail"
            Me.lblWEmail.Size = New System.Drawing.Size(80, 20)
            Me.lblWEmail.TabIndex = 25
            Me.lblWEmail.Text = "Work E-mail"
            Me.lblWEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtWEmail
            '
            Me.txtWEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtWEmail.BuddyLabel = Me.lblWEmail
            Me.txtWEmail.BuddyLabelText = "Work E-mail"
            Me.txtWEmail.DBCColumn = "WorkEmail"
            Me.txtWEmail.DBCDataValue = ""
            Me.txtWEmail.DBCDisplayValue = ""
            Me.txtWEmail.DBCSource = Nothing
            Me.txtWEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtWEmail.Format = WELROVO.Windows.UI.Controls.FormatTypes.Email
            Me.txtWEmail.Location = New System.Drawing.Point(360, 312)
            Me.txtWEmail.Name = "txtWEmail"
            Me.txtWEmail.Size = New System.Drawing.Size(221, 21)
            Me.txtWEmail.TabIndex = 10
            Me.txtWEmail.Text = ""
            '
            'lblWPhone
            '
            Me.lblWPhone.Location = New System.Drawing.Point(272, 288)
            Me.lblWPhone.Name = "lblWPhone"
            Me.lblWPhone.Size = New System.Drawing.Size(80, 20)
            Me.lblWPhone.TabIndex = 23
            Me.lblWPhone.Text = "Work Phone"
            Me.lblWPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtWPhone
            '
            Me.txtWPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtWPhone.BuddyLabel = Me.lblWPhone
            Me.txtWPhone.BuddyLabelText = "Work Phone"
            Me.txtWPhone.DBCColumn = "WorkPhone"
            Me.txtWPhone.DBCDataValue = ""
            Me.txtWPhone.DBCDisplayValue = ""
            Me.txtWPhone.DBCSource = Nothing
            Me.txtWPhone.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtWPhone.Format = WELROVO.Windows.UI.Controls.FormatTypes.Phone
            Me.txtWPhone.Location = New System.Drawing.Point(360, 288)
            Me.txtWPhone.Name = "txtWPhone"
            Me.txtWPhone.Size = New System.Drawing.Size(221, 21)
            Me.txtWPhone.TabIndex = 8
            Me.txtWPhone.Text = ""
            '
            'lblAlerts
            '
            Me.lblAlerts.Location = New System.Drawing.Point(16, 424)
            Me.lblAlerts.Name = "lblAlerts"
            Me.lblAlerts.Size = New System.Drawing.Size(80, 20)
            Me.lblAlerts.TabIndex = 29
            Me.lblAlerts.TabStop = True
            Me.lblAlerts.Text = "Medical Alert"
            Me.lblAlerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'txtAlerts
            '
            Me.txtAlerts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtAlerts.BuddyLabel = Me.lblAlerts
            Me.txtAlerts.BuddyLabelText = "Medical Alert"
            Me.txtAlerts.DBCColumn = "MedicalAlert"
            Me.txtAlerts.DBCDataValue = ""
            Me.txtAlerts.DBCDisplayValue = ""
            Me.txtAlerts.DBCSource = Nothing
            Me.txtAlerts.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtAlerts.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtAlerts.Location = New System.Drawing.Point(112, 424)
            Me.txtAlerts.Name = "txtAlerts"
            Me.txtAlerts.Size = New System.Drawing.Size(473, 21)
            Me.txtAlerts.TabIndex = 12
            Me.txtAlerts.Text = ""
            '
            'lblBirthDate
            '
            Me.lblBirthDate.Location = New System.Drawing.Point(16, 400)
            Me.lblBirthDate.Name = "lblBirthDate"
            Me.lblBirthDate.Size = New System.Drawing.Size(80, 20)
            Me.lblBirthDate.TabIndex = 27
            Me.lblBirthDate.TabStop = True
            Me.lblBirthDate.Text = "Birthdate"
            Me.lblBirthDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'txtBirthDate
            '
            Me.txtBirthDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtBirthDate.BuddyLabel = Me.lblBirthDate
            Me.txtBirthDate.BuddyLabelText = "Birthdate"
            Me.txtBirthDate.DBCColumn = "Birthdate"
            Me.txtBirthDate.DBCDataValue = Nothing
            Me.txtBirthDate.DBCDisplayValue = ""
            Me.txtBirthDate.DBCSource = Nothing
            Me.txtBirthDate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtBirthDate.Format = WELROVO.Windows.UI.Controls.FormatTypes.Date
            Me.txtBirthDate.Location = New System.Drawing.Point(112, 400)
            Me.txtBirthDate.Name = "txtBirthDate"
            Me.txtBirthDate.Size = New System.Drawing.Size(473, 21)
            Me.txtBirthDate.TabIndex = 11
            Me.txtBirthDate.Text = ""
            '
            'lblSSN
            '
            Me.lblSSN.Location = New System.Drawing.Point(16, 448)
            Me.lblSSN.Name = "lblSSN"
            Me.lblSSN.Size = New System.Drawing.Size(80, 20)
            Me.lblSSN.TabIndex = 31
            Me.lblSSN.Text = "Soc. Sec. #"
            Me.lblSSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtSSN
            '
            Me.txtSSN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtSSN.BuddyLabel = Me.lblSSN
            Me.txtSSN.BuddyLabelText = "Soc. Sec. #"
            Me.txtSSN.DBCColumn = "Social"
            Me.txtSSN.DBCDataValue = ""
            Me.txtSSN.DBCDisplayValue = ""
            Me.txtSSN.DBCSource = Nothing
            Me.txtSSN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtSSN.Format = WELROVO.Windows.UI.Controls.FormatTypes.SSN
            Me.txtSSN.Location = New System.Drawing.Point(112, 448)
            Me.txtSSN.Name = "txtSSN"
            Me.txtSSN.Size = New System.Drawing.Size(473, 21)
            Me.txtSSN.TabIndex = 13
            Me.txtSSN.Text = ""
            '
            'lnkGotoPatientInfo
            '
            Me.lnkGotoPatientInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lnkGotoPatientInfo.LinkArea = New System.Windows.Forms.LinkArea(1, 31)
            Me.lnkGotoPatientInfo.Location = New System.Drawing.Point(112, 488)
            Me.lnkGotoPatientInfo.Name = "lnkGotoPatientInfo"
            Me.lnkGotoPatientInfo.Size = New System.Drawing.Size(473, 16)
            Me.lnkGotoPatientInfo.TabIndex = 14
            Me.lnkGotoPatientInfo.TabStop = True
            Me.lnkGotoPatientInfo.Text = "[Open Patient Information Screen]"
            Me.lnkGotoPatientInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.lnkGotoPatientInfo.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'lblTitle
            '
            Me.lblTitle.BackColor = System.Drawing.Color.Transparent
            Me.lblTitle.Location = New System.Drawing.Point(16, 88)
            Me.lblTitle.Name = "lblTitle"
            Me.lblTitle.Size = New System.Drawing.Size(80, 20)
            Me.lblTitle.TabIndex = 34
            Me.lblTitle.TabStop = True
            Me.lblTitle.Text = "Title"
            Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'txtTitle
            '
            Me.txtTitle.BuddyLabel = Me.lblTitle
            Me.txtTitle.BuddyLabelText = "Title"
            Me.txtTitle.DBCColumn = "Title"
            Me.txtTitle.DBCDataValue = ""
            Me.txtTitle.DBCDisplayValue = ""
            Me.txtTitle.DBCSource = Nothing
            Me.txtTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtTitle.Format = WELROVO.Windows.UI.Controls.FormatTypes.None
            Me.txtTitle.Location = New System.Drawing.Point(108, 88)
            Me.txtTitle.Name = "txtTitle"
            Me.txtTitle.Size = New System.Drawing.Size(156, 21)
            Me.txtTitle.TabIndex = 2
            Me.txtTitle.Text = ""
            '
            'EditPatient
            '
            Me.Controls.Add(Me.lblTitle)
            Me.Controls.Add(Me.txtTitle)
            Me.Controls.Add(Me.lnkGotoPatientInfo)
            Me.Controls.Add(Me.lblSSN)
            Me.Controls.Add(Me.txtSSN)
            Me.Controls.Add(Me.lblAlerts)
            Me.Controls.Add(Me.txtAlerts)
            Me.Controls.Add(Me.lblBirthDate)
            Me.Controls.Add(Me.txtBirthDate)
            Me.Controls.Add(Me.txtHEmail)
            Me.Controls.Add(Me.txtHPhone)
            Me.Controls.Add(Me.lblWEmail)
            Me.Controls.Add(Me.txtWEmail)
            Me.Controls.Add(Me.lblWPhone)
            Me.Controls.Add(Me.txtWPhone)
            Me.Controls.Add(Me.lblHEmail)
            Me.Controls.Add(Me.lblHPhone)
            Me.Controls.Add(Me.lblZip)
            Me.Controls.Add(Me.txtZip)
            Me.Controls.Add(Me.lblState)
            Me.Controls.Add(Me.txtState)
            Me.Controls.Add(Me.lblCity)
            Me.Controls.Add(Me.txtCity)
            Me.Controls.Add(Me.lblAddress)
            Me.Controls.Add(Me.txtAddress)
            Me.Controls.Add(Me.lblFirstName)
            Me.Controls.Add(Me.txtFirstName)
            Me.Controls.Add(Me.lblLastName)
            Me.Controls.Add(Me.txtLastName)
            Me.Controls.Add(Me.SectionTitle1)
            Me.Controls.Add(Me.stContact)
            Me.Controls.Add(Me.stAddr)
            Me.Controls.Add(Me.stName)
            Me.Name = "EditPatient"
            Me.PageSubTitle = "Verify patient contact and personal information"
            Me.PageTitle = "Patient Information"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
