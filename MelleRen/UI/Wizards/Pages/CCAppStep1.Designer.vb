Namespace UI.Wizards.Pages
Partial Class CCAppStep1
    Inherits BaseCCAppStep

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtName As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents SectionTitle3 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents txtPriCon As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtPoBox As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtAddr As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtCity As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtSta As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtZip As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtPho1 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtPho2 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtFax As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtEmail As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtWebsite As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtFTIN As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblPho2 As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblBusName = New System.Windows.Forms.Label()
        Me.txtName = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblPriCon = New System.Windows.Forms.Label()
        Me.txtPriCon = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblPoBox = New System.Windows.Forms.Label()
        Me.txtPoBox = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblAddr = New System.Windows.Forms.Label()
        Me.txtAddr = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtSta = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtZip = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblPho1 = New System.Windows.Forms.Label()
        Me.txtPho1 = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblPho2 = New System.Windows.Forms.Label()
        Me.txtPho2 = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtFax = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblWebsite = New System.Windows.Forms.Label()
        Me.txtWebsite = New MelleRen.UI.Controls.SecureTextBox()
        Me.lblFTIN = New System.Windows.Forms.Label()
        Me.txtFTIN = New MelleRen.UI.Controls.SecureTextBox()
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle()
        Me.SectionTitle3 = New MelleRen.UI.Controls.SectionTitle()
        Me.SuspendLayout()
        '
        'lblBusName
        '
        Me.lblBusName.Location = New System.Drawing.Point(8, 40)
        Me.lblBusName.Name = "lblBusName"
        Me.lblBusName.Size = New System.Drawing.Size(128, 20)
        Me.lblBusName.TabIndex = 39
        Me.lblBusName.Text = "* Business Name"
        Me.lblBusName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BuddyLabel = Me.lblBusName
        Me.txtName.BuddyLabelText = "Business Name"
        Me.txtName.DBCColumn = "cca2BusNam"
        Me.txtName.DBCDataValue = ""
        Me.txtName.DBCDisplayValue = ""
        Me.txtName.DBCSource = "CCApp2Table"
        Me.txtName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.Red
        Me.txtName.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtName.Location = New System.Drawing.Point(144, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.Required = True
        Me.txtName.Size = New System.Drawing.Size(464, 21)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtName, "This is a required field. It cannot be left blank.")
        Me.txtName.WordWrap = False
        '
        'lblPriCon
        '
        Me.lblPriCon.Location = New System.Drawing.Point(8, 112)
        Me.lblPriCon.Name = "lblPriCon"
        Me.lblPriCon.Size = New System.Drawing.Size(128, 20)
        Me.lblPriCon.TabIndex = 41
        Me.lblPriCon.Text = "* Primary Contact"
        Me.lblPriCon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriCon
        '
        Me.txtPriCon.BuddyLabel = Me.lblPriCon
        Me.txtPriCon.BuddyLabelText = "Primary Contact"
        Me.txtPriCon.DBCColumn = "cca2ConNam"
        Me.txtPriCon.DBCDataValue = ""
        Me.txtPriCon.DBCDisplayValue = ""
        Me.txtPriCon.DBCSource = "CCApp2Table"
        Me.txtPriCon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriCon.ForeColor = System.Drawing.Color.Red
        Me.txtPriCon.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtPriCon.Location = New System.Drawing.Point(144, 112)
        Me.txtPriCon.Name = "txtPriCon"
        Me.txtPriCon.Required = True
        Me.txtPriCon.Size = New System.Drawing.Size(464, 21)
        Me.txtPriCon.TabIndex = 3
        Me.txtPriCon.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtPriCon, "This is a required field. It cannot be left blank.")
        Me.txtPriCon.WordWrap = False
        '
        'lblPoBox
        '
        Me.lblPoBox.Location = New System.Drawing.Point(8, 192)
        Me.lblPoBox.Name = "lblPoBox"
        Me.lblPoBox.Size = New System.Drawing.Size(128, 20)
        Me.lblPoBox.TabIndex = 43
        Me.lblPoBox.Text = "P.O. Box"
        Me.lblPoBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoBox
        '
        Me.txtPoBox.BuddyLabel = Me.lblPoBox
        Me.txtPoBox.BuddyLabelText = "P.O. Box"
        Me.txtPoBox.DBCColumn = "cca2POBox"
        Me.txtPoBox.DBCDataValue = ""
        Me.txtPoBox.DBCDisplayValue = ""
        Me.txtPoBox.DBCSource = "CCApp2Table"
        Me.txtPoBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoBox.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtPoBox.Location = New System.Drawing.Point(144, 192)
        Me.txtPoBox.Name = "txtPoBox"
        Me.txtPoBox.Size = New System.Drawing.Size(464, 21)
        Me.txtPoBox.TabIndex = 4
        Me.txtPoBox.Text = ""
        Me.txtPoBox.WordWrap = False
        '
        'lblAddr
        '
        Me.lblAddr.Location = New System.Drawing.Point(8, 216)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(128, 20)
        Me.lblAddr.TabIndex = 45
        Me.lblAddr.Text = "* Address"
        Me.lblAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddr
        '
        Me.txtAddr.BuddyLabel = Me.lblAddr
        Me.txtAddr.BuddyLabelText = "Address"
        Me.txtAddr.DBCColumn = "cca2Add1"
        Me.txtAddr.DBCDataValue = ""
        Me.txtAddr.DBCDisplayValue = ""
        Me.txtAddr.DBCSource = "CCApp2Table"
        Me.txtAddr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr.ForeColor = System.Drawing.Color.Red
        Me.txtAddr.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtAddr.Location = New System.Drawing.Point(144, 216)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Required = True
        Me.txtAddr.Size = New System.Drawing.Size(464, 21)
        Me.txtAddr.TabIndex = 5
        Me.txtAddr.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAddr, "This is a required field. It cannot be left blank.")
        Me.txtAddr.WordWrap = False
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(8, 240)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(128, 20)
        Me.lblCity.TabIndex = 47
        Me.lblCity.Text = "* City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCity
        '
        Me.txtCity.BuddyLabel = Me.lblCity
        Me.txtCity.BuddyLabelText = "City"
        Me.txtCity.DBCColumn = "cca2Cit"
        Me.txtCity.DBCDataValue = ""
        Me.txtCity.DBCDisplayValue = ""
        Me.txtCity.DBCSource = "CCApp2Table"
        Me.txtCity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.Color.Red
        Me.txtCity.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtCity.Location = New System.Drawing.Point(144, 240)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Required = True
        Me.txtCity.Size = New System.Drawing.Size(160, 21)
        Me.txtCity.TabIndex = 6
        Me.txtCity.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtCity, "This is a required field. It cannot be left blank.")
        Me.txtCity.WordWrap = False
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(312, 240)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(112, 20)
        Me.lblState.TabIndex = 49
        Me.lblState.Text = "* State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSta
        '
        Me.txtSta.BuddyLabel = Me.lblState
        Me.txtSta.BuddyLabelText = "State"
        Me.txtSta.DBCColumn = "cca2Sta"
        Me.txtSta.DBCDataValue = ""
        Me.txtSta.DBCDisplayValue = ""
        Me.txtSta.DBCSource = "CCApp2Table"
        Me.txtSta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSta.ForeColor = System.Drawing.Color.Red
        Me.txtSta.Format = MelleRen.UI.Controls.FormatTypes.State
        Me.txtSta.Location = New System.Drawing.Point(432, 240)
        Me.txtSta.MaxLength = 2
        Me.txtSta.MinimumLength = 2
        Me.txtSta.Name = "txtSta"
        Me.txtSta.Required = True
        Me.txtSta.Size = New System.Drawing.Size(40, 21)
        Me.txtSta.TabIndex = 7
        Me.txtSta.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtSta, "This is a required field. It cannot be left blank.")
        Me.txtSta.WordWrap = False
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(480, 240)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(40, 20)
        Me.lblZip.TabIndex = 51
        Me.lblZip.Text = "* Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZip
        '
        Me.txtZip.BuddyLabel = Me.lblZip
        Me.txtZip.BuddyLabelText = "Zip"
        Me.txtZip.DBCColumn = "cca2Zip"
        Me.txtZip.DBCDataValue = ""
        Me.txtZip.DBCDisplayValue = ""
        Me.txtZip.DBCSource = "CCApp2Table"
        Me.txtZip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.Color.Red
        Me.txtZip.Format = MelleRen.UI.Controls.FormatTypes.ZipCode
        Me.txtZip.Location = New System.Drawing.Point(528, 240)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Required = True
        Me.txtZip.Size = New System.Drawing.Size(80, 21)
        Me.txtZip.TabIndex = 8
        Me.txtZip.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtZip, "This is a required field. It cannot be left blank.")
        Me.txtZip.WordWrap = False
        '
        'lblPho1
        '
        Me.lblPho1.Location = New System.Drawing.Point(8, 264)
        Me.lblPho1.Name = "lblPho1"
        Me.lblPho1.Size = New System.Drawing.Size(128, 20)
        Me.lblPho1.TabIndex = 53
        Me.lblPho1.Text = "* Primary Phone"
        Me.lblPho1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPho1
        '
        Me.txtPho1.BuddyLabel = Me.lblPho1
        Me.txtPho1.BuddyLabelText = "Primary Phone"
        Me.txtPho1.DBCColumn = "cca2PriPho"
        Me.txtPho1.DBCDataValue = ""
        Me.txtPho1.DBCDisplayValue = ""
        Me.txtPho1.DBCSource = "CCApp2Table"
        Me.txtPho1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPho1.ForeColor = System.Drawing.Color.Red
        Me.txtPho1.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtPho1.Location = New System.Drawing.Point(144, 264)
        Me.txtPho1.Name = "txtPho1"
        Me.txtPho1.Required = True
        Me.txtPho1.Size = New System.Drawing.Size(160, 21)
        Me.txtPho1.TabIndex = 9
        Me.txtPho1.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtPho1, "This is a required field. It cannot be left blank.")
        Me.txtPho1.WordWrap = False
        '
        'lblPho2
        '
        Me.lblPho2.Location = New System.Drawing.Point(312, 264)
        Me.lblPho2.Name = "lblPho2"
        Me.lblPho2.Size = New System.Drawing.Size(112, 20)
        Me.lblPho2.TabIndex = 55
        Me.lblPho2.Text = "Alternate Phone"
        Me.lblPho2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPho2
        '
        Me.txtPho2.BuddyLabel = Me.lblPho2
        Me.txtPho2.BuddyLabelText = "Alternate Phone"
        Me.txtPho2.DBCColumn = "cca2AltPho"
        Me.txtPho2.DBCDataValue = ""
        Me.txtPho2.DBCDisplayValue = ""
        Me.txtPho2.DBCSource = "CCApp2Table"
        Me.txtPho2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPho2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPho2.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtPho2.Location = New System.Drawing.Point(432, 264)
        Me.txtPho2.Name = "txtPho2"
        Me.txtPho2.Size = New System.Drawing.Size(176, 21)
        Me.txtPho2.TabIndex = 10
        Me.txtPho2.Text = ""
        Me.txtPho2.WordWrap = False
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(8, 288)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(128, 20)
        Me.lblFax.TabIndex = 57
        Me.lblFax.Text = "Fax"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.BuddyLabel = Me.lblFax
        Me.txtFax.BuddyLabelText = "Fax"
        Me.txtFax.DBCColumn = "cca2Fax"
        Me.txtFax.DBCDataValue = ""
        Me.txtFax.DBCDisplayValue = ""
        Me.txtFax.DBCSource = "CCApp2Table"
        Me.txtFax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtFax.Location = New System.Drawing.Point(144, 288)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(160, 21)
        Me.txtFax.TabIndex = 11
        Me.txtFax.Text = ""
        Me.txtFax.WordWrap = False
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(312, 288)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(112, 20)
        Me.lblEmail.TabIndex = 59
        Me.lblEmail.Text = "e-Mail Address"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.BuddyLabel = Me.lblEmail
        Me.txtEmail.BuddyLabelText = "e-Mail Address"
        Me.txtEmail.DBCColumn = "cca2EmaAdd"
        Me.txtEmail.DBCDataValue = ""
        Me.txtEmail.DBCDisplayValue = ""
        Me.txtEmail.DBCSource = "CCApp2Table"
        Me.txtEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Format = MelleRen.UI.Controls.FormatTypes.EmailAddress
        Me.txtEmail.Location = New System.Drawing.Point(432, 288)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(176, 21)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.Text = ""
        Me.txtEmail.WordWrap = False
        '
        'lblWebsite
        '
        Me.lblWebsite.Location = New System.Drawing.Point(8, 64)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(128, 20)
        Me.lblWebsite.TabIndex = 61
        Me.lblWebsite.Text = "Website"
        Me.lblWebsite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWebsite
        '
        Me.txtWebsite.BuddyLabel = Me.lblWebsite
        Me.txtWebsite.BuddyLabelText = "Website"
        Me.txtWebsite.DBCColumn = "cca2WebSit"
        Me.txtWebsite.DBCDataValue = ""
        Me.txtWebsite.DBCDisplayValue = ""
        Me.txtWebsite.DBCSource = "CCApp2Table"
        Me.txtWebsite.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebsite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWebsite.Format = MelleRen.UI.Controls.FormatTypes.URL
        Me.txtWebsite.Location = New System.Drawing.Point(144, 64)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(464, 21)
        Me.txtWebsite.TabIndex = 1
        Me.txtWebsite.Text = ""
        Me.txtWebsite.WordWrap = False
        '
        'lblFTIN
        '
        Me.lblFTIN.Location = New System.Drawing.Point(8, 88)
        Me.lblFTIN.Name = "lblFTIN"
        Me.lblFTIN.Size = New System.Drawing.Size(128, 20)
        Me.lblFTIN.TabIndex = 63
        Me.lblFTIN.Text = "* Federal Tax ID"
        Me.lblFTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFTIN.UseMnemonic = False
        '
        'txtFTIN
        '
        Me.txtFTIN.BuddyLabel = Me.lblFTIN
        Me.txtFTIN.BuddyLabelText = "Federal Tax ID"
        Me.txtFTIN.DBCColumn = "cca2FedTaxID"
        Me.txtFTIN.DBCDataValue = ""
        Me.txtFTIN.DBCDisplayValue = ""
        Me.txtFTIN.DBCSource = "CCApp2Table"
        Me.txtFTIN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFTIN.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtFTIN.Location = New System.Drawing.Point(144, 88)
        Me.txtFTIN.Name = "txtFTIN"
        Me.txtFTIN.Required = True
        Me.txtFTIN.Size = New System.Drawing.Size(464, 21)
        Me.txtFTIN.TabIndex = 2
        Me.txtFTIN.Text = ""
        Me.txtFTIN.WordWrap = False
        '
        'SectionTitle1
        '
        Me.SectionTitle1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle1.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle1.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle1.Location = New System.Drawing.Point(8, 0)
        Me.SectionTitle1.Name = "SectionTitle1"
        Me.SectionTitle1.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle1.TabIndex = 64
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'SectionTitle3
        '
        Me.SectionTitle3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle3.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle3.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle3.Location = New System.Drawing.Point(8, 152)
        Me.SectionTitle3.Name = "SectionTitle3"
        Me.SectionTitle3.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle3.TabIndex = 66
        Me.SectionTitle3.TabStop = False
        Me.SectionTitle3.TitleText = "Contact"
        '
        'CCAppStep1
        '
        Me.AllowBack = False
        Me.Controls.Add(Me.SectionTitle3)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Controls.Add(Me.lblFTIN)
        Me.Controls.Add(Me.txtFTIN)
        Me.Controls.Add(Me.lblWebsite)
        Me.Controls.Add(Me.txtWebsite)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.lblPho2)
        Me.Controls.Add(Me.txtPho2)
        Me.Controls.Add(Me.lblPho1)
        Me.Controls.Add(Me.txtPho1)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtSta)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.lblAddr)
        Me.Controls.Add(Me.txtAddr)
        Me.Controls.Add(Me.lblPoBox)
        Me.Controls.Add(Me.txtPoBox)
        Me.Controls.Add(Me.lblPriCon)
        Me.Controls.Add(Me.txtPriCon)
        Me.Controls.Add(Me.lblBusName)
        Me.Controls.Add(Me.txtName)
        Me.Name = "CCAppStep1"
        Me.PageSubTitle = "(If P.O. Box, physical location is also needed)"
        Me.PageTitle = "Merchant Business Information"
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.lblBusName, 0)
        Me.Controls.SetChildIndex(Me.txtPriCon, 0)
        Me.Controls.SetChildIndex(Me.lblPriCon, 0)
        Me.Controls.SetChildIndex(Me.txtPoBox, 0)
        Me.Controls.SetChildIndex(Me.lblPoBox, 0)
        Me.Controls.SetChildIndex(Me.txtAddr, 0)
        Me.Controls.SetChildIndex(Me.lblAddr, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.lblCity, 0)
        Me.Controls.SetChildIndex(Me.txtSta, 0)
        Me.Controls.SetChildIndex(Me.lblState, 0)
        Me.Controls.SetChildIndex(Me.txtZip, 0)
        Me.Controls.SetChildIndex(Me.lblZip, 0)
        Me.Controls.SetChildIndex(Me.txtPho1, 0)
        Me.Controls.SetChildIndex(Me.lblPho1, 0)
        Me.Controls.SetChildIndex(Me.txtPho2, 0)
        Me.Controls.SetChildIndex(Me.lblPho2, 0)
        Me.Controls.SetChildIndex(Me.txtFax, 0)
        Me.Controls.SetChildIndex(Me.lblFax, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.txtWebsite, 0)
        Me.Controls.SetChildIndex(Me.lblWebsite, 0)
        Me.Controls.SetChildIndex(Me.txtFTIN, 0)
        Me.Controls.SetChildIndex(Me.lblFTIN, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle3, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblBusName As System.Windows.Forms.Label
    Friend WithEvents lblPriCon As System.Windows.Forms.Label
    Friend WithEvents lblPoBox As System.Windows.Forms.Label
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblPho1 As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblWebsite As System.Windows.Forms.Label
    Friend WithEvents lblFTIN As System.Windows.Forms.Label

End Class
End Namespace
