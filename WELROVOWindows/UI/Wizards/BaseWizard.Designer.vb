Imports System.ComponentModel
Namespace UI.Wizards
Partial Class BaseWizard
    Inherits WELROVO.Windows.UI.BaseForm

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

    Friend WithEvents InfProg As WELROVO.Windows.UI.Controls.InfiniteProgress

    Friend WithEvents cmdFinish As System.Windows.Forms.Button

    Friend WithEvents pnlExtContent As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button 

    Friend WithEvents pnlTarget As System.Windows.Forms.Panel

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblSubTitle As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label

    Protected Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlButtons As System.Windows.Forms.Panel

    Protected Friend WithEvents pnlExtLeftBar As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>  _
	Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseWizard))
		Me.pnlTarget = New System.Windows.Forms.Panel
		Me.pnlTitle = New System.Windows.Forms.Panel
		Me.lblCount = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblSubTitle = New System.Windows.Forms.Label
		Me.pnlButtons = New System.Windows.Forms.Panel
		Me.cmdBack = New System.Windows.Forms.Button
		Me.cmdFinish = New System.Windows.Forms.Button
		Me.cmdNext = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.InfProg = New WELROVO.Windows.UI.Controls.InfiniteProgress
		Me.pnlExtContent = New System.Windows.Forms.Panel
		Me.pnlExtLeftBar = New System.Windows.Forms.Panel
		Me.pnlTitle.SuspendLayout()
		Me.pnlButtons.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainSmallImaList
		'
		Me.MainSmallImaList.ImageStream = CType(resources.GetObject("MainSmallImaList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		'
		'pnlTarget
		'
		Me.pnlTarget.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.pnlTarget.Location = New System.Drawing.Point(8, 56)
		Me.pnlTarget.Name = "pnlTarget"
		Me.pnlTarget.Size = New System.Drawing.Size(618, 338)
		Me.pnlTarget.TabIndex = 0
		'
		'pnlTitle
		'
		Me.pnlTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlTitle.Controls.Add(Me.lblCount)
		Me.pnlTitle.Controls.Add(Me.lblTitle)
		Me.pnlTitle.Controls.Add(Me.lblSubTitle)
		Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
		Me.pnlTitle.Name = "pnlTitle"
		Me.pnlTitle.Size = New System.Drawing.Size(634, 48)
		Me.pnlTitle.TabIndex = 1
		'
		'lblCount
		'
		Me.lblCount.BackColor = System.Drawing.Color.Transparent
		Me.lblCount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCount.ForeColor = System.Drawing.Color.Navy
		Me.lblCount.Location = New System.Drawing.Point(560, 8)
		Me.lblCount.Name = "lblCount"
		Me.lblCount.Size = New System.Drawing.Size(64, 16)
		Me.lblCount.TabIndex = 2
		Me.lblCount.Text = "1 of 1"
		Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblCount.UseMnemonic = False
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.Navy
		Me.lblTitle.Location = New System.Drawing.Point(16, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(544, 16)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "Header Title"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblTitle.UseMnemonic = False
		'
		'lblSubTitle
		'
		Me.lblSubTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblSubTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubTitle.ForeColor = System.Drawing.Color.Blue
		Me.lblSubTitle.Location = New System.Drawing.Point(32, 25)
		Me.lblSubTitle.Name = "lblSubTitle"
		Me.lblSubTitle.Size = New System.Drawing.Size(592, 16)
		Me.lblSubTitle.TabIndex = 1
		Me.lblSubTitle.Text = "Header Sub Title"
		Me.lblSubTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblSubTitle.UseMnemonic = False
		'
		'pnlButtons
		'
		Me.pnlButtons.BackColor = System.Drawing.SystemColors.Control
		Me.pnlButtons.Controls.Add(Me.cmdBack)
		Me.pnlButtons.Controls.Add(Me.cmdFinish)
		Me.pnlButtons.Controls.Add(Me.cmdNext)
		Me.pnlButtons.Controls.Add(Me.cmdCancel)
		Me.pnlButtons.Controls.Add(Me.InfProg)
		Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlButtons.Location = New System.Drawing.Point(0, 400)
		Me.pnlButtons.Name = "pnlButtons"
		Me.pnlButtons.Size = New System.Drawing.Size(634, 48)
		Me.pnlButtons.TabIndex = 2
		'
		'cmdBack
		'
		Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
		Me.cmdBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdBack.Location = New System.Drawing.Point(236, 13)
		Me.cmdBack.Name = "cmdBack"
		Me.cmdBack.Size = New System.Drawing.Size(80, 26)
		Me.cmdBack.TabIndex = 201
		Me.cmdBack.Text = "< &Back"
		'
		'cmdFinish
		'
		Me.cmdFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.cmdFinish.Location = New System.Drawing.Point(544, 13)
		Me.cmdFinish.Name = "cmdFinish"
		Me.cmdFinish.Size = New System.Drawing.Size(80, 26)
		Me.cmdFinish.TabIndex = 203
		Me.cmdFinish.Text = "&Finish"
		'
		'cmdNext
		'
		Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.cmdNext.Location = New System.Drawing.Point(317, 13)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.Size = New System.Drawing.Size(80, 26)
		Me.cmdNext.TabIndex = 202
		Me.cmdNext.Text = "&Next >"
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(8, 13)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(80, 26)
		Me.cmdCancel.TabIndex = 200
		Me.cmdCancel.Text = "&Cancel"
		'
		'InfProg
		'
		Me.InfProg.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.InfProg.Dock = System.Windows.Forms.DockStyle.Top
		Me.InfProg.ForeColor = System.Drawing.SystemColors.Control
		Me.InfProg.Location = New System.Drawing.Point(0, 0)
		Me.InfProg.Name = "InfProg"
		Me.InfProg.Size = New System.Drawing.Size(634, 5)
		Me.InfProg.TabIndex = 1
		Me.InfProg.TabStop = False
		'
		'pnlExtContent
		'
		Me.pnlExtContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.pnlExtContent.Location = New System.Drawing.Point(192, 0)
		Me.pnlExtContent.Name = "pnlExtContent"
		Me.pnlExtContent.Size = New System.Drawing.Size(440, 400)
		Me.pnlExtContent.TabIndex = 5
		'
		'pnlExtLeftBar
		'
		Me.pnlExtLeftBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
		Me.pnlExtLeftBar.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.pnlExtLeftBar.Location = New System.Drawing.Point(0, 0)
		Me.pnlExtLeftBar.Name = "pnlExtLeftBar"
		Me.pnlExtLeftBar.Size = New System.Drawing.Size(192, 400)
		Me.pnlExtLeftBar.TabIndex = 6
		'
		'BaseWizard
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(634, 448)
		Me.Controls.Add(Me.pnlButtons)
		Me.Controls.Add(Me.pnlTitle)
		Me.Controls.Add(Me.pnlExtLeftBar)
		Me.Controls.Add(Me.pnlTarget)
		Me.Controls.Add(Me.pnlExtContent)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "BaseWizard"
		Me.Text = "WELROVO Wizard"
		Me.pnlTitle.ResumeLayout(False)
		Me.pnlButtons.ResumeLayout(False)
		Me.ResumeLayout(False)

   End Sub
End Class
End Namespace
