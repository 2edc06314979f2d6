Namespace UI.Wizards.Pages

Partial Class CCAppStep2
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
        Me.SectionTitle3 = New MelleRen.UI.Controls.SectionTitle
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtEmail = New MelleRen.UI.Controls.SecureTextBox
        Me.lblFax = New System.Windows.Forms.Label
        Me.txtFax = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPho2 = New System.Windows.Forms.Label
        Me.txtPho2 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPho1 = New System.Windows.Forms.Label
        Me.txtPho1 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtZip = New MelleRen.UI.Controls.SecureTextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtSta = New MelleRen.UI.Controls.SecureTextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtCity = New MelleRen.UI.Controls.SecureTextBox
        Me.lblAddr = New System.Windows.Forms.Label
        Me.txtAddr = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPoBox = New System.Windows.Forms.Label
        Me.txtPoBox = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPriCon = New System.Windows.Forms.Label
        Me.txtPriCon = New MelleRen.UI.Controls.SecureTextBox
        Me.lblBusName = New System.Windows.Forms.Label
        Me.txtName = New MelleRen.UI.Controls.SecureTextBox
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 296)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(600, 24)
        Me.CheckBox1.TabIndex = 90
        Me.CheckBox1.Text = "Same as ""Merchant Business Information"""
        Me.CheckBox1.Visible = False
        '
        'SectionTitle1
        '
        Me.SectionTitle1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle1.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle1.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle1.Location = New System.Drawing.Point(8, 0)
        Me.SectionTitle1.Name = "SectionTitle1"
        Me.SectionTitle1.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle1.TabIndex = 95
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'SectionTitle3
        '
        Me.SectionTitle3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle3.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle3.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle3.Location = New System.Drawing.Point(8, 104)
        Me.SectionTitle3.Name = "SectionTitle3"
        Me.SectionTitle3.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle3.TabIndex = 118
        Me.SectionTitle3.TabStop = False
        Me.SectionTitle3.TitleText = "Contact"
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(312, 240)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(112, 20)
        Me.lblEmail.TabIndex = 117
        Me.lblEmail.Text = "e-Mail Address"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.BuddyLabel = Me.lblEmail
        Me.txtEmail.BuddyLabelText = "e-Mail Address"
        Me.txtEmail.DBCColumn = "cca3EmaAdd"
        Me.txtEmail.DBCDataValue = ""
        Me.txtEmail.DBCDisplayValue = ""
        Me.txtEmail.DBCSource = "CCApp3Table"
        Me.txtEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Format = MelleRen.UI.Controls.FormatTypes.EmailAddress
        Me.txtEmail.Location = New System.Drawing.Point(432, 240)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(176, 21)
        Me.txtEmail.TabIndex = 10
        Me.txtEmail.Text = ""
        Me.txtEmail.WordWrap = False
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(8, 240)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(128, 20)
        Me.lblFax.TabIndex = 116
        Me.lblFax.Text = "Fax"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.BuddyLabel = Me.lblFax
        Me.txtFax.BuddyLabelText = "Fax"
        Me.txtFax.DBCColumn = "cca3Fax"
        Me.txtFax.DBCDataValue = ""
        Me.txtFax.DBCDisplayValue = ""
        Me.txtFax.DBCSource = "CCApp3Table"
        Me.txtFax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtFax.Location = New System.Drawing.Point(144, 240)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(160, 21)
        Me.txtFax.TabIndex = 9
        Me.txtFax.Text = ""
        Me.txtFax.WordWrap = False
        '
        'lblPho2
        '
        Me.lblPho2.Location = New System.Drawing.Point(312, 216)
        Me.lblPho2.Name = "lblPho2"
        Me.lblPho2.Size = New System.Drawing.Size(112, 20)
        Me.lblPho2.TabIndex = 115
        Me.lblPho2.Text = "Alternate Phone"
        Me.lblPho2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPho2
        '
        Me.txtPho2.BuddyLabel = Me.lblPho2
        Me.txtPho2.BuddyLabelText = "Alternate Phone"
        Me.txtPho2.DBCColumn = "cca3AltPho"
        Me.txtPho2.DBCDataValue = ""
        Me.txtPho2.DBCDisplayValue = ""
        Me.txtPho2.DBCSource = "CCApp3Table"
        Me.txtPho2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPho2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPho2.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtPho2.Location = New System.Drawing.Point(432, 216)
        Me.txtPho2.Name = "txtPho2"
        Me.txtPho2.Size = New System.Drawing.Size(176, 21)
        Me.txtPho2.TabIndex = 8
        Me.txtPho2.Text = ""
        Me.txtPho2.WordWrap = False
        '
        'lblPho1
        '
        Me.lblPho1.Location = New System.Drawing.Point(8, 216)
        Me.lblPho1.Name = "lblPho1"
        Me.lblPho1.Size = New System.Drawing.Size(128, 20)
        Me.lblPho1.TabIndex = 114
        Me.lblPho1.Text = "* Primary Phone"
        Me.lblPho1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPho1
        '
        Me.txtPho1.BuddyLabel = Me.lblPho1
        Me.txtPho1.BuddyLabelText = "Primary Phone"
        Me.txtPho1.DBCColumn = "cca3PriPho"
        Me.txtPho1.DBCDataValue = ""
        Me.txtPho1.DBCDisplayValue = ""
        Me.txtPho1.DBCSource = "CCApp3Table"
        Me.txtPho1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPho1.ForeColor = System.Drawing.Color.Red
        Me.txtPho1.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtPho1.Location = New System.Drawing.Point(144, 216)
        Me.txtPho1.Name = "txtPho1"
        Me.txtPho1.Required = True
        Me.txtPho1.Size = New System.Drawing.Size(160, 21)
        Me.txtPho1.TabIndex = 7
        Me.txtPho1.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtPho1, "This is a required field. It cannot be left blank.")
        Me.txtPho1.WordWrap = False
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(480, 192)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(40, 20)
        Me.lblZip.TabIndex = 113
        Me.lblZip.Text = "* Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZip
        '
        Me.txtZip.BuddyLabel = Me.lblZip
        Me.txtZip.BuddyLabelText = "Zip"
        Me.txtZip.DBCColumn = "cca3Zip"
        Me.txtZip.DBCDataValue = ""
        Me.txtZip.DBCDisplayValue = ""
        Me.txtZip.DBCSource = "CCApp3Table"
        Me.txtZip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.Color.Red
        Me.txtZip.Format = MelleRen.UI.Controls.FormatTypes.ZipCode
        Me.txtZip.Location = New System.Drawing.Point(528, 192)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Required = True
        Me.txtZip.Size = New System.Drawing.Size(80, 21)
        Me.txtZip.TabIndex = 6
        Me.txtZip.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtZip, "This is a required field. It cannot be left blank.")
        Me.txtZip.WordWrap = False
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(312, 192)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(112, 20)
        Me.lblState.TabIndex = 112
        Me.lblState.Text = "* State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSta
        '
        Me.txtSta.BuddyLabel = Me.lblState
        Me.txtSta.BuddyLabelText = "State"
        Me.txtSta.DBCColumn = "cca3Sta"
        Me.txtSta.DBCDataValue = ""
        Me.txtSta.DBCDisplayValue = ""
        Me.txtSta.DBCSource = "CCApp3Table"
        Me.txtSta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSta.ForeColor = System.Drawing.Color.Red
        Me.txtSta.Format = MelleRen.UI.Controls.FormatTypes.State
        Me.txtSta.Location = New System.Drawing.Point(432, 192)
        Me.txtSta.MaxLength = 2
        Me.txtSta.MinimumLength = 2
        Me.txtSta.Name = "txtSta"
        Me.txtSta.Required = True
        Me.txtSta.Size = New System.Drawing.Size(40, 21)
        Me.txtSta.TabIndex = 5
        Me.txtSta.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtSta, "This is a required field. It cannot be left blank.")
        Me.txtSta.WordWrap = False
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(8, 192)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(128, 20)
        Me.lblCity.TabIndex = 111
        Me.lblCity.Text = "* City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCity
        '
        Me.txtCity.BuddyLabel = Me.lblCity
        Me.txtCity.BuddyLabelText = "City"
        Me.txtCity.DBCColumn = "cca3Cit"
        Me.txtCity.DBCDataValue = ""
        Me.txtCity.DBCDisplayValue = ""
        Me.txtCity.DBCSource = "CCApp3Table"
        Me.txtCity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.Color.Red
        Me.txtCity.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtCity.Location = New System.Drawing.Point(144, 192)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Required = True
        Me.txtCity.Size = New System.Drawing.Size(160, 21)
        Me.txtCity.TabIndex = 4
        Me.txtCity.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtCity, "This is a required field. It cannot be left blank.")
        Me.txtCity.WordWrap = False
        '
        'lblAddr
        '
        Me.lblAddr.Location = New System.Drawing.Point(8, 168)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(128, 20)
        Me.lblAddr.TabIndex = 110
        Me.lblAddr.Text = "* Address"
        Me.lblAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddr
        '
        Me.txtAddr.BuddyLabel = Me.lblAddr
        Me.txtAddr.BuddyLabelText = "Address"
        Me.txtAddr.DBCColumn = "cca3Add1"
        Me.txtAddr.DBCDataValue = ""
        Me.txtAddr.DBCDisplayValue = ""
        Me.txtAddr.DBCSource = "CCApp3Table"
        Me.txtAddr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr.ForeColor = System.Drawing.Color.Red
        Me.txtAddr.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtAddr.Location = New System.Drawing.Point(144, 168)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Required = True
        Me.txtAddr.Size = New System.Drawing.Size(464, 21)
        Me.txtAddr.TabIndex = 3
        Me.txtAddr.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAddr, "This is a required field. It cannot be left blank.")
        Me.txtAddr.WordWrap = False
        '
        'lblPoBox
        '
        Me.lblPoBox.Location = New System.Drawing.Point(8, 144)
        Me.lblPoBox.Name = "lblPoBox"
        Me.lblPoBox.Size = New System.Drawing.Size(128, 20)
        Me.lblPoBox.TabIndex = 109
        Me.lblPoBox.Text = "P.O. Box"
        Me.lblPoBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoBox
        '
        Me.txtPoBox.BuddyLabel = Me.lblPoBox
        Me.txtPoBox.BuddyLabelText = "P.O. Box"
        Me.txtPoBox.DBCColumn = "cca3POBox"
        Me.txtPoBox.DBCDataValue = ""
        Me.txtPoBox.DBCDisplayValue = ""
        Me.txtPoBox.DBCSource = "CCApp3Table"
        Me.txtPoBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoBox.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtPoBox.Location = New System.Drawing.Point(144, 144)
        Me.txtPoBox.Name = "txtPoBox"
        Me.txtPoBox.Size = New System.Drawing.Size(464, 21)
        Me.txtPoBox.TabIndex = 2
        Me.txtPoBox.Text = ""
        Me.txtPoBox.WordWrap = False
        '
        'lblPriCon
        '
        Me.lblPriCon.Location = New System.Drawing.Point(8, 64)
        Me.lblPriCon.Name = "lblPriCon"
        Me.lblPriCon.Size = New System.Drawing.Size(128, 20)
        Me.lblPriCon.TabIndex = 108
        Me.lblPriCon.Text = "* Primary Contact"
        Me.lblPriCon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPriCon
        '
        Me.txtPriCon.BuddyLabel = Me.lblPriCon
        Me.txtPriCon.BuddyLabelText = "Primary Contact"
        Me.txtPriCon.DBCColumn = "cca3ConNam"
        Me.txtPriCon.DBCDataValue = ""
        Me.txtPriCon.DBCDisplayValue = ""
        Me.txtPriCon.DBCSource = "CCApp3Table"
        Me.txtPriCon.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPriCon.ForeColor = System.Drawing.Color.Red
        Me.txtPriCon.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtPriCon.Location = New System.Drawing.Point(144, 64)
        Me.txtPriCon.Name = "txtPriCon"
        Me.txtPriCon.Required = True
        Me.txtPriCon.Size = New System.Drawing.Size(464, 21)
        Me.txtPriCon.TabIndex = 1
        Me.txtPriCon.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtPriCon, "This is a required field. It cannot be left blank.")
        Me.txtPriCon.WordWrap = False
        '
        'lblBusName
        '
        Me.lblBusName.Location = New System.Drawing.Point(8, 40)
        Me.lblBusName.Name = "lblBusName"
        Me.lblBusName.Size = New System.Drawing.Size(128, 20)
        Me.lblBusName.TabIndex = 107
        Me.lblBusName.Text = "* Name"
        Me.lblBusName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BuddyLabel = Me.lblBusName
        Me.txtName.BuddyLabelText = "Name"
        Me.txtName.DBCColumn = "cca3Nam"
        Me.txtName.DBCDataValue = ""
        Me.txtName.DBCDisplayValue = ""
        Me.txtName.DBCSource = "CCApp3Table"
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
        'CCAppStep2
        '
        Me.Controls.Add(Me.SectionTitle3)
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
        Me.Controls.Add(Me.SectionTitle1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Name = "CCAppStep2"
        Me.PageSubTitle = "If the Merchant's business is a corporation or has a legal name, it must be specifie" & _
            "d below"
        Me.PageTitle = "Business Ownership and Management"
        Me.Controls.SetChildIndex(Me.CheckBox1, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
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
        Me.Controls.SetChildIndex(Me.SectionTitle3, 0)
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region " UI Controls "

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents SectionTitle3 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtFax As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblPho2 As System.Windows.Forms.Label
    Friend WithEvents txtPho2 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblPho1 As System.Windows.Forms.Label
    Friend WithEvents txtPho1 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtZip As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtSta As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCity As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents txtAddr As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblPoBox As System.Windows.Forms.Label
    Friend WithEvents txtPoBox As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblPriCon As System.Windows.Forms.Label
    Friend WithEvents txtPriCon As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblBusName As System.Windows.Forms.Label
    Friend WithEvents txtName As MelleRen.UI.Controls.SecureTextBox

#End Region

End Class

End Namespace
