Namespace UI.Wizards.Pages
    Partial Class CCAppLogin

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
        Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
        Friend WithEvents lblSecBlurb As System.Windows.Forms.Label
        Friend WithEvents lblPassword As System.Windows.Forms.Label
        Friend WithEvents txtPassword As MelleRen.UI.Controls.FormattedTextBox
        Friend WithEvents lblLoginName As System.Windows.Forms.Label
        Friend WithEvents txtLoginName As MelleRen.UI.Controls.FormattedTextBox
        Friend WithEvents lblPassword2 As System.Windows.Forms.Label
        Friend WithEvents txtPassword2 As MelleRen.UI.Controls.FormattedTextBox
        Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
        Friend WithEvents lblFailure As System.Windows.Forms.Label
        Friend WithEvents lblNewApp As System.Windows.Forms.LinkLabel
        Friend WithEvents lblLoginInfo As System.Windows.Forms.Label
        Friend WithEvents txtHint As MelleRen.UI.Controls.FormattedTextBox
        Friend WithEvents lblHint As System.Windows.Forms.Label
        'Note: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CCAppLogin))
            Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
            Me.lblPassword = New System.Windows.Forms.Label
            Me.txtPassword = New MelleRen.UI.Controls.FormattedTextBox
            Me.lblLoginName = New System.Windows.Forms.Label
            Me.txtLoginName = New MelleRen.UI.Controls.FormattedTextBox
            Me.lblPassword2 = New System.Windows.Forms.Label
            Me.txtPassword2 = New MelleRen.UI.Controls.FormattedTextBox
            Me.lblSecBlurb = New System.Windows.Forms.Label
            Me.PictureBox1 = New System.Windows.Forms.PictureBox
            Me.lblFailure = New System.Windows.Forms.Label
            Me.lblNewApp = New System.Windows.Forms.LinkLabel
            Me.lblLoginInfo = New System.Windows.Forms.Label
            Me.txtHint = New MelleRen.UI.Controls.FormattedTextBox
            Me.lblHint = New System.Windows.Forms.Label
            Me.SuspendLayout()
            '
            'SectionTitle1
            '
            Me.SectionTitle1.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
            Me.SectionTitle1.BackColor = System.Drawing.SystemColors.Window
            Me.SectionTitle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.SectionTitle1.ForeColor = System.Drawing.Color.Navy
            Me.SectionTitle1.Location = New System.Drawing.Point(8, 0)
            Me.SectionTitle1.Name = "SectionTitle1"
            Me.SectionTitle1.Size = New System.Drawing.Size(600, 24)
            Me.SectionTitle1.TabIndex = 71
            Me.SectionTitle1.TabStop = False
            Me.SectionTitle1.TitleText = "Secure Login"
            '
            'lblPassword
            '
            Me.lblPassword.Location = New System.Drawing.Point(8, 224)
            Me.lblPassword.Name = "lblPassword"
            Me.lblPassword.Size = New System.Drawing.Size(136, 20)
            Me.lblPassword.TabIndex = 69
            Me.lblPassword.Text = "* Password"
            Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtPassword
            '
            Me.txtPassword.BuddyLabel = Me.lblPassword
            Me.txtPassword.BuddyLabelText = "Password"
            Me.txtPassword.DBCColumn = Nothing
            Me.txtPassword.DBCDataValue = ""
            Me.txtPassword.DBCDisplayValue = ""
            Me.txtPassword.DBCSource = Nothing
            Me.txtPassword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtPassword.ForeColor = System.Drawing.Color.Red
            Me.txtPassword.Format = MelleRen.UI.Controls.FormatTypes.None
            Me.txtPassword.Location = New System.Drawing.Point(152, 224)
            Me.txtPassword.MinimumLength = 6
            Me.txtPassword.Name = "txtPassword"
            Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
            Me.txtPassword.Required = True
            Me.txtPassword.Size = New System.Drawing.Size(448, 21)
            Me.txtPassword.TabIndex = 66
            Me.txtPassword.Text = ""
            Me.txtPassword.WordWrap = False
            '
            'lblLoginName
            '
            Me.lblLoginName.Location = New System.Drawing.Point(8, 201)
            Me.lblLoginName.Name = "lblLoginName"
            Me.lblLoginName.Size = New System.Drawing.Size(136, 20)
            Me.lblLoginName.TabIndex = 68
            Me.lblLoginName.Text = "* Login Name"
            Me.lblLoginName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtLoginName
            '
            Me.txtLoginName.BuddyLabel = Me.lblLoginName
            Me.txtLoginName.BuddyLabelText = "Login Name"
            Me.txtLoginName.DBCColumn = Nothing
            Me.txtLoginName.DBCDataValue = ""
            Me.txtLoginName.DBCDisplayValue = ""
            Me.txtLoginName.DBCSource = Nothing
            Me.txtLoginName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtLoginName.ForeColor = System.Drawing.Color.Red
            Me.txtLoginName.Format = MelleRen.UI.Controls.FormatTypes.None
            Me.txtLoginName.Location = New System.Drawing.Point(152, 201)
            Me.txtLoginName.Name = "txtLoginName"
            Me.txtLoginName.Required = True
            Me.txtLoginName.Size = New System.Drawing.Size(448, 21)
            Me.txtLoginName.TabIndex = 65
            Me.txtLoginName.Text = ""
            Me.txtLoginName.WordWrap = False
            '
            'lblPassword2
            '
            Me.lblPassword2.Location = New System.Drawing.Point(8, 247)
            Me.lblPassword2.Name = "lblPassword2"
            Me.lblPassword2.Size = New System.Drawing.Size(136, 20)
            Me.lblPassword2.TabIndex = 75
            Me.lblPassword2.Text = "* Retype Password"
            Me.lblPassword2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txtPassword2
            '
            Me.txtPassword2.BuddyLabel = Me.lblPassword2
            Me.txtPassword2.BuddyLabelText = "Retype Password"
            Me.txtPassword2.DBCColumn = Nothing
            Me.txtPassword2.DBCDataValue = ""
            Me.txtPassword2.DBCDisplayValue = ""
            Me.txtPassword2.DBCSource = Nothing
            Me.txtPassword2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtPassword2.ForeColor = System.Drawing.Color.Red
            Me.txtPassword2.Format = MelleRen.UI.Controls.FormatTypes.None
            Me.txtPassword2.Location = New System.Drawing.Point(152, 247)
            Me.txtPassword2.MinimumLength = 6
            Me.txtPassword2.Name = "txtPassword2"
            Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
            Me.txtPassword2.Required = True
            Me.txtPassword2.Size = New System.Drawing.Size(448, 21)
            Me.txtPassword2.TabIndex = 72
            Me.txtPassword2.Text = ""
            Me.txtPassword2.WordWrap = False
            '
            'lblSecBlurb
            '
            Me.lblSecBlurb.Location = New System.Drawing.Point(136, 40)
            Me.lblSecBlurb.Name = "lblSecBlurb"
            Me.lblSecBlurb.Size = New System.Drawing.Size(464, 152)
            Me.lblSecBlurb.TabIndex = 79
            Me.lblSecBlurb.Text = "lblSecBlurb"
            '
            'PictureBox1
            '
            Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
            Me.PictureBox1.Location = New System.Drawing.Point(16, 40)
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.Size = New System.Drawing.Size(91, 91)
            Me.PictureBox1.TabIndex = 80
            Me.PictureBox1.TabStop = False
            '
            'lblFailure
            '
            Me.lblFailure.BackColor = System.Drawing.Color.Transparent
            Me.lblFailure.ForeColor = System.Drawing.Color.Red
            Me.lblFailure.Location = New System.Drawing.Point(0, 296)
            Me.lblFailure.Name = "lblFailure"
            Me.lblFailure.Size = New System.Drawing.Size(616, 40)
            Me.lblFailure.TabIndex = 81
            Me.lblFailure.Text = "Login Failed! Please re-enter your login name & password and then click Next"
            Me.lblFailure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.lblFailure.UseMnemonic = False
            Me.lblFailure.Visible = False
            '
            'lblNewApp
            '
            Me.lblNewApp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.lblNewApp.Location = New System.Drawing.Point(0, 246)
            Me.lblNewApp.Name = "lblNewApp"
            Me.lblNewApp.Size = New System.Drawing.Size(616, 20)
            Me.lblNewApp.TabIndex = 82
            Me.lblNewApp.TabStop = True
            Me.lblNewApp.Text = "Click here to start a new application"
            Me.lblNewApp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.lblNewApp.Visible = False
            Me.lblNewApp.VisitedLinkColor = System.Drawing.Color.Blue
            '
            'lblLoginInfo
            '
            Me.lblLoginInfo.Location = New System.Drawing.Point(152, 296)
            Me.lblLoginInfo.Name = "lblLoginInfo"
            Me.lblLoginInfo.Size = New System.Drawing.Size(448, 40)
            Me.lblLoginInfo.TabIndex = 83
            Me.lblLoginInfo.Text = "Login name has to be at least 4 characters long, password has to be at least 6 ch" & _
            "aracters long."
            '
            'txtHint
            '
            Me.txtHint.BuddyLabel = Me.lblHint
            Me.txtHint.BuddyLabelText = "Hint to the Password"
            Me.txtHint.CausesValidation = False
            Me.txtHint.DBCColumn = Nothing
            Me.txtHint.DBCDataValue = ""
            Me.txtHint.DBCDisplayValue = ""
            Me.txtHint.DBCSource = Nothing
            Me.txtHint.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtHint.ForeColor = System.Drawing.Color.Red
            Me.txtHint.Format = MelleRen.UI.Controls.FormatTypes.None
            Me.txtHint.Location = New System.Drawing.Point(152, 270)
            Me.txtHint.Name = "txtHint"
            Me.txtHint.Size = New System.Drawing.Size(448, 21)
            Me.txtHint.TabIndex = 84
            Me.txtHint.Text = ""
            Me.txtHint.WordWrap = False
            '
            'lblHint
            '
            Me.lblHint.Location = New System.Drawing.Point(8, 270)
            Me.lblHint.Name = "lblHint"
            Me.lblHint.Size = New System.Drawing.Size(136, 20)
            Me.lblHint.TabIndex = 85
            Me.lblHint.Text = "Hint to the Password"
            Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'CCAppLogin
            '
            Me.Controls.Add(Me.lblLoginInfo)
            Me.Controls.Add(Me.lblHint)
            Me.Controls.Add(Me.txtHint)
            Me.Controls.Add(Me.lblFailure)
            Me.Controls.Add(Me.PictureBox1)
            Me.Controls.Add(Me.lblSecBlurb)
            Me.Controls.Add(Me.lblPassword2)
            Me.Controls.Add(Me.SectionTitle1)
            Me.Controls.Add(Me.lblPassword)
            Me.Controls.Add(Me.txtPassword)
            Me.Controls.Add(Me.lblLoginName)
            Me.Controls.Add(Me.txtLoginName)
            Me.Controls.Add(Me.txtPassword2)
            Me.Controls.Add(Me.lblNewApp)
            Me.Name = "CCAppLogin"
            Me.PageTitle = "Merchant Application Login"
            Me.Size = New System.Drawing.Size(618, 360)
            Me.Controls.SetChildIndex(Me.lblNewApp, 0)
            Me.Controls.SetChildIndex(Me.txtPassword2, 0)
            Me.Controls.SetChildIndex(Me.txtLoginName, 0)
            Me.Controls.SetChildIndex(Me.lblLoginName, 0)
            Me.Controls.SetChildIndex(Me.txtPassword, 0)
            Me.Controls.SetChildIndex(Me.lblPassword, 0)
            Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
            Me.Controls.SetChildIndex(Me.lblPassword2, 0)
            Me.Controls.SetChildIndex(Me.lblSecBlurb, 0)
            Me.Controls.SetChildIndex(Me.PictureBox1, 0)
            Me.Controls.SetChildIndex(Me.lblFailure, 0)
            Me.Controls.SetChildIndex(Me.txtHint, 0)
            Me.Controls.SetChildIndex(Me.lblHint, 0)
            Me.Controls.SetChildIndex(Me.lblLoginInfo, 0)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
