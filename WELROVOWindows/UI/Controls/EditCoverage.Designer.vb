Option Strict On
Option Explicit On

Namespace UI.Controls
Partial Class EditCoverage
    Inherits WELROVO.Windows.UI.Controls.ctlEditDB

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (components IsNot Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents stName As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents stContact As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents lnkGotoFamilyTable As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboSecCov As WELROVO.Windows.UI.Controls.DataBoundComboBox
    Friend WithEvents cboPriCov As WELROVO.Windows.UI.Controls.DataBoundComboBox
    Friend WithEvents SecGroup As System.Windows.Forms.ContainerControl
    Friend WithEvents cboSecRel As WELROVO.Windows.UI.Controls.DataBoundComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSecGroupNum As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSecRemBen As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSecSubscriber As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSecAnnCov As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSecSSN As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSecInsCo As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSecEmployer As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents PriGroup As System.Windows.Forms.ContainerControl
    Friend WithEvents cboPriRel As WELROVO.Windows.UI.Controls.DataBoundComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtPriGroupNum As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblSSN As System.Windows.Forms.Label
    Friend WithEvents txtPriRemBen As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblHEmail As System.Windows.Forms.Label
    Friend WithEvents txtPriSubscriber As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblHPhone As System.Windows.Forms.Label
    Friend WithEvents lblWEmail As System.Windows.Forms.Label
    Friend WithEvents txtPriAnnCov As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblWPhone As System.Windows.Forms.Label
    Friend WithEvents txtPriSSN As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtPriInsCo As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtPriEmployer As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents PriCoverageID As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents PriPatientEmployerID As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents SecPatientEmployerID As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents SecCoverageID As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents SecEmployerLinkID As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents PriEmployerLinkID As WELROVO.Windows.UI.Controls.DataBoundLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.stName = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.stContact = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.lnkGotoFamilyTable = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboSecCov = New WELROVO.Windows.UI.Controls.DataBoundComboBox()
        Me.cboPriCov = New WELROVO.Windows.UI.Controls.DataBoundComboBox()
        Me.SecGroup = New System.Windows.Forms.ContainerControl()
        Me.cboSecRel = New WELROVO.Windows.UI.Controls.DataBoundComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSecGroupNum = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSecRemBen = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSecSubscriber = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSecAnnCov = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSecSSN = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSecInsCo = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSecEmployer = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.PriGroup = New System.Windows.Forms.ContainerControl()
        Me.cboPriRel = New WELROVO.Windows.UI.Controls.DataBoundComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtPriGroupNum = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblSSN = New System.Windows.Forms.Label()
        Me.txtPriRemBen = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblHEmail = New System.Windows.Forms.Label()
        Me.txtPriSubscriber = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblHPhone = New System.Windows.Forms.Label()
        Me.lblWEmail = New System.Windows.Forms.Label()
        Me.txtPriAnnCov = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblWPhone = New System.Windows.Forms.Label()
        Me.txtPriSSN = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtPriInsCo = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtPriEmployer = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.PriCoverageID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.PriPatientEmployerID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.SecPatientEmployerID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.SecCoverageID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.SecEmployerLinkID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.PriEmployerLinkID = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.SecGroup.SuspendLayout()
        Me.PriGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'stName
        '
        Me.stName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stName.BackColor = System.Drawing.SystemColors.Window
        Me.stName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stName.ForeColor = System.Drawing.Color.Navy
        Me.stName.Location = New System.Drawing.Point(8, 0)
        Me.stName.Name = "stName"
        Me.stName.Size = New System.Drawing.Size(589, 24)
        Me.stName.TabIndex = 0
        Me.stName.TabStop = False
        Me.stName.TitleText = "Primary Coverage"
        '
        'stContact
        '
        Me.stContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stContact.BackColor = System.Drawing.SystemColors.Window
        Me.stContact.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stContact.ForeColor = System.Drawing.Color.Navy
        Me.stContact.Location = New System.Drawing.Point(8, 232)
        Me.stContact.Name = "stContact"
        Me.stContact.Size = New System.Drawing.Size(589, 24)
        Me.stContact.TabIndex = 2
        Me.stContact.TabStop = False
        Me.stContact.TitleText = "Secondary Coverage"
        '
        'lnkGotoFamilyTable
        '
        Me.lnkGotoFamilyTable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkGotoFamilyTable.LinkArea = New System.Windows.Forms.LinkArea(1, 17)
        Me.lnkGotoFamilyTable.Location = New System.Drawing.Point(112, 488)
        Me.lnkGotoFamilyTable.Name = "lnkGotoFamilyTable"
        Me.lnkGotoFamilyTable.Size = New System.Drawing.Size(473, 16)
        Me.lnkGotoFamilyTable.TabIndex = 16
        Me.lnkGotoFamilyTable.TabStop = True
        Me.lnkGotoFamilyTable.Text = "[Open Family Table]"
        Me.lnkGotoFamilyTable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkGotoFamilyTable.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Coverage"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 272)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 20)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Coverage"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSecCov
        '
        Me.cboSecCov.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSecCov.DBCColumn = "SecLinkID"
        Me.cboSecCov.DBCDataValue = ""
        Me.cboSecCov.DBCDisplayValue = ""
        Me.cboSecCov.DBCSource = Nothing
        Me.cboSecCov.DisplayMember = "Text"
        Me.cboSecCov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecCov.Location = New System.Drawing.Point(128, 272)
        Me.cboSecCov.Name = "cboSecCov"
        Me.cboSecCov.SelectedItem = Nothing
        Me.cboSecCov.Size = New System.Drawing.Size(456, 21)
        Me.cboSecCov.TabIndex = 55
        Me.cboSecCov.ValueMember = "ItemData"
        '
        'cboPriCov
        '
        Me.cboPriCov.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPriCov.DBCColumn = "PriLinkID"
        Me.cboPriCov.DBCDataValue = ""
        Me.cboPriCov.DBCDisplayValue = ""
        Me.cboPriCov.DBCSource = Nothing
        Me.cboPriCov.DisplayMember = "Text"
        Me.cboPriCov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriCov.Location = New System.Drawing.Point(128, 40)
        Me.cboPriCov.Name = "cboPriCov"
        Me.cboPriCov.SelectedItem = Nothing
        Me.cboPriCov.Size = New System.Drawing.Size(456, 21)
        Me.cboPriCov.TabIndex = 58
        Me.cboPriCov.ValueMember = "ItemData"
        '
        'SecGroup
        '
        Me.SecGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecGroup.BackColor = System.Drawing.SystemColors.Info
        Me.SecGroup.Controls.Add(Me.cboSecRel)
        Me.SecGroup.Controls.Add(Me.Label1)
        Me.SecGroup.Controls.Add(Me.txtSecGroupNum)
        Me.SecGroup.Controls.Add(Me.Label2)
        Me.SecGroup.Controls.Add(Me.txtSecRemBen)
        Me.SecGroup.Controls.Add(Me.Label3)
        Me.SecGroup.Controls.Add(Me.txtSecSubscriber)
        Me.SecGroup.Controls.Add(Me.Label4)
        Me.SecGroup.Controls.Add(Me.Label5)
        Me.SecGroup.Controls.Add(Me.txtSecAnnCov)
        Me.SecGroup.Controls.Add(Me.Label6)
        Me.SecGroup.Controls.Add(Me.txtSecSSN)
        Me.SecGroup.Controls.Add(Me.Label7)
        Me.SecGroup.Controls.Add(Me.txtSecInsCo)
        Me.SecGroup.Controls.Add(Me.Label8)
        Me.SecGroup.Controls.Add(Me.txtSecEmployer)
        Me.SecGroup.Location = New System.Drawing.Point(8, 296)
        Me.SecGroup.Name = "SecGroup"
        Me.SecGroup.Size = New System.Drawing.Size(576, 144)
        Me.SecGroup.TabIndex = 59
        Me.SecGroup.Text = "ContainerControl1"
        '
        'cboSecRel
        '
        Me.cboSecRel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSecRel.DBCColumn = "SecRelationship"
        Me.cboSecRel.DBCDataValue = ""
        Me.cboSecRel.DBCDisplayValue = ""
        Me.cboSecRel.DBCSource = Nothing
        Me.cboSecRel.DisplayMember = "Text"
        Me.cboSecRel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecRel.Location = New System.Drawing.Point(120, 96)
        Me.cboSecRel.Name = "cboSecRel"
        Me.cboSecRel.SelectedItem = Nothing
        Me.cboSecRel.Size = New System.Drawing.Size(456, 21)
        Me.cboSecRel.TabIndex = 72
        Me.cboSecRel.ValueMember = "ItemData"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Group #"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecGroupNum
        '
        Me.txtSecGroupNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecGroupNum.BuddyLabel = Me.Label1
        Me.txtSecGroupNum.BuddyLabelText = "Group #"
        Me.txtSecGroupNum.DBCColumn = "SecGroup"
        Me.txtSecGroupNum.DBCDataValue = ""
        Me.txtSecGroupNum.DBCDisplayValue = ""
        Me.txtSecGroupNum.DBCSource = Nothing
        Me.txtSecGroupNum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecGroupNum.Format = FormatTypes.None
        Me.txtSecGroupNum.Location = New System.Drawing.Point(120, 48)
        Me.txtSecGroupNum.Name = "txtSecGroupNum"
        Me.txtSecGroupNum.ReadOnly = True
        Me.txtSecGroupNum.Size = New System.Drawing.Size(456, 21)
        Me.txtSecGroupNum.TabIndex = 59
        Me.txtSecGroupNum.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Relationship"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecRemBen
        '
        Me.txtSecRemBen.BuddyLabel = Me.Label3
        Me.txtSecRemBen.BuddyLabelText = "Rem. Benefits"
        Me.txtSecRemBen.DBCColumn = "SecRemaining"
        Me.txtSecRemBen.DBCDataValue = 0
        Me.txtSecRemBen.DBCDisplayValue = ""
        Me.txtSecRemBen.DBCSource = Nothing
        Me.txtSecRemBen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecRemBen.Format = FormatTypes.Currency
        Me.txtSecRemBen.Location = New System.Drawing.Point(120, 120)
        Me.txtSecRemBen.Name = "txtSecRemBen"
        Me.txtSecRemBen.Size = New System.Drawing.Size(152, 21)
        Me.txtSecRemBen.TabIndex = 62
        Me.txtSecRemBen.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 20)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Rem. Benefits"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecSubscriber
        '
        Me.txtSecSubscriber.BuddyLabel = Me.Label4
        Me.txtSecSubscriber.BuddyLabelText = "Subscriber"
        Me.txtSecSubscriber.DBCColumn = "SecSub"
        Me.txtSecSubscriber.DBCDataValue = ""
        Me.txtSecSubscriber.DBCDisplayValue = ""
        Me.txtSecSubscriber.DBCSource = Nothing
        Me.txtSecSubscriber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecSubscriber.Format = FormatTypes.Name
        Me.txtSecSubscriber.Location = New System.Drawing.Point(120, 72)
        Me.txtSecSubscriber.Name = "txtSecSubscriber"
        Me.txtSecSubscriber.ReadOnly = True
        Me.txtSecSubscriber.Size = New System.Drawing.Size(152, 21)
        Me.txtSecSubscriber.TabIndex = 60
        Me.txtSecSubscriber.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Subscriber"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(280, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Ann. Coverage"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecAnnCov
        '
        Me.txtSecAnnCov.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecAnnCov.BuddyLabel = Me.Label5
        Me.txtSecAnnCov.BuddyLabelText = "Ann. Coverage"
        Me.txtSecAnnCov.DBCColumn = "SecCoverage"
        Me.txtSecAnnCov.DBCDataValue = 0
        Me.txtSecAnnCov.DBCDisplayValue = ""
        Me.txtSecAnnCov.DBCSource = Nothing
        Me.txtSecAnnCov.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecAnnCov.Format = FormatTypes.Currency
        Me.txtSecAnnCov.Location = New System.Drawing.Point(408, 120)
        Me.txtSecAnnCov.Name = "txtSecAnnCov"
        Me.txtSecAnnCov.ReadOnly = True
        Me.txtSecAnnCov.Size = New System.Drawing.Size(168, 21)
        Me.txtSecAnnCov.TabIndex = 63
        Me.txtSecAnnCov.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(280, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Soc. Sec. #"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecSSN
        '
        Me.txtSecSSN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecSSN.BuddyLabel = Me.Label6
        Me.txtSecSSN.BuddyLabelText = "Soc. Sec. #"
        Me.txtSecSSN.DBCColumn = "SecSocial"
        Me.txtSecSSN.DBCDataValue = ""
        Me.txtSecSSN.DBCDisplayValue = ""
        Me.txtSecSSN.DBCSource = Nothing
        Me.txtSecSSN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecSSN.Format = FormatTypes.SSN
        Me.txtSecSSN.Location = New System.Drawing.Point(408, 72)
        Me.txtSecSSN.Name = "txtSecSSN"
        Me.txtSecSSN.Size = New System.Drawing.Size(168, 21)
        Me.txtSecSSN.TabIndex = 61
        Me.txtSecSSN.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Insurance"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecInsCo
        '
        Me.txtSecInsCo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecInsCo.BuddyLabel = Me.Label7
        Me.txtSecInsCo.BuddyLabelText = "Insurance"
        Me.txtSecInsCo.DBCColumn = "SecInsurance"
        Me.txtSecInsCo.DBCDataValue = ""
        Me.txtSecInsCo.DBCDisplayValue = ""
        Me.txtSecInsCo.DBCSource = Nothing
        Me.txtSecInsCo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecInsCo.Format = FormatTypes.None
        Me.txtSecInsCo.Location = New System.Drawing.Point(120, 24)
        Me.txtSecInsCo.Name = "txtSecInsCo"
        Me.txtSecInsCo.ReadOnly = True
        Me.txtSecInsCo.Size = New System.Drawing.Size(456, 21)
        Me.txtSecInsCo.TabIndex = 58
        Me.txtSecInsCo.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 20)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Employer"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecEmployer
        '
        Me.txtSecEmployer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecEmployer.BuddyLabel = Me.Label8
        Me.txtSecEmployer.BuddyLabelText = "Employer"
        Me.txtSecEmployer.DBCColumn = "SecEmployer"
        Me.txtSecEmployer.DBCDataValue = ""
        Me.txtSecEmployer.DBCDisplayValue = ""
        Me.txtSecEmployer.DBCSource = Nothing
        Me.txtSecEmployer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecEmployer.Format = FormatTypes.None
        Me.txtSecEmployer.Location = New System.Drawing.Point(120, 0)
        Me.txtSecEmployer.Name = "txtSecEmployer"
        Me.txtSecEmployer.ReadOnly = True
        Me.txtSecEmployer.Size = New System.Drawing.Size(456, 21)
        Me.txtSecEmployer.TabIndex = 57
        Me.txtSecEmployer.Text = ""
        '
        'PriGroup
        '
        Me.PriGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PriGroup.BackColor = System.Drawing.SystemColors.Info
        Me.PriGroup.Controls.Add(Me.cboPriRel)
        Me.PriGroup.Controls.Add(Me.lblTitle)
        Me.PriGroup.Controls.Add(Me.txtPriGroupNum)
        Me.PriGroup.Controls.Add(Me.lblSSN)
        Me.PriGroup.Controls.Add(Me.txtPriRemBen)
        Me.PriGroup.Controls.Add(Me.lblHEmail)
        Me.PriGroup.Controls.Add(Me.txtPriSubscriber)
        Me.PriGroup.Controls.Add(Me.lblHPhone)
        Me.PriGroup.Controls.Add(Me.lblWEmail)
        Me.PriGroup.Controls.Add(Me.txtPriAnnCov)
        Me.PriGroup.Controls.Add(Me.lblWPhone)
        Me.PriGroup.Controls.Add(Me.txtPriSSN)
        Me.PriGroup.Controls.Add(Me.lblFirstName)
        Me.PriGroup.Controls.Add(Me.txtPriInsCo)
        Me.PriGroup.Controls.Add(Me.lblLastName)
        Me.PriGroup.Controls.Add(Me.txtPriEmployer)
        Me.PriGroup.Location = New System.Drawing.Point(8, 64)
        Me.PriGroup.Name = "PriGroup"
        Me.PriGroup.Size = New System.Drawing.Size(576, 144)
        Me.PriGroup.TabIndex = 60
        Me.PriGroup.Text = "ContainerControl2"
        '
        'cboPriRel
        '
        Me.cboPriRel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPriRel.DBCColumn = "PriRelationship"
        Me.cboPriRel.DBCDataValue = ""
        Me.cboPriRel.DBCDisplayValue = ""
        Me.cboPriRel.DBCSource = Nothing
        Me.cboPriRel.DisplayMember = "Text"
        Me.cboPriRel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriRel.Location = New System.Drawing.Point(120, 96)
        Me.cboPriRel.Name = "cboPriRel"
        Me.cboPriRel.SelectedItem = Nothing
        Me.cboPriRel.Size = New System.Drawing.Size(456, 21)
        Me.cboPriRel.TabIndex = 73
        Me.cboPriRel.ValueMember = "ItemData"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Location = New System.Drawing.Point(8, 48)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(104, 20)
        Me.lblTitle.TabIndex = 72
        Me.lblTitle.Text = "Group #"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriGroupNum
        '
        Me.txtPriGroupNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPriGroupNum.BuddyLabel = Me.lblTitle
        Me.txtPriGroupNum.BuddyLabelText = "Group #"
        Me.txtPriGroupNum.DBCColumn = "PriGroup"
        Me.txtPriGroupNum.DBCDataValue = ""
        Me.txtPriGroupNum.DBCDisplayValue = ""
        Me.txtPriGroupNum.DBCSource = Nothing
        Me.txtPriGroupNum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriGroupNum.Format = FormatTypes.None
        Me.txtPriGroupNum.Location = New System.Drawing.Point(120, 48)
        Me.txtPriGroupNum.Name = "txtPriGroupNum"
        Me.txtPriGroupNum.ReadOnly = True
        Me.txtPriGroupNum.Size = New System.Drawing.Size(456, 21)
        Me.txtPriGroupNum.TabIndex = 60
        Me.txtPriGroupNum.Text = ""
        '
        'lblSSN
        '
        Me.lblSSN.Location = New System.Drawing.Point(8, 96)
        Me.lblSSN.Name = "lblSSN"
        Me.lblSSN.Size = New System.Drawing.Size(104, 20)
        Me.lblSSN.TabIndex = 71
        Me.lblSSN.Text = "Relationship"
        Me.lblSSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriRemBen
        '
        Me.txtPriRemBen.BuddyLabel = Me.lblHEmail
        Me.txtPriRemBen.BuddyLabelText = "Rem. Benefits"
        Me.txtPriRemBen.DBCColumn = "PriRemaining"
        Me.txtPriRemBen.DBCDataValue = 0
        Me.txtPriRemBen.DBCDisplayValue = ""
        Me.txtPriRemBen.DBCSource = Nothing
        Me.txtPriRemBen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriRemBen.Format = FormatTypes.Currency
        Me.txtPriRemBen.Location = New System.Drawing.Point(120, 120)
        Me.txtPriRemBen.Name = "txtPriRemBen"
        Me.txtPriRemBen.Size = New System.Drawing.Size(152, 21)
        Me.txtPriRemBen.TabIndex = 64
        Me.txtPriRemBen.Text = ""
        '
        'lblHEmail
        '
        Me.lblHEmail.Location = New System.Drawing.Point(8, 120)
        Me.lblHEmail.Name = "lblHEmail"
        Me.lblHEmail.Size = New System.Drawing.Size(104, 20)
        Me.lblHEmail.TabIndex = 68
        Me.lblHEmail.Text = "Rem. Benefits"
        Me.lblHEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriSubscriber
        '
        Me.txtPriSubscriber.BuddyLabel = Me.lblHPhone
        Me.txtPriSubscriber.BuddyLabelText = "Subscriber"
        Me.txtPriSubscriber.DBCColumn = "PriSub"
        Me.txtPriSubscriber.DBCDataValue = ""
        Me.txtPriSubscriber.DBCDisplayValue = ""
        Me.txtPriSubscriber.DBCSource = Nothing
        Me.txtPriSubscriber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriSubscriber.Format = FormatTypes.Name
        Me.txtPriSubscriber.Location = New System.Drawing.Point(120, 72)
        Me.txtPriSubscriber.Name = "txtPriSubscriber"
        Me.txtPriSubscriber.ReadOnly = True
        Me.txtPriSubscriber.Size = New System.Drawing.Size(152, 21)
        Me.txtPriSubscriber.TabIndex = 61
        Me.txtPriSubscriber.Text = ""
        '
        'lblHPhone
        '
        Me.lblHPhone.Location = New System.Drawing.Point(8, 72)
        Me.lblHPhone.Name = "lblHPhone"
        Me.lblHPhone.Size = New System.Drawing.Size(104, 20)
        Me.lblHPhone.TabIndex = 67
        Me.lblHPhone.Text = "Subscriber"
        Me.lblHPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWEmail
        '
        Me.lblWEmail.Location = New System.Drawing.Point(280, 120)
        Me.lblWEmail.Name = "lblWEmail"
        Me.lblWEmail.Size = New System.Drawing.Size(120, 20)
        Me.lblWEmail.TabIndex = 70
        Me.lblWEmail.Text = "Ann. Coverage"
        Me.lblWEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriAnnCov
        '
        Me.txtPriAnnCov.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPriAnnCov.BuddyLabel = Me.lblWEmail
        Me.txtPriAnnCov.BuddyLabelText = "Ann. Coverage"
        Me.txtPriAnnCov.DBCColumn = "PriCoverage"
        Me.txtPriAnnCov.DBCDataValue = 0
        Me.txtPriAnnCov.DBCDisplayValue = ""
        Me.txtPriAnnCov.DBCSource = Nothing
        Me.txtPriAnnCov.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriAnnCov.Format = FormatTypes.Currency
        Me.txtPriAnnCov.Location = New System.Drawing.Point(408, 120)
        Me.txtPriAnnCov.Name = "txtPriAnnCov"
        Me.txtPriAnnCov.ReadOnly = True
        Me.txtPriAnnCov.Size = New System.Drawing.Size(168, 21)
        Me.txtPriAnnCov.TabIndex = 65
        Me.txtPriAnnCov.Text = ""
        '
        'lblWPhone
        '
        Me.lblWPhone.Location = New System.Drawing.Point(280, 72)
        Me.lblWPhone.Name = "lblWPhone"
        Me.lblWPhone.Size = New System.Drawing.Size(120, 20)
        Me.lblWPhone.TabIndex = 69
        Me.lblWPhone.Text = "Soc. Sec. #"
        Me.lblWPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriSSN
        '
        Me.txtPriSSN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPriSSN.BuddyLabel = Me.lblWPhone
        Me.txtPriSSN.BuddyLabelText = "Soc. Sec. #"
        Me.txtPriSSN.DBCColumn = "PriSocial"
        Me.txtPriSSN.DBCDataValue = ""
        Me.txtPriSSN.DBCDisplayValue = ""
        Me.txtPriSSN.DBCSource = Nothing
        Me.txtPriSSN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriSSN.Format = FormatTypes.SSN
        Me.txtPriSSN.Location = New System.Drawing.Point(408, 72)
        Me.txtPriSSN.Name = "txtPriSSN"
        Me.txtPriSSN.Size = New System.Drawing.Size(168, 21)
        Me.txtPriSSN.TabIndex = 62
        Me.txtPriSSN.Text = ""
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(8, 24)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(104, 20)
        Me.lblFirstName.TabIndex = 66
        Me.lblFirstName.Text = "Insurance"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriInsCo
        '
        Me.txtPriInsCo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPriInsCo.BuddyLabel = Me.lblFirstName
        Me.txtPriInsCo.BuddyLabelText = "Insurance"
        Me.txtPriInsCo.DBCColumn = "PriInsurance"
        Me.txtPriInsCo.DBCDataValue = ""
        Me.txtPriInsCo.DBCDisplayValue = ""
        Me.txtPriInsCo.DBCSource = Nothing
        Me.txtPriInsCo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriInsCo.Format = FormatTypes.None
        Me.txtPriInsCo.Location = New System.Drawing.Point(120, 24)
        Me.txtPriInsCo.Name = "txtPriInsCo"
        Me.txtPriInsCo.ReadOnly = True
        Me.txtPriInsCo.Size = New System.Drawing.Size(456, 21)
        Me.txtPriInsCo.TabIndex = 59
        Me.txtPriInsCo.Text = ""
        '
        'lblLastName
        '
        Me.lblLastName.Location = New System.Drawing.Point(8, 0)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(104, 20)
        Me.lblLastName.TabIndex = 63
        Me.lblLastName.Text = "Employer"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriEmployer
        '
        Me.txtPriEmployer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPriEmployer.BuddyLabel = Me.lblLastName
        Me.txtPriEmployer.BuddyLabelText = "Employer"
        Me.txtPriEmployer.DBCColumn = "PriEmployer"
        Me.txtPriEmployer.DBCDataValue = ""
        Me.txtPriEmployer.DBCDisplayValue = ""
        Me.txtPriEmployer.DBCSource = Nothing
        Me.txtPriEmployer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriEmployer.Format = FormatTypes.None
        Me.txtPriEmployer.Location = New System.Drawing.Point(120, 0)
        Me.txtPriEmployer.Name = "txtPriEmployer"
        Me.txtPriEmployer.ReadOnly = True
        Me.txtPriEmployer.Size = New System.Drawing.Size(456, 21)
        Me.txtPriEmployer.TabIndex = 58
        Me.txtPriEmployer.Text = ""
        '
        'PriCoverageID
        '
        Me.PriCoverageID.DBCColumn = "PriCoverageID"
        Me.PriCoverageID.DBCDataValue = "Hidden: PriCoverageID"
        Me.PriCoverageID.DBCDisplayValue = "Hidden: PriCoverageID"
        Me.PriCoverageID.DBCSource = Nothing
        Me.PriCoverageID.Location = New System.Drawing.Point(16, 208)
        Me.PriCoverageID.Name = "PriCoverageID"
        Me.PriCoverageID.Size = New System.Drawing.Size(144, 16)
        Me.PriCoverageID.TabIndex = 61
        Me.PriCoverageID.Text = "Hidden: PriCoverageID"
        Me.PriCoverageID.Visible = False
        '
        'PriPatientEmployerID
        '
        Me.PriPatientEmployerID.DBCColumn = "PriPatientEmployerID"
        Me.PriPatientEmployerID.DBCDataValue = "Hidden: PriPatientEmployerID"
        Me.PriPatientEmployerID.DBCDisplayValue = "Hidden: PriPatientEmployerID"
        Me.PriPatientEmployerID.DBCSource = Nothing
        Me.PriPatientEmployerID.Location = New System.Drawing.Point(168, 208)
        Me.PriPatientEmployerID.Name = "PriPatientEmployerID"
        Me.PriPatientEmployerID.Size = New System.Drawing.Size(184, 16)
        Me.PriPatientEmployerID.TabIndex = 62
        Me.PriPatientEmployerID.Text = "Hidden: PriPatientEmployerID"
        Me.PriPatientEmployerID.Visible = False
        '
        'SecPatientEmployerID
        '
        Me.SecPatientEmployerID.DBCColumn = "SecPatientEmployerID"
        Me.SecPatientEmployerID.DBCDataValue = "Hidden: SecPatientEmployerID"
        Me.SecPatientEmployerID.DBCDisplayValue = "Hidden: SecPatientEmployerID"
        Me.SecPatientEmployerID.DBCSource = Nothing
        Me.SecPatientEmployerID.Location = New System.Drawing.Point(168, 440)
        Me.SecPatientEmployerID.Name = "SecPatientEmployerID"
        Me.SecPatientEmployerID.Size = New System.Drawing.Size(184, 16)
        Me.SecPatientEmployerID.TabIndex = 64
        Me.SecPatientEmployerID.Text = "Hidden: SecPatientEmployerID"
        Me.SecPatientEmployerID.Visible = False
        '
        'SecCoverageID
        '
        Me.SecCoverageID.DBCColumn = "SecCoverageID"
        Me.SecCoverageID.DBCDataValue = "Hidden: SecCoverageID"
        Me.SecCoverageID.DBCDisplayValue = "Hidden: SecCoverageID"
        Me.SecCoverageID.DBCSource = Nothing
        Me.SecCoverageID.Location = New System.Drawing.Point(16, 440)
        Me.SecCoverageID.Name = "SecCoverageID"
        Me.SecCoverageID.Size = New System.Drawing.Size(144, 16)
        Me.SecCoverageID.TabIndex = 63
        Me.SecCoverageID.Text = "Hidden: SecCoverageID"
        Me.SecCoverageID.Visible = False
        '
        'SecEmployerLinkID
        '
        Me.SecEmployerLinkID.DBCColumn = "SecLinkID"
        Me.SecEmployerLinkID.DBCDataValue = "Hidden: SecEmployerLinkID"
        Me.SecEmployerLinkID.DBCDisplayValue = "Hidden: SecEmployerLinkID"
        Me.SecEmployerLinkID.DBCSource = Nothing
        Me.SecEmployerLinkID.Location = New System.Drawing.Point(360, 440)
        Me.SecEmployerLinkID.Name = "SecEmployerLinkID"
        Me.SecEmployerLinkID.Size = New System.Drawing.Size(184, 16)
        Me.SecEmployerLinkID.TabIndex = 66
        Me.SecEmployerLinkID.Text = "Hidden: SecEmployerLinkID"
        Me.SecEmployerLinkID.Visible = False
        '
        'PriEmployerLinkID
        '
        Me.PriEmployerLinkID.DBCColumn = "PriLinkID"
        Me.PriEmployerLinkID.DBCDataValue = "Hidden: PriEmployerLinkID"
        Me.PriEmployerLinkID.DBCDisplayValue = "Hidden: PriEmployerLinkID"
        Me.PriEmployerLinkID.DBCSource = Nothing
        Me.PriEmployerLinkID.Location = New System.Drawing.Point(360, 208)
        Me.PriEmployerLinkID.Name = "PriEmployerLinkID"
        Me.PriEmployerLinkID.Size = New System.Drawing.Size(184, 16)
        Me.PriEmployerLinkID.TabIndex = 65
        Me.PriEmployerLinkID.Text = "Hidden: PriEmployerLinkID"
        Me.PriEmployerLinkID.Visible = False
        '
        'EditCoverage
        '
        Me.Controls.Add(Me.SecEmployerLinkID)
        Me.Controls.Add(Me.PriEmployerLinkID)
        Me.Controls.Add(Me.SecPatientEmployerID)
        Me.Controls.Add(Me.SecCoverageID)
        Me.Controls.Add(Me.PriPatientEmployerID)
        Me.Controls.Add(Me.PriCoverageID)
        Me.Controls.Add(Me.PriGroup)
        Me.Controls.Add(Me.SecGroup)
        Me.Controls.Add(Me.cboPriCov)
        Me.Controls.Add(Me.cboSecCov)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lnkGotoFamilyTable)
        Me.Controls.Add(Me.stContact)
        Me.Controls.Add(Me.stName)
        Me.Name = "EditCoverage"
        Me.PageSubTitle = "Verify Insurance Coverage Information"
        Me.PageTitle = "Coverage Information"
        Me.SecGroup.ResumeLayout(False)
        Me.PriGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
