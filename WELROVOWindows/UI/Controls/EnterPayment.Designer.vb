Namespace UI.Controls

Partial Class EnterPayment
    Inherits WELROVO.Windows.UI.Controls.ctlEditPayments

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
    Friend WithEvents stBalance As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents pnlBalances As System.Windows.Forms.Panel
    Friend WithEvents stPayment As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As WELROVO.Windows.UI.Controls.FormattedTextBox
    Friend WithEvents grpDistribute As System.Windows.Forms.GroupBox
    Friend WithEvents optShowWindow As System.Windows.Forms.RadioButton
    Friend WithEvents optTodaysTreatment As System.Windows.Forms.RadioButton
    Friend WithEvents optOldestPatient As System.Windows.Forms.RadioButton
    Friend WithEvents optOldestFamily As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPay As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lnkReceipt As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAging As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRecalc As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.stBalance = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.pnlBalances = New System.Windows.Forms.Panel()
        Me.stPayment = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New WELROVO.Windows.UI.Controls.FormattedTextBox()
        Me.grpDistribute = New System.Windows.Forms.GroupBox()
        Me.optShowWindow = New System.Windows.Forms.RadioButton()
        Me.optTodaysTreatment = New System.Windows.Forms.RadioButton()
        Me.optOldestPatient = New System.Windows.Forms.RadioButton()
        Me.optOldestFamily = New System.Windows.Forms.RadioButton()
        Me.cmdPay = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lnkReceipt = New System.Windows.Forms.LinkLabel()
        Me.lnkAging = New System.Windows.Forms.LinkLabel()
        Me.lnkRecalc = New System.Windows.Forms.LinkLabel()
        Me.grpDistribute.SuspendLayout()
        Me.SuspendLayout()
        '
        'stBalance
        '
        Me.stBalance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stBalance.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBalance.ForeColor = System.Drawing.Color.Navy
        Me.stBalance.Location = New System.Drawing.Point(8, 0)
        Me.stBalance.Name = "stBalance"
        Me.stBalance.Size = New System.Drawing.Size(589, 24)
        Me.stBalance.TabIndex = 0
        Me.stBalance.TitleText = "Current Balance"
        '
        'pnlBalances
        '
        Me.pnlBalances.Location = New System.Drawing.Point(16, 32)
        Me.pnlBalances.Name = "pnlBalances"
        Me.pnlBalances.Size = New System.Drawing.Size(208, 81)
        Me.pnlBalances.TabIndex = 1
        '
        'lnkRecalc
        '
        Me.lnkRecalc.Location = New System.Drawing.Point(240, 40)
        Me.lnkRecalc.Name = "lnkRecalc"
        Me.lnkRecalc.Size = New System.Drawing.Size(200, 20)
        Me.lnkRecalc.TabIndex = 2
        Me.lnkRecalc.TabStop = True
        Me.lnkRecalc.Text = "[Recalculate Balance]"
        '
        'lnkAging
        '
        Me.lnkAging.Location = New System.Drawing.Point(240, 64)
        Me.lnkAging.Name = "lnkAging"
        Me.lnkAging.Size = New System.Drawing.Size(200, 20)
        Me.lnkAging.TabIndex = 3
        Me.lnkAging.TabStop = True
        Me.lnkAging.Text = "[Open Family Aging]"
        '
        'stPayment
        '
        Me.stPayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stPayment.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stPayment.ForeColor = System.Drawing.Color.Navy
        Me.stPayment.Location = New System.Drawing.Point(8, 128)
        Me.stPayment.Name = "stPayment"
        Me.stPayment.Size = New System.Drawing.Size(589, 24)
        Me.stPayment.TabIndex = 4
        Me.stPayment.TitleText = "Payment Today"
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(16, 168)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(88, 20)
        Me.lblAmount.TabIndex = 5
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmount
        '
        Me.txtAmount.BuddyLabel = Me.lblAmount
        Me.txtAmount.BuddyLabelText = "Amount"
        Me.txtAmount.Format = WELROVO.Windows.UI.Controls.FormatTypes.Currency
        Me.txtAmount.Location = New System.Drawing.Point(112, 168)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(120, 21)
        Me.txtAmount.TabIndex = 6
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(16, 192)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(88, 20)
        Me.lblDescription.TabIndex = 7
        Me.lblDescription.Text = "Description"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BuddyLabel = Me.lblDescription
        Me.txtDescription.BuddyLabelText = "Description"
        Me.txtDescription.Location = New System.Drawing.Point(112, 192)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(472, 21)
        Me.txtDescription.TabIndex = 8
        '
        'grpDistribute
        '
        Me.grpDistribute.Controls.Add(Me.optShowWindow)
        Me.grpDistribute.Controls.Add(Me.optTodaysTreatment)
        Me.grpDistribute.Controls.Add(Me.optOldestPatient)
        Me.grpDistribute.Controls.Add(Me.optOldestFamily)
        Me.grpDistribute.Location = New System.Drawing.Point(112, 224)
        Me.grpDistribute.Name = "grpDistribute"
        Me.grpDistribute.Size = New System.Drawing.Size(320, 120)
        Me.grpDistribute.TabIndex = 9
        Me.grpDistribute.TabStop = False
        Me.grpDistribute.Text = "Distribute the payment to"
        '
        'optShowWindow
        '
        Me.optShowWindow.Checked = True
        Me.optShowWindow.Location = New System.Drawing.Point(12, 20)
        Me.optShowWindow.Name = "optShowWindow"
        Me.optShowWindow.Size = New System.Drawing.Size(296, 22)
        Me.optShowWindow.TabIndex = 0
        Me.optShowWindow.TabStop = True
        Me.optShowWindow.Text = "Charges I choose"
        '
        'optTodaysTreatment
        '
        Me.optTodaysTreatment.Location = New System.Drawing.Point(12, 44)
        Me.optTodaysTreatment.Name = "optTodaysTreatment"
        Me.optTodaysTreatment.Size = New System.Drawing.Size(296, 22)
        Me.optTodaysTreatment.TabIndex = 1
        Me.optTodaysTreatment.Text = "Today's treatment"
        '
        'optOldestPatient
        '
        Me.optOldestPatient.Location = New System.Drawing.Point(12, 68)
        Me.optOldestPatient.Name = "optOldestPatient"
        Me.optOldestPatient.Size = New System.Drawing.Size(296, 22)
        Me.optOldestPatient.TabIndex = 2
        Me.optOldestPatient.Text = "The patient's oldest charges"
        '
        'optOldestFamily
        '
        Me.optOldestFamily.Location = New System.Drawing.Point(12, 92)
        Me.optOldestFamily.Name = "optOldestFamily"
        Me.optOldestFamily.Size = New System.Drawing.Size(296, 22)
        Me.optOldestFamily.TabIndex = 3
        Me.optOldestFamily.Text = "The family's oldest charges"
        '
        'cmdPay
        '
        Me.cmdPay.Location = New System.Drawing.Point(112, 356)
        Me.cmdPay.Name = "cmdPay"
        Me.cmdPay.Size = New System.Drawing.Size(120, 26)
        Me.cmdPay.TabIndex = 10
        Me.cmdPay.Text = "&Issue Payment"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.ForeColor = System.Drawing.Color.Navy
        Me.lblStatus.Location = New System.Drawing.Point(240, 360)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(344, 20)
        Me.lblStatus.TabIndex = 11
        '
        'lnkReceipt
        '
        Me.lnkReceipt.Location = New System.Drawing.Point(112, 396)
        Me.lnkReceipt.Name = "lnkReceipt"
        Me.lnkReceipt.Size = New System.Drawing.Size(200, 20)
        Me.lnkReceipt.TabIndex = 12
        Me.lnkReceipt.TabStop = True
        Me.lnkReceipt.Text = "[Print Receipt]"
        '
        'EnterPayment
        '
        Me.Controls.Add(Me.lnkReceipt)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdPay)
        Me.Controls.Add(Me.grpDistribute)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.stPayment)
        Me.Controls.Add(Me.lnkAging)
        Me.Controls.Add(Me.lnkRecalc)
        Me.Controls.Add(Me.pnlBalances)
        Me.Controls.Add(Me.stBalance)
        Me.Name = "EnterPayment"
        Me.PageSubTitle = "Take today's payment"
        Me.PageTitle = "Payment Today"
        Me.grpDistribute.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
