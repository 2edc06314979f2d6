Namespace UI.Wizards.Pages
Partial Class CCAppStep4
    Inherits BaseCCAppStep

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CCAppStep4))
        Me.lblBank = New System.Windows.Forms.Label
        Me.TextBox14 = New MelleRen.UI.Controls.SecureTextBox
        Me.SectionTitle3 = New MelleRen.UI.Controls.SectionTitle
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
        Me.lblCon = New System.Windows.Forms.Label
        Me.TextBox7 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.TextBox6 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblSta = New System.Windows.Forms.Label
        Me.TextBox5 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblCit = New System.Windows.Forms.Label
        Me.TextBox4 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblAddr = New System.Windows.Forms.Label
        Me.TextBox3 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblPho = New System.Windows.Forms.Label
        Me.txtPho = New MelleRen.UI.Controls.SecureTextBox
        Me.lblTra = New System.Windows.Forms.Label
        Me.TextBox1 = New MelleRen.UI.Controls.SecureTextBox
        Me.lblAccNum = New System.Windows.Forms.Label
        Me.TextBox2 = New MelleRen.UI.Controls.SecureTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblBankName = New System.Windows.Forms.Label
        Me.lblTransitCode = New System.Windows.Forms.Label
        Me.lblChekcNumber = New System.Windows.Forms.Label
        Me.lblAccountNumber = New System.Windows.Forms.Label
        Me.lblRoutingCode = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblBank
        '
        Me.lblBank.Location = New System.Drawing.Point(8, 40)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(120, 20)
        Me.lblBank.TabIndex = 122
        Me.lblBank.Text = "* Bank Name"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox14
        '
        Me.TextBox14.BuddyLabel = Me.lblBank
        Me.TextBox14.BuddyLabelText = "Bank Name"
        Me.TextBox14.DBCColumn = "cca5FinIns"
        Me.TextBox14.DBCDataValue = ""
        Me.TextBox14.DBCDisplayValue = ""
        Me.TextBox14.DBCSource = Nothing
        Me.TextBox14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.Red
        Me.TextBox14.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox14.Location = New System.Drawing.Point(136, 40)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Required = True
        Me.TextBox14.Size = New System.Drawing.Size(472, 21)
        Me.TextBox14.TabIndex = 0
        Me.TextBox14.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox14, "This is a required field. It cannot be left blank.")
        Me.TextBox14.WordWrap = False
        '
        'SectionTitle3
        '
        Me.SectionTitle3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle3.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle3.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle3.Location = New System.Drawing.Point(8, 146)
        Me.SectionTitle3.Name = "SectionTitle3"
        Me.SectionTitle3.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle3.TabIndex = 119
        Me.SectionTitle3.TabStop = False
        Me.SectionTitle3.TitleText = "Account Information"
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
        Me.SectionTitle1.TabIndex = 118
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'lblCon
        '
        Me.lblCon.Location = New System.Drawing.Point(8, 64)
        Me.lblCon.Name = "lblCon"
        Me.lblCon.Size = New System.Drawing.Size(120, 20)
        Me.lblCon.TabIndex = 114
        Me.lblCon.Text = "Contact"
        Me.lblCon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox7
        '
        Me.TextBox7.BuddyLabel = Me.lblCon
        Me.TextBox7.BuddyLabelText = "Contact"
        Me.TextBox7.DBCColumn = "cca5ConNam"
        Me.TextBox7.DBCDataValue = ""
        Me.TextBox7.DBCDisplayValue = ""
        Me.TextBox7.DBCSource = Nothing
        Me.TextBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox7.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox7.Location = New System.Drawing.Point(136, 64)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(168, 21)
        Me.TextBox7.TabIndex = 1
        Me.TextBox7.Text = ""
        Me.TextBox7.WordWrap = False
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(480, 112)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(40, 20)
        Me.lblZip.TabIndex = 113
        Me.lblZip.Text = "Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox6
        '
        Me.TextBox6.BuddyLabel = Me.lblZip
        Me.TextBox6.BuddyLabelText = "Zip"
        Me.TextBox6.DBCColumn = "cca5Zip"
        Me.TextBox6.DBCDataValue = ""
        Me.TextBox6.DBCDisplayValue = ""
        Me.TextBox6.DBCSource = Nothing
        Me.TextBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox6.Format = MelleRen.UI.Controls.FormatTypes.ZipCode
        Me.TextBox6.Location = New System.Drawing.Point(528, 112)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 21)
        Me.TextBox6.TabIndex = 6
        Me.TextBox6.Text = ""
        Me.TextBox6.WordWrap = False
        '
        'lblSta
        '
        Me.lblSta.Location = New System.Drawing.Point(312, 112)
        Me.lblSta.Name = "lblSta"
        Me.lblSta.Size = New System.Drawing.Size(112, 20)
        Me.lblSta.TabIndex = 112
        Me.lblSta.Text = "State"
        Me.lblSta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox5
        '
        Me.TextBox5.BuddyLabel = Me.lblSta
        Me.TextBox5.BuddyLabelText = "State"
        Me.TextBox5.DBCColumn = "cca5Sta"
        Me.TextBox5.DBCDataValue = ""
        Me.TextBox5.DBCDisplayValue = ""
        Me.TextBox5.DBCSource = Nothing
        Me.TextBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Format = MelleRen.UI.Controls.FormatTypes.State
        Me.TextBox5.Location = New System.Drawing.Point(432, 112)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.MinimumLength = 2
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(40, 21)
        Me.TextBox5.TabIndex = 5
        Me.TextBox5.Text = ""
        Me.TextBox5.WordWrap = False
        '
        'lblCit
        '
        Me.lblCit.Location = New System.Drawing.Point(8, 112)
        Me.lblCit.Name = "lblCit"
        Me.lblCit.Size = New System.Drawing.Size(120, 20)
        Me.lblCit.TabIndex = 111
        Me.lblCit.Text = "City"
        Me.lblCit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox4
        '
        Me.TextBox4.BuddyLabel = Me.lblCit
        Me.TextBox4.BuddyLabelText = "City"
        Me.TextBox4.DBCColumn = "cca5Cit"
        Me.TextBox4.DBCDataValue = ""
        Me.TextBox4.DBCDisplayValue = ""
        Me.TextBox4.DBCSource = Nothing
        Me.TextBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox4.Location = New System.Drawing.Point(136, 112)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(168, 21)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.Text = ""
        Me.TextBox4.WordWrap = False
        '
        'lblAddr
        '
        Me.lblAddr.Location = New System.Drawing.Point(8, 88)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(120, 20)
        Me.lblAddr.TabIndex = 110
        Me.lblAddr.Text = "Address"
        Me.lblAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox3
        '
        Me.TextBox3.BuddyLabel = Me.lblAddr
        Me.TextBox3.BuddyLabelText = "Address"
        Me.TextBox3.DBCColumn = "cca5Add1"
        Me.TextBox3.DBCDataValue = ""
        Me.TextBox3.DBCDisplayValue = ""
        Me.TextBox3.DBCSource = Nothing
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox3.Location = New System.Drawing.Point(136, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(472, 21)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        Me.TextBox3.WordWrap = False
        '
        'lblPho
        '
        Me.lblPho.BackColor = System.Drawing.SystemColors.Window
        Me.lblPho.Location = New System.Drawing.Point(312, 64)
        Me.lblPho.Name = "lblPho"
        Me.lblPho.Size = New System.Drawing.Size(112, 20)
        Me.lblPho.TabIndex = 115
        Me.lblPho.Text = "Phone Number"
        Me.lblPho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPho
        '
        Me.txtPho.BuddyLabel = Me.lblPho
        Me.txtPho.BuddyLabelText = "Phone Number"
        Me.txtPho.DBCColumn = "cca5Pho"
        Me.txtPho.DBCDataValue = ""
        Me.txtPho.DBCDisplayValue = ""
        Me.txtPho.DBCSource = Nothing
        Me.txtPho.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPho.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPho.Format = MelleRen.UI.Controls.FormatTypes.PhoneNumber
        Me.txtPho.Location = New System.Drawing.Point(432, 64)
        Me.txtPho.Name = "txtPho"
        Me.txtPho.Size = New System.Drawing.Size(176, 21)
        Me.txtPho.TabIndex = 2
        Me.txtPho.Text = ""
        Me.txtPho.WordWrap = False
        '
        'lblTra
        '
        Me.lblTra.Location = New System.Drawing.Point(8, 186)
        Me.lblTra.Name = "lblTra"
        Me.lblTra.Size = New System.Drawing.Size(120, 20)
        Me.lblTra.TabIndex = 124
        Me.lblTra.Text = "* Transit/ABA  #"
        Me.lblTra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.BuddyLabel = Me.lblTra
        Me.TextBox1.BuddyLabelText = "Transit/ABA  #"
        Me.TextBox1.DBCColumn = "cca5TraABA"
        Me.TextBox1.DBCDataValue = ""
        Me.TextBox1.DBCDisplayValue = ""
        Me.TextBox1.DBCSource = Nothing
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Red
        Me.TextBox1.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox1.Location = New System.Drawing.Point(136, 186)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Required = True
        Me.TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox1, "This is a required field. It cannot be left blank.")
        Me.TextBox1.WordWrap = False
        '
        'lblAccNum
        '
        Me.lblAccNum.Location = New System.Drawing.Point(8, 210)
        Me.lblAccNum.Name = "lblAccNum"
        Me.lblAccNum.Size = New System.Drawing.Size(120, 20)
        Me.lblAccNum.TabIndex = 126
        Me.lblAccNum.Text = "* Account #"
        Me.lblAccNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.BuddyLabel = Me.lblAccNum
        Me.TextBox2.BuddyLabelText = "Account #"
        Me.TextBox2.DBCColumn = "cca5AccNum"
        Me.TextBox2.DBCDataValue = ""
        Me.TextBox2.DBCDisplayValue = ""
        Me.TextBox2.DBCSource = Nothing
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Red
        Me.TextBox2.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.TextBox2.Location = New System.Drawing.Point(136, 210)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Required = True
        Me.TextBox2.Size = New System.Drawing.Size(200, 21)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = ""
        Me.ToolTip1.SetToolTip(Me.TextBox2, "This is a required field. It cannot be left blank.")
        Me.TextBox2.WordWrap = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(366, 175)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(229, 148)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'lblBankName
        '
        Me.lblBankName.BackColor = System.Drawing.Color.Transparent
        Me.lblBankName.ForeColor = System.Drawing.Color.Blue
        Me.lblBankName.Location = New System.Drawing.Point(367, 171)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(88, 24)
        Me.lblBankName.TabIndex = 128
        Me.lblBankName.Text = "Bank Name && Phone Number"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTransitCode
        '
        Me.lblTransitCode.BackColor = System.Drawing.Color.Transparent
        Me.lblTransitCode.ForeColor = System.Drawing.Color.Blue
        Me.lblTransitCode.Location = New System.Drawing.Point(472, 178)
        Me.lblTransitCode.Name = "lblTransitCode"
        Me.lblTransitCode.Size = New System.Drawing.Size(80, 16)
        Me.lblTransitCode.TabIndex = 129
        Me.lblTransitCode.Text = "Transit Code"
        Me.lblTransitCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblChekcNumber
        '
        Me.lblChekcNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblChekcNumber.ForeColor = System.Drawing.Color.Blue
        Me.lblChekcNumber.Location = New System.Drawing.Point(529, 305)
        Me.lblChekcNumber.Name = "lblChekcNumber"
        Me.lblChekcNumber.Size = New System.Drawing.Size(57, 27)
        Me.lblChekcNumber.TabIndex = 130
        Me.lblChekcNumber.Text = "Check Number"
        Me.lblChekcNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountNumber.ForeColor = System.Drawing.Color.Blue
        Me.lblAccountNumber.Location = New System.Drawing.Point(456, 305)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(79, 27)
        Me.lblAccountNumber.TabIndex = 131
        Me.lblAccountNumber.Text = "Your Account Number"
        Me.lblAccountNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRoutingCode
        '
        Me.lblRoutingCode.BackColor = System.Drawing.Color.Transparent
        Me.lblRoutingCode.ForeColor = System.Drawing.Color.Blue
        Me.lblRoutingCode.Location = New System.Drawing.Point(379, 304)
        Me.lblRoutingCode.Name = "lblRoutingCode"
        Me.lblRoutingCode.Size = New System.Drawing.Size(80, 27)
        Me.lblRoutingCode.TabIndex = 132
        Me.lblRoutingCode.Text = "9 Digits Routing Code"
        Me.lblRoutingCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CCAppStep4
        '
        Me.Controls.Add(Me.lblRoutingCode)
        Me.Controls.Add(Me.lblAccountNumber)
        Me.Controls.Add(Me.lblAccNum)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.lblTra)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblBank)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.SectionTitle3)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Controls.Add(Me.lblPho)
        Me.Controls.Add(Me.txtPho)
        Me.Controls.Add(Me.lblCon)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.lblSta)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.lblCit)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.lblAddr)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.lblChekcNumber)
        Me.Controls.Add(Me.lblBankName)
        Me.Controls.Add(Me.lblTransitCode)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "CCAppStep4"
        Me.PageSubTitle = "Imprinted, encoded voided check or Verification of Account letter from bank must b" & _
            "e attached"
        Me.PageTitle = "Company Bank Account Information"
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.lblTransitCode, 0)
        Me.Controls.SetChildIndex(Me.lblBankName, 0)
        Me.Controls.SetChildIndex(Me.lblChekcNumber, 0)
        Me.Controls.SetChildIndex(Me.TextBox3, 0)
        Me.Controls.SetChildIndex(Me.lblAddr, 0)
        Me.Controls.SetChildIndex(Me.TextBox4, 0)
        Me.Controls.SetChildIndex(Me.lblCit, 0)
        Me.Controls.SetChildIndex(Me.TextBox5, 0)
        Me.Controls.SetChildIndex(Me.lblSta, 0)
        Me.Controls.SetChildIndex(Me.TextBox6, 0)
        Me.Controls.SetChildIndex(Me.lblZip, 0)
        Me.Controls.SetChildIndex(Me.TextBox7, 0)
        Me.Controls.SetChildIndex(Me.lblCon, 0)
        Me.Controls.SetChildIndex(Me.txtPho, 0)
        Me.Controls.SetChildIndex(Me.lblPho, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle3, 0)
        Me.Controls.SetChildIndex(Me.TextBox14, 0)
        Me.Controls.SetChildIndex(Me.lblBank, 0)
        Me.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.Controls.SetChildIndex(Me.lblTra, 0)
        Me.Controls.SetChildIndex(Me.TextBox2, 0)
        Me.Controls.SetChildIndex(Me.lblAccNum, 0)
        Me.Controls.SetChildIndex(Me.lblAccountNumber, 0)
        Me.Controls.SetChildIndex(Me.lblRoutingCode, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox14 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents SectionTitle3 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents TextBox7 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox6 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox5 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox4 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox3 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox1 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents TextBox2 As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents lblCon As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblSta As System.Windows.Forms.Label
    Friend WithEvents lblCit As System.Windows.Forms.Label
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents lblPho As System.Windows.Forms.Label
    Friend WithEvents txtPho As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblTra As System.Windows.Forms.Label
    Friend WithEvents lblAccNum As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents lblTransitCode As System.Windows.Forms.Label
    Friend WithEvents lblChekcNumber As System.Windows.Forms.Label
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents lblRoutingCode As System.Windows.Forms.Label
End Class
End Namespace
