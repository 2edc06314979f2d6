Namespace UI.Wizards.Pages
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CCAppStep5
    Inherits MelleRen.UI.Wizards.Pages.BaseCCAppStep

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
    Friend WithEvents ContainerControl1 As System.Windows.Forms.ContainerControl
    Friend WithEvents contOldProc As System.Windows.Forms.ContainerControl
    Friend WithEvents SectionTitle2 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents ContainerControl2 As System.Windows.Forms.ContainerControl
    Friend WithEvents lblWhyChange As System.Windows.Forms.Label
    Friend WithEvents rbNo As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents rbYes As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents lblAnnVol As System.Windows.Forms.Label
    Friend WithEvents txtAnnVol As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblProcNam As System.Windows.Forms.Label
    Friend WithEvents txtProcNam As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblAvgTic As System.Windows.Forms.Label
    Friend WithEvents txtAvgTic As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblMerNum As System.Windows.Forms.Label
    Friend WithEvents txtMerNum As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents rbPrevious As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents rbCurrent As MelleRen.UI.Controls.DataBoundRadioButton
    Friend WithEvents lblPrevProc As System.Windows.Forms.Label
    Friend WithEvents txtReason As MelleRen.UI.Controls.SecureTextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
        Me.ContainerControl1 = New System.Windows.Forms.ContainerControl
        Me.lblPrevProc = New System.Windows.Forms.Label
        Me.rbNo = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.rbYes = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.contOldProc = New System.Windows.Forms.ContainerControl
        Me.lblAnnVol = New System.Windows.Forms.Label
        Me.txtAnnVol = New MelleRen.UI.Controls.SecureTextBox
        Me.lblProcNam = New System.Windows.Forms.Label
        Me.txtProcNam = New MelleRen.UI.Controls.SecureTextBox
        Me.lblAvgTic = New System.Windows.Forms.Label
        Me.txtAvgTic = New MelleRen.UI.Controls.SecureTextBox
        Me.lblMerNum = New System.Windows.Forms.Label
        Me.txtMerNum = New MelleRen.UI.Controls.SecureTextBox
        Me.lblWhyChange = New System.Windows.Forms.Label
        Me.txtReason = New MelleRen.UI.Controls.SecureTextBox
        Me.SectionTitle2 = New MelleRen.UI.Controls.SectionTitle
        Me.ContainerControl2 = New System.Windows.Forms.ContainerControl
        Me.rbPrevious = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.rbCurrent = New MelleRen.UI.Controls.DataBoundRadioButton
        Me.ContainerControl1.SuspendLayout()
        Me.contOldProc.SuspendLayout()
        Me.ContainerControl2.SuspendLayout()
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
        Me.SectionTitle1.TabIndex = 119
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'ContainerControl1
        '
        Me.ContainerControl1.BackColor = System.Drawing.SystemColors.Window
        Me.ContainerControl1.Controls.Add(Me.lblPrevProc)
        Me.ContainerControl1.Controls.Add(Me.rbNo)
        Me.ContainerControl1.Controls.Add(Me.rbYes)
        Me.ContainerControl1.Location = New System.Drawing.Point(8, 40)
        Me.ContainerControl1.Name = "ContainerControl1"
        Me.ContainerControl1.Size = New System.Drawing.Size(600, 20)
        Me.ContainerControl1.TabIndex = 121
        Me.ContainerControl1.Text = "ContainerControl1"
        '
        'lblPrevProc
        '
        Me.lblPrevProc.Location = New System.Drawing.Point(8, 0)
        Me.lblPrevProc.Name = "lblPrevProc"
        Me.lblPrevProc.Size = New System.Drawing.Size(368, 20)
        Me.lblPrevProc.TabIndex = 123
        Me.lblPrevProc.Text = "Has merchant previously processed MasterCard / VISA?"
        Me.lblPrevProc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbNo
        '
        Me.rbNo.DBCColumn = "cca6PreMerAccNo"
        Me.rbNo.DBCDataValue = False
        Me.rbNo.DBCDisplayValue = False
        Me.rbNo.DBCSource = Nothing
        Me.rbNo.Location = New System.Drawing.Point(448, 0)
        Me.rbNo.Name = "rbNo"
        Me.rbNo.Size = New System.Drawing.Size(64, 20)
        Me.rbNo.TabIndex = 1
        Me.rbNo.Text = "No"
        '
        'rbYes
        '
        Me.rbYes.Checked = True
        Me.rbYes.DBCColumn = "cca6PreMerAccYes"
        Me.rbYes.DBCDataValue = True
        Me.rbYes.DBCDisplayValue = True
        Me.rbYes.DBCSource = Nothing
        Me.rbYes.Location = New System.Drawing.Point(384, 0)
        Me.rbYes.Name = "rbYes"
        Me.rbYes.Size = New System.Drawing.Size(64, 20)
        Me.rbYes.TabIndex = 0
        Me.rbYes.TabStop = True
        Me.rbYes.Text = "Yes"
        '
        'contOldProc
        '
        Me.contOldProc.Controls.Add(Me.lblAnnVol)
        Me.contOldProc.Controls.Add(Me.txtAnnVol)
        Me.contOldProc.Controls.Add(Me.lblProcNam)
        Me.contOldProc.Controls.Add(Me.txtProcNam)
        Me.contOldProc.Controls.Add(Me.lblAvgTic)
        Me.contOldProc.Controls.Add(Me.txtAvgTic)
        Me.contOldProc.Controls.Add(Me.lblMerNum)
        Me.contOldProc.Controls.Add(Me.txtMerNum)
        Me.contOldProc.Controls.Add(Me.lblWhyChange)
        Me.contOldProc.Controls.Add(Me.txtReason)
        Me.contOldProc.Controls.Add(Me.SectionTitle2)
        Me.contOldProc.Controls.Add(Me.ContainerControl2)
        Me.contOldProc.Location = New System.Drawing.Point(0, 64)
        Me.contOldProc.Name = "contOldProc"
        Me.contOldProc.Size = New System.Drawing.Size(624, 216)
        Me.contOldProc.TabIndex = 127
        Me.contOldProc.Text = "ContainerControl3"
        '
        'lblAnnVol
        '
        Me.lblAnnVol.Location = New System.Drawing.Point(96, 192)
        Me.lblAnnVol.Name = "lblAnnVol"
        Me.lblAnnVol.Size = New System.Drawing.Size(200, 20)
        Me.lblAnnVol.TabIndex = 138
        Me.lblAnnVol.Text = "Total Annual Volume"
        Me.lblAnnVol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnnVol
        '
        Me.txtAnnVol.BuddyLabel = Me.lblAnnVol
        Me.txtAnnVol.BuddyLabelText = "Total Annual Volume"
        Me.txtAnnVol.DBCColumn = "cca6AnnVol"
        Me.txtAnnVol.DBCDataValue = 0
        Me.txtAnnVol.DBCDisplayValue = ""
        Me.txtAnnVol.DBCSource = Nothing
        Me.txtAnnVol.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnVol.ForeColor = System.Drawing.Color.Red
        Me.txtAnnVol.Format = MelleRen.UI.Controls.FormatTypes.CurrencyValue
        Me.txtAnnVol.Location = New System.Drawing.Point(304, 192)
        Me.txtAnnVol.Name = "txtAnnVol"
        Me.txtAnnVol.Size = New System.Drawing.Size(296, 21)
        Me.txtAnnVol.TabIndex = 8
        Me.txtAnnVol.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAnnVol, "This is a required field. It cannot be left blank.")
        Me.txtAnnVol.WordWrap = False
        '
        'lblProcNam
        '
        Me.lblProcNam.Location = New System.Drawing.Point(96, 120)
        Me.lblProcNam.Name = "lblProcNam"
        Me.lblProcNam.Size = New System.Drawing.Size(200, 20)
        Me.lblProcNam.TabIndex = 136
        Me.lblProcNam.Text = "Bankcard Processor Name"
        Me.lblProcNam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProcNam
        '
        Me.txtProcNam.BuddyLabel = Me.lblProcNam
        Me.txtProcNam.BuddyLabelText = "Bankcard Processor Name"
        Me.txtProcNam.DBCColumn = "cca6ProNam"
        Me.txtProcNam.DBCDataValue = ""
        Me.txtProcNam.DBCDisplayValue = ""
        Me.txtProcNam.DBCSource = Nothing
        Me.txtProcNam.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProcNam.ForeColor = System.Drawing.Color.Red
        Me.txtProcNam.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtProcNam.Location = New System.Drawing.Point(304, 120)
        Me.txtProcNam.Name = "txtProcNam"
        Me.txtProcNam.Size = New System.Drawing.Size(296, 21)
        Me.txtProcNam.TabIndex = 5
        Me.txtProcNam.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtProcNam, "This is a required field. It cannot be left blank.")
        Me.txtProcNam.WordWrap = False
        '
        'lblAvgTic
        '
        Me.lblAvgTic.Location = New System.Drawing.Point(96, 168)
        Me.lblAvgTic.Name = "lblAvgTic"
        Me.lblAvgTic.Size = New System.Drawing.Size(200, 20)
        Me.lblAvgTic.TabIndex = 134
        Me.lblAvgTic.Text = "Average Ticket"
        Me.lblAvgTic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAvgTic
        '
        Me.txtAvgTic.BuddyLabel = Me.lblAvgTic
        Me.txtAvgTic.BuddyLabelText = "Average Ticket"
        Me.txtAvgTic.DBCColumn = "cca6AveTic"
        Me.txtAvgTic.DBCDataValue = 0
        Me.txtAvgTic.DBCDisplayValue = ""
        Me.txtAvgTic.DBCSource = Nothing
        Me.txtAvgTic.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAvgTic.ForeColor = System.Drawing.Color.Red
        Me.txtAvgTic.Format = MelleRen.UI.Controls.FormatTypes.CurrencyValue
        Me.txtAvgTic.Location = New System.Drawing.Point(304, 168)
        Me.txtAvgTic.Name = "txtAvgTic"
        Me.txtAvgTic.Size = New System.Drawing.Size(296, 21)
        Me.txtAvgTic.TabIndex = 7
        Me.txtAvgTic.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAvgTic, "This is a required field. It cannot be left blank.")
        Me.txtAvgTic.WordWrap = False
        '
        'lblMerNum
        '
        Me.lblMerNum.Location = New System.Drawing.Point(96, 144)
        Me.lblMerNum.Name = "lblMerNum"
        Me.lblMerNum.Size = New System.Drawing.Size(200, 20)
        Me.lblMerNum.TabIndex = 133
        Me.lblMerNum.Text = "Current Merchant #"
        Me.lblMerNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMerNum
        '
        Me.txtMerNum.BuddyLabel = Me.lblMerNum
        Me.txtMerNum.BuddyLabelText = "Current Merchant #"
        Me.txtMerNum.DBCColumn = "cca6MerNum"
        Me.txtMerNum.DBCDataValue = ""
        Me.txtMerNum.DBCDisplayValue = ""
        Me.txtMerNum.DBCSource = Nothing
        Me.txtMerNum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMerNum.ForeColor = System.Drawing.Color.Red
        Me.txtMerNum.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtMerNum.Location = New System.Drawing.Point(304, 144)
        Me.txtMerNum.Name = "txtMerNum"
        Me.txtMerNum.Size = New System.Drawing.Size(296, 21)
        Me.txtMerNum.TabIndex = 6
        Me.txtMerNum.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtMerNum, "This is a required field. It cannot be left blank.")
        Me.txtMerNum.WordWrap = False
        '
        'lblWhyChange
        '
        Me.lblWhyChange.BackColor = System.Drawing.SystemColors.Window
        Me.lblWhyChange.Location = New System.Drawing.Point(16, 0)
        Me.lblWhyChange.Name = "lblWhyChange"
        Me.lblWhyChange.Size = New System.Drawing.Size(264, 20)
        Me.lblWhyChange.TabIndex = 130
        Me.lblWhyChange.Text = "Reason for changing processors:"
        Me.lblWhyChange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReason
        '
        Me.txtReason.BuddyLabel = Me.lblWhyChange
        Me.txtReason.BuddyLabelText = "Reason for changing processors:"
        Me.txtReason.DBCColumn = "cca6ReaCha"
        Me.txtReason.DBCDataValue = ""
        Me.txtReason.DBCDisplayValue = ""
        Me.txtReason.DBCSource = Nothing
        Me.txtReason.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReason.ForeColor = System.Drawing.Color.Red
        Me.txtReason.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtReason.Location = New System.Drawing.Point(16, 24)
        Me.txtReason.MaxLength = 40
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(584, 21)
        Me.txtReason.TabIndex = 2
        Me.txtReason.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtReason, "This is a required field. It cannot be left blank.")
        '
        'SectionTitle2
        '
        Me.SectionTitle2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SectionTitle2.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle2.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle2.Location = New System.Drawing.Point(8, 80)
        Me.SectionTitle2.Name = "SectionTitle2"
        Me.SectionTitle2.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle2.TabIndex = 128
        Me.SectionTitle2.TabStop = False
        Me.SectionTitle2.TitleText = "Current Processing"
        '
        'ContainerControl2
        '
        Me.ContainerControl2.BackColor = System.Drawing.SystemColors.Window
        Me.ContainerControl2.Controls.Add(Me.rbPrevious)
        Me.ContainerControl2.Controls.Add(Me.rbCurrent)
        Me.ContainerControl2.Location = New System.Drawing.Point(8, 120)
        Me.ContainerControl2.Name = "ContainerControl2"
        Me.ContainerControl2.Size = New System.Drawing.Size(100, 40)
        Me.ContainerControl2.TabIndex = 127
        Me.ContainerControl2.Text = "ContainerControl2"
        '
        'rbPrevious
        '
        Me.rbPrevious.DBCColumn = "cca6PrePro"
        Me.rbPrevious.DBCDataValue = False
        Me.rbPrevious.DBCDisplayValue = False
        Me.rbPrevious.DBCSource = Nothing
        Me.rbPrevious.Location = New System.Drawing.Point(8, 16)
        Me.rbPrevious.Name = "rbPrevious"
        Me.rbPrevious.Size = New System.Drawing.Size(80, 20)
        Me.rbPrevious.TabIndex = 4
        Me.rbPrevious.Text = "Previous"
        '
        'rbCurrent
        '
        Me.rbCurrent.DBCColumn = "cca6CurPro"
        Me.rbCurrent.DBCDataValue = False
        Me.rbCurrent.DBCDisplayValue = False
        Me.rbCurrent.DBCSource = Nothing
        Me.rbCurrent.Location = New System.Drawing.Point(8, 0)
        Me.rbCurrent.Name = "rbCurrent"
        Me.rbCurrent.Size = New System.Drawing.Size(80, 20)
        Me.rbCurrent.TabIndex = 3
        Me.rbCurrent.TabStop = True
        Me.rbCurrent.Text = "Current"
        '
        'CCAppStep5
        '
        Me.Controls.Add(Me.ContainerControl1)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Controls.Add(Me.contOldProc)
        Me.Name = "CCAppStep5"
        Me.PageTitle = "Certification of merchant's card processing activity"
        Me.Controls.SetChildIndex(Me.contOldProc, 0)
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.ContainerControl1, 0)
        Me.ContainerControl1.ResumeLayout(False)
        Me.contOldProc.ResumeLayout(False)
        Me.ContainerControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
