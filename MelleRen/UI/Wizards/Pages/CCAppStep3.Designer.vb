Namespace UI.Wizards.Pages
Partial Class CCAppStep3
    Inherits BaseCCAppStep

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SectionTitle3 = New MelleRen.UI.Controls.SectionTitle
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
        Me.lblSSN = New System.Windows.Forms.Label
        Me.TextBox12 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblTtl = New System.Windows.Forms.Label
        Me.TextBox11 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.TextBox10 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPho = New System.Windows.Forms.Label
        Me.TextBox7 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.TextBox6 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblSta = New System.Windows.Forms.Label
        Me.TextBox5 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblCit = New System.Windows.Forms.Label
        Me.TextBox4 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblAddr = New System.Windows.Forms.Label
        Me.txtAddr = New MelleRen.UI.Controls.SecureTextBox
        Me.lblFirst = New System.Windows.Forms.Label
        Me.TextBox13 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblLast = New System.Windows.Forms.Label
        Me.TextBox14 = New MelleRen.UI.Controls.SecureTextBox
        Me.CheckBox1 = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.CheckBox2 = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.lblPosition = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SectionTitle3
        '
        Me.SectionTitle3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle3.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle3.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle3.Location = New System.Drawing.Point(8, 128)
        Me.SectionTitle3.Name = "SectionTitle3"
        Me.SectionTitle3.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle3.TabIndex = 94
        Me.SectionTitle3.TabStop = False
        Me.SectionTitle3.TitleText = "Home Contact"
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
        Me.SectionTitle1.TabIndex = 93
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'lblSSN
        '
        Me.lblSSN.Location = New System.Drawing.Point(8, 88)
        Me.lblSSN.Name = "lblSSN"
        Me.lblSSN.Size = New System.Drawing.Size(128, 20)
        Me.lblSSN.TabIndex = 92
        Me.lblSSN.Text = "* Social Security #"
        Me.lblSSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox12
        '
        Me.TextBox12.BuddyLabel = Me.lblSSN
        Me.TextBox12.BuddyLabelText = "Social Security #"
        Me.TextBox12.DBCColumn = "cca4SSN"
        Me.TextBox12.DBCDataValue = ""
        Me.TextBox12.DBCDisplayValue = ""
        Me.TextBox12.DBCSource = Nothing
        Me.TextBox12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.Red
        Me.TextBox12.Format = MelleRen.UI.Controls.FormatTypes.SocialSecurityNumber
        Me.TextBox12.Location = New System.Drawing.Point(144, 88)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Required = True
        Me.TextBox12.Size = New System.Drawing.Size(464, 21)
        Me.TextBox12.TabIndex = 5
        Me.TextBox12.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox12, "This is a required field. It cannot be left blank.")
        Me.TextBox12.WordWrap = False
        '
        'lblTtl
        '
        Me.lblTtl.Location = New System.Drawing.Point(8, 64)
        Me.lblTtl.Name = "lblTtl"
        Me.lblTtl.Size = New System.Drawing.Size(128, 20)
        Me.lblTtl.TabIndex = 91
        Me.lblTtl.Text = "* Title"
        Me.lblTtl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox11
        '
        Me.TextBox11.BuddyLabel = Me.lblTtl
        Me.TextBox11.BuddyLabelText = "Title"
        Me.TextBox11.DBCColumn = "cca4Ttl"
        Me.TextBox11.DBCDataValue = ""
        Me.TextBox11.DBCDisplayValue = ""
        Me.TextBox11.DBCSource = Nothing
        Me.TextBox11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox11.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox11.Location = New System.Drawing.Point(144, 64)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Required = True
        Me.TextBox11.Size = New System.Drawing.Size(160, 21)
        Me.TextBox11.TabIndex = 2
        Me.TextBox11.Text = ""
        Me.TextBox11.WordWrap = False
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(312, 216)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(112, 20)
        Me.lblEmail.TabIndex = 90
        Me.lblEmail.Text = "e-mail"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox10
        '
        Me.TextBox10.BuddyLabel = Me.lblEmail
        Me.TextBox10.BuddyLabelText = "e-mail"
        Me.TextBox10.DBCColumn = "cca4EmaAdd"
        Me.TextBox10.DBCDataValue = ""
        Me.TextBox10.DBCDisplayValue = ""
        Me.TextBox10.DBCSource = Nothing
        Me.TextBox10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox10.Format = MelleRen.UI.Controls.FormatTypes.EmailAddress
        Me.TextBox10.Location = New System.Drawing.Point(432, 216)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(176, 21)
        Me.TextBox10.TabIndex = 11
        Me.TextBox10.Text = ""
        Me.TextBox10.WordWrap = False
        '
        'lblPho
        '
        Me.lblPho.Location = New System.Drawing.Point(8, 216)
        Me.lblPho.Name = "lblPho"
        Me.lblPho.Size = New System.Drawing.Size(128, 20)
        Me.lblPho.TabIndex = 87
        Me.lblPho.Text = "* Home Phone"
        Me.lblPho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox7
        '
        Me.TextBox7.BuddyLabel = Me.lblPho
        Me.TextBox7.BuddyLabelText = "Home Phone"
        Me.TextBox7.DBCColumn = "cca4HomPho"
        Me.TextBox7.DBCDataValue = ""
        Me.TextBox7.DBCDisplayValue = ""
        Me.TextBox7.DBCSource = Nothing
        Me.TextBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Red
        Me.TextBox7.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.TextBox7.Location = New System.Drawing.Point(144, 216)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Required = True
        Me.TextBox7.Size = New System.Drawing.Size(160, 21)
        Me.TextBox7.TabIndex = 10
        Me.TextBox7.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox7, "This is a required field. It cannot be left blank.")
        Me.TextBox7.WordWrap = False
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(480, 192)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(40, 20)
        Me.lblZip.TabIndex = 86
        Me.lblZip.Text = "* Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox6
        '
        Me.TextBox6.BuddyLabel = Me.lblZip
        Me.TextBox6.BuddyLabelText = "Zip"
        Me.TextBox6.DBCColumn = "cca4Zip"
        Me.TextBox6.DBCDataValue = ""
        Me.TextBox6.DBCDisplayValue = ""
        Me.TextBox6.DBCSource = Nothing
        Me.TextBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Red
        Me.TextBox6.Format = MelleRen.UI.Controls.FormatTypes.ZipCode
        Me.TextBox6.Location = New System.Drawing.Point(528, 192)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Required = True
        Me.TextBox6.Size = New System.Drawing.Size(80, 21)
        Me.TextBox6.TabIndex = 9
        Me.TextBox6.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox6, "This is a required field. It cannot be left blank.")
        Me.TextBox6.WordWrap = False
        '
        'lblSta
        '
        Me.lblSta.Location = New System.Drawing.Point(312, 192)
        Me.lblSta.Name = "lblSta"
        Me.lblSta.Size = New System.Drawing.Size(112, 20)
        Me.lblSta.TabIndex = 85
        Me.lblSta.Text = "* State"
        Me.lblSta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox5
        '
        Me.TextBox5.BuddyLabel = Me.lblSta
        Me.TextBox5.BuddyLabelText = "State"
        Me.TextBox5.DBCColumn = "cca4Sta"
        Me.TextBox5.DBCDataValue = ""
        Me.TextBox5.DBCDisplayValue = ""
        Me.TextBox5.DBCSource = Nothing
        Me.TextBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.Red
        Me.TextBox5.Format = MelleRen.UI.Controls.FormatTypes.State
        Me.TextBox5.Location = New System.Drawing.Point(432, 192)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.MinimumLength = 2
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Required = True
        Me.TextBox5.Size = New System.Drawing.Size(40, 21)
        Me.TextBox5.TabIndex = 8
        Me.TextBox5.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox5, "This is a required field. It cannot be left blank.")
        Me.TextBox5.WordWrap = False
        '
        'lblCit
        '
        Me.lblCit.Location = New System.Drawing.Point(8, 192)
        Me.lblCit.Name = "lblCit"
        Me.lblCit.Size = New System.Drawing.Size(128, 20)
        Me.lblCit.TabIndex = 84
        Me.lblCit.Text = "* City"
        Me.lblCit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox4
        '
        Me.TextBox4.BuddyLabel = Me.lblCit
        Me.TextBox4.BuddyLabelText = "City"
        Me.TextBox4.DBCColumn = "cca4Cit"
        Me.TextBox4.DBCDataValue = ""
        Me.TextBox4.DBCDisplayValue = ""
        Me.TextBox4.DBCSource = Nothing
        Me.TextBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Red
        Me.TextBox4.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox4.Location = New System.Drawing.Point(144, 192)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Required = True
        Me.TextBox4.Size = New System.Drawing.Size(160, 21)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox4, "This is a required field. It cannot be left blank.")
        Me.TextBox4.WordWrap = False
        '
        'lblAddr
        '
        Me.lblAddr.Location = New System.Drawing.Point(8, 168)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(128, 20)
        Me.lblAddr.TabIndex = 83
        Me.lblAddr.Text = "* Home Address"
        Me.lblAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddr
        '
        Me.txtAddr.BuddyLabel = Me.lblAddr
        Me.txtAddr.BuddyLabelText = "Home Address"
        Me.txtAddr.DBCColumn = "cca4HomAdd1"
        Me.txtAddr.DBCDataValue = ""
        Me.txtAddr.DBCDisplayValue = ""
        Me.txtAddr.DBCSource = Nothing
        Me.txtAddr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr.ForeColor = System.Drawing.Color.Red
        Me.txtAddr.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtAddr.Location = New System.Drawing.Point(144, 168)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Required = True
        Me.txtAddr.Size = New System.Drawing.Size(464, 21)
        Me.txtAddr.TabIndex = 6
        Me.txtAddr.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAddr, "This is a required field. It cannot be left blank.")
        Me.txtAddr.WordWrap = False
        '
        'lblFirst
        '
        Me.lblFirst.Location = New System.Drawing.Point(312, 40)
        Me.lblFirst.Name = "lblFirst"
        Me.lblFirst.Size = New System.Drawing.Size(112, 20)
        Me.lblFirst.TabIndex = 98
        Me.lblFirst.Text = "* First Name MI"
        Me.lblFirst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox13
        '
        Me.TextBox13.BuddyLabel = Me.lblFirst
        Me.TextBox13.BuddyLabelText = "First Name MI"
        Me.TextBox13.DBCColumn = "cca4FirNam"
        Me.TextBox13.DBCDataValue = ""
        Me.TextBox13.DBCDisplayValue = ""
        Me.TextBox13.DBCSource = Nothing
        Me.TextBox13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.ForeColor = System.Drawing.Color.Red
        Me.TextBox13.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox13.Location = New System.Drawing.Point(432, 40)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Required = True
        Me.TextBox13.Size = New System.Drawing.Size(176, 21)
        Me.TextBox13.TabIndex = 1
        Me.TextBox13.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox13, "This is a required field. It cannot be left blank.")
        Me.TextBox13.WordWrap = False
        '
        'lblLast
        '
        Me.lblLast.Location = New System.Drawing.Point(8, 40)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.Size = New System.Drawing.Size(128, 20)
        Me.lblLast.TabIndex = 97
        Me.lblLast.Text = "* Last Name"
        Me.lblLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox14
        '
        Me.TextBox14.BuddyLabel = Me.lblLast
        Me.TextBox14.BuddyLabelText = "Last Name"
        Me.TextBox14.DBCColumn = "cca4LasNam"
        Me.TextBox14.DBCDataValue = ""
        Me.TextBox14.DBCDisplayValue = ""
        Me.TextBox14.DBCSource = Nothing
        Me.TextBox14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.Red
        Me.TextBox14.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox14.Location = New System.Drawing.Point(144, 40)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Required = True
        Me.TextBox14.Size = New System.Drawing.Size(160, 21)
        Me.TextBox14.TabIndex = 0
        Me.TextBox14.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox14, "This is a required field. It cannot be left blank.")
        Me.TextBox14.WordWrap = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.DBCColumn = "cca4Owner"
        Me.CheckBox1.DBCDataValue = True
        Me.CheckBox1.DBCDisplayValue = True
        Me.CheckBox1.DBCSource = Nothing
        Me.CheckBox1.Location = New System.Drawing.Point(432, 64)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 24)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.TabStop = True
        Me.CheckBox1.Text = "Owner"
        '
        'CheckBox2
        '
        Me.CheckBox2.DBCColumn = "cca4Officer"
        Me.CheckBox2.DBCDataValue = False
        Me.CheckBox2.DBCDisplayValue = False
        Me.CheckBox2.DBCSource = Nothing
        Me.CheckBox2.Location = New System.Drawing.Point(528, 64)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(80, 24)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "Officer"
        '
        'lblPosition
        '
        Me.lblPosition.Location = New System.Drawing.Point(312, 64)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(112, 20)
        Me.lblPosition.TabIndex = 101
        Me.lblPosition.Text = "Position"
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CCAppStep3
        '
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblFirst)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.lblLast)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.SectionTitle3)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Controls.Add(Me.lblSSN)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.lblTtl)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.lblPho)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.lblSta)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.lblCit)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.lblAddr)
        Me.Controls.Add(Me.txtAddr)
        Me.Name = "CCAppStep3"
        Me.PageSubTitle = "Information on the individual signing the application must be provided below"
        Me.PageTitle = "Owner Information"
        Me.Controls.SetChildIndex(Me.txtAddr, 0)
        Me.Controls.SetChildIndex(Me.lblAddr, 0)
        Me.Controls.SetChildIndex(Me.TextBox4, 0)
        Me.Controls.SetChildIndex(Me.lblCit, 0)
        Me.Controls.SetChildIndex(Me.TextBox5, 0)
        Me.Controls.SetChildIndex(Me.lblSta, 0)
        Me.Controls.SetChildIndex(Me.TextBox6, 0)
        Me.Controls.SetChildIndex(Me.lblZip, 0)
        Me.Controls.SetChildIndex(Me.TextBox7, 0)
        Me.Controls.SetChildIndex(Me.lblPho, 0)
        Me.Controls.SetChildIndex(Me.TextBox10, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.TextBox11, 0)
        Me.Controls.SetChildIndex(Me.lblTtl, 0)
        Me.Controls.SetChildIndex(Me.TextBox12, 0)
        Me.Controls.SetChildIndex(Me.lblSSN, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle3, 0)
        Me.Controls.SetChildIndex(Me.TextBox14, 0)
        Me.Controls.SetChildIndex(Me.lblLast, 0)
        Me.Controls.SetChildIndex(Me.TextBox13, 0)
        Me.Controls.SetChildIndex(Me.lblFirst, 0)
        Me.Controls.SetChildIndex(Me.CheckBox1, 0)
        Me.Controls.SetChildIndex(Me.CheckBox2, 0)
        Me.Controls.SetChildIndex(Me.lblPosition, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SectionTitle3 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents TextBox12 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox11 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox10 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox7 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox6 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox5 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox4 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox13 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox14 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents CheckBox1 As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents CheckBox2 As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents lblSSN As System.Windows.Forms.Label
    Friend WithEvents lblTtl As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblPho As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblSta As System.Windows.Forms.Label
    Friend WithEvents lblCit As System.Windows.Forms.Label
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents txtAddr As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblFirst As System.Windows.Forms.Label
    Friend WithEvents lblLast As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label

End Class
End Namespace
