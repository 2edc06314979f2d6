Option Strict Off
Option Explicit On
Namespace UI.Wizards.Pages
Partial Class CCAppStep5_1
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents lblExplain As System.Windows.Forms.Label
    Friend WithEvents lblAccNum As System.Windows.Forms.Label
    Friend WithEvents cbAMX As MelleRen.UI.Controls.DataBoundCheckBox
    Friend WithEvents cbDiscover As MelleRen.UI.Controls.DataBoundCheckBox
    Friend WithEvents cbDiners As MelleRen.UI.Controls.DataBoundCheckBox
    Friend WithEvents cbCheque As MelleRen.UI.Controls.DataBoundCheckBox
    Friend WithEvents cbJCB As MelleRen.UI.Controls.DataBoundCheckBox
    Friend WithEvents txtAMX As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtDiscover As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtDiners As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents txtJCB As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCheque As MelleRen.UI.Controls.SecureTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle()
        Me.lblExplain = New System.Windows.Forms.Label()
        Me.cbAMX = New MelleRen.UI.Controls.DataBoundCheckBox()
        Me.cbDiscover = New MelleRen.UI.Controls.DataBoundCheckBox()
        Me.cbDiners = New MelleRen.UI.Controls.DataBoundCheckBox()
        Me.cbCheque = New MelleRen.UI.Controls.DataBoundCheckBox()
        Me.lblAccNum = New System.Windows.Forms.Label()
        Me.cbJCB = New MelleRen.UI.Controls.DataBoundCheckBox()
        Me.txtAMX = New MelleRen.UI.Controls.SecureTextBox()
        Me.txtDiscover = New MelleRen.UI.Controls.SecureTextBox()
        Me.txtDiners = New MelleRen.UI.Controls.SecureTextBox()
        Me.txtJCB = New MelleRen.UI.Controls.SecureTextBox()
        Me.txtCheque = New MelleRen.UI.Controls.SecureTextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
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
        Me.SectionTitle1.TabIndex = 120
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'lblExplain
        '
        Me.lblExplain.Location = New System.Drawing.Point(16, 32)
        Me.lblExplain.Name = "lblExplain"
        Me.lblExplain.Size = New System.Drawing.Size(592, 20)
        Me.lblExplain.TabIndex = 124
        Me.lblExplain.Text = "In addition to Visa and MasterCard, we would like to process:"
        Me.lblExplain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbAMX
        '
        Me.cbAMX.DBCColumn = "cca5_1AmeExp"
        Me.cbAMX.DBCDataValue = CType(False, Object)
        Me.cbAMX.DBCDisplayValue = CType(False, Object)
        Me.cbAMX.DBCSource = Nothing
        Me.cbAMX.Location = New System.Drawing.Point(40, 112)
        Me.cbAMX.Name = "cbAMX"
        Me.cbAMX.Size = New System.Drawing.Size(168, 16)
        Me.cbAMX.TabIndex = 0
        Me.cbAMX.Text = "American Express"
        '
        'cbDiscover
        '
        Me.cbDiscover.DBCColumn = "cca5_1Dis"
        Me.cbDiscover.DBCDataValue = CType(False, Object)
        Me.cbDiscover.DBCDisplayValue = CType(False, Object)
        Me.cbDiscover.DBCSource = Nothing
        Me.cbDiscover.Location = New System.Drawing.Point(40, 133)
        Me.cbDiscover.Name = "cbDiscover"
        Me.cbDiscover.Size = New System.Drawing.Size(168, 16)
        Me.cbDiscover.TabIndex = 2
        Me.cbDiscover.Text = "Discover Card"
        '
        'cbDiners
        '
        Me.cbDiners.DBCColumn = "cca5_1DinClu"
        Me.cbDiners.DBCDataValue = CType(False, Object)
        Me.cbDiners.DBCDisplayValue = CType(False, Object)
        Me.cbDiners.DBCSource = Nothing
        Me.cbDiners.Location = New System.Drawing.Point(40, 157)
        Me.cbDiners.Name = "cbDiners"
        Me.cbDiners.Size = New System.Drawing.Size(168, 16)
        Me.cbDiners.TabIndex = 4
        Me.cbDiners.Text = "Diners Club"
        '
        'cbCheque
        '
        Me.cbCheque.DBCColumn = "cca5_1CheVer"
        Me.cbCheque.DBCDataValue = CType(False, Object)
        Me.cbCheque.DBCDisplayValue = CType(False, Object)
        Me.cbCheque.DBCSource = Nothing
        Me.cbCheque.Location = New System.Drawing.Point(40, 227)
        Me.cbCheque.Name = "cbCheque"
        Me.cbCheque.Size = New System.Drawing.Size(168, 16)
        Me.cbCheque.TabIndex = 8
        Me.cbCheque.Text = "Check Service (Identify)"
        Me.cbCheque.Visible = False
        '
        'lblAccNum
        '
        Me.lblAccNum.Location = New System.Drawing.Point(208, 72)
        Me.lblAccNum.Name = "lblAccNum"
        Me.lblAccNum.Size = New System.Drawing.Size(400, 20)
        Me.lblAccNum.TabIndex = 129
        Me.lblAccNum.Text = "Enter Account Number, if currently processing"
        Me.lblAccNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbJCB
        '
        Me.cbJCB.DBCColumn = "cca5_1JCB"
        Me.cbJCB.DBCDataValue = CType(False, Object)
        Me.cbJCB.DBCDisplayValue = CType(False, Object)
        Me.cbJCB.DBCSource = Nothing
        Me.cbJCB.Location = New System.Drawing.Point(40, 181)
        Me.cbJCB.Name = "cbJCB"
        Me.cbJCB.Size = New System.Drawing.Size(168, 16)
        Me.cbJCB.TabIndex = 6
        Me.cbJCB.Text = "JCB Card"
        Me.cbJCB.Visible = False
        '
        'txtAMX
        '
        Me.txtAMX.BuddyLabel = Nothing
        Me.txtAMX.BuddyLabelText = ""
        Me.txtAMX.DBCColumn = "cca5_1AmeExpNum"
        Me.txtAMX.DBCDataValue = CType("", Object)
        Me.txtAMX.DBCDisplayValue = ""
        Me.txtAMX.DBCSource = Nothing
        Me.txtAMX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAMX.ForeColor = System.Drawing.Color.Black
        Me.txtAMX.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtAMX.Location = New System.Drawing.Point(208, 108)
        Me.txtAMX.Name = "txtAMX"
        Me.txtAMX.Size = New System.Drawing.Size(296, 21)
        Me.txtAMX.TabIndex = 1
        Me.txtAMX.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAMX, "This is a required field. It cannot be left blank.")
        Me.txtAMX.WordWrap = False
        '
        'txtDiscover
        '
        Me.txtDiscover.BuddyLabel = Nothing
        Me.txtDiscover.BuddyLabelText = ""
        Me.txtDiscover.DBCColumn = "cca5_1DisNum"
        Me.txtDiscover.DBCDataValue = CType("", Object)
        Me.txtDiscover.DBCDisplayValue = ""
        Me.txtDiscover.DBCSource = Nothing
        Me.txtDiscover.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscover.ForeColor = System.Drawing.Color.Black
        Me.txtDiscover.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtDiscover.Location = New System.Drawing.Point(208, 132)
        Me.txtDiscover.Name = "txtDiscover"
        Me.txtDiscover.Size = New System.Drawing.Size(296, 21)
        Me.txtDiscover.TabIndex = 3
        Me.txtDiscover.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtDiscover, "This is a required field. It cannot be left blank.")
        Me.txtDiscover.WordWrap = False
        '
        'txtDiners
        '
        Me.txtDiners.BuddyLabel = Nothing
        Me.txtDiners.BuddyLabelText = ""
        Me.txtDiners.DBCColumn = "cca5_1DinCluNum"
        Me.txtDiners.DBCDataValue = CType("", Object)
        Me.txtDiners.DBCDisplayValue = ""
        Me.txtDiners.DBCSource = Nothing
        Me.txtDiners.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiners.ForeColor = System.Drawing.Color.Black
        Me.txtDiners.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtDiners.Location = New System.Drawing.Point(208, 156)
        Me.txtDiners.Name = "txtDiners"
        Me.txtDiners.Size = New System.Drawing.Size(296, 21)
        Me.txtDiners.TabIndex = 5
        Me.txtDiners.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtDiners, "This is a required field. It cannot be left blank.")
        Me.txtDiners.WordWrap = False
        '
        'txtJCB
        '
        Me.txtJCB.BuddyLabel = Nothing
        Me.txtJCB.BuddyLabelText = ""
        Me.txtJCB.DBCColumn = "cca5_1JCBNum"
        Me.txtJCB.DBCDataValue = CType("", Object)
        Me.txtJCB.DBCDisplayValue = ""
        Me.txtJCB.DBCSource = Nothing
        Me.txtJCB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJCB.ForeColor = System.Drawing.Color.Black
        Me.txtJCB.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtJCB.Location = New System.Drawing.Point(208, 180)
        Me.txtJCB.Name = "txtJCB"
        Me.txtJCB.Size = New System.Drawing.Size(296, 21)
        Me.txtJCB.TabIndex = 7
        Me.txtJCB.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtJCB, "This is a required field. It cannot be left blank.")
        Me.txtJCB.Visible = False
        Me.txtJCB.WordWrap = False
        '
        'txtCheque
        '
        Me.txtCheque.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtCheque.BuddyLabel = Nothing
        Me.txtCheque.BuddyLabelText = ""
        Me.txtCheque.DBCColumn = "cca5_1CheVerNum"
        Me.txtCheque.DBCDataValue = CType("", Object)
        Me.txtCheque.DBCDisplayValue = ""
        Me.txtCheque.DBCSource = Nothing
        Me.txtCheque.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheque.ForeColor = System.Drawing.Color.Black
        Me.txtCheque.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtCheque.Location = New System.Drawing.Point(208, 222)
        Me.txtCheque.Name = "txtCheque"
        Me.txtCheque.Size = New System.Drawing.Size(296, 21)
        Me.txtCheque.TabIndex = 9
        Me.txtCheque.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtCheque, "This is a required field. It cannot be left blank.")
        Me.txtCheque.Visible = False
        Me.txtCheque.WordWrap = False
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl1.Location = New System.Drawing.Point(8, 66)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(600, 4)
        Me.lbl1.TabIndex = 138
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(8, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 4)
        Me.Label1.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(8, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 4)
        Me.Label2.TabIndex = 140
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(56, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 20)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "Available Services"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CCAppStep5_1
        '
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.txtCheque)
        Me.Controls.Add(Me.txtJCB)
        Me.Controls.Add(Me.txtDiners)
        Me.Controls.Add(Me.txtDiscover)
        Me.Controls.Add(Me.txtAMX)
        Me.Controls.Add(Me.cbJCB)
        Me.Controls.Add(Me.lblAccNum)
        Me.Controls.Add(Me.cbCheque)
        Me.Controls.Add(Me.cbDiners)
        Me.Controls.Add(Me.cbDiscover)
        Me.Controls.Add(Me.cbAMX)
        Me.Controls.Add(Me.lblExplain)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Name = "CCAppStep5_1"
        Me.PageTitle = "Additional Services"
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.lblExplain, 0)
        Me.Controls.SetChildIndex(Me.cbAMX, 0)
        Me.Controls.SetChildIndex(Me.cbDiscover, 0)
        Me.Controls.SetChildIndex(Me.cbDiners, 0)
        Me.Controls.SetChildIndex(Me.cbCheque, 0)
        Me.Controls.SetChildIndex(Me.lblAccNum, 0)
        Me.Controls.SetChildIndex(Me.cbJCB, 0)
        Me.Controls.SetChildIndex(Me.txtAMX, 0)
        Me.Controls.SetChildIndex(Me.txtDiscover, 0)
        Me.Controls.SetChildIndex(Me.txtDiners, 0)
        Me.Controls.SetChildIndex(Me.txtJCB, 0)
        Me.Controls.SetChildIndex(Me.txtCheque, 0)
        Me.Controls.SetChildIndex(Me.lbl1, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
