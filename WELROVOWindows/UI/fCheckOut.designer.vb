Namespace UI
Partial Class fCheckOut
    Inherits WELROVO.Windows.UI.BaseForm

    Friend WithEvents TaskPane1 As WELROVO.Windows.UI.TaskPane
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents InfProg As WELROVO.Windows.UI.Controls.InfiniteProgress
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Protected Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pnlContent As System.Windows.Forms.Panel

    Friend WithEvents cmdFinish As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    
    'Form overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fCheckOut))
        Me.TaskPane1 = New WELROVO.Windows.UI.TaskPane
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdFinish = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.InfProg = New WELROVO.Windows.UI.Controls.InfiniteProgress
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainSmallImaList
        '
        Me.MainSmallImaList.ImageStream = CType(resources.GetObject("MainSmallImaList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScroll = True
        Me.TaskPane1.CornerStyle = WELROVO.Windows.UI.TaskFrameCornerStyle.Flat
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(216, 520)
        Me.TaskPane1.TabIndex = 7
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
        Me.pnlButtons.Location = New System.Drawing.Point(0, 520)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(793, 48)
        Me.pnlButtons.TabIndex = 8
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.cmdBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBack.Location = New System.Drawing.Point(312, 13)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(80, 26)
        Me.cmdBack.TabIndex = 201
        Me.cmdBack.Text = "< &Back"
        '
        'cmdFinish
        '
        Me.cmdFinish.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdFinish.Location = New System.Drawing.Point(703, 13)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(80, 26)
        Me.cmdFinish.TabIndex = 203
        Me.cmdFinish.Text = "&Finish"
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdNext.Location = New System.Drawing.Point(399, 13)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(80, 26)
        Me.cmdNext.TabIndex = 202
        Me.cmdNext.Text = "&Next >"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.InfProg.Size = New System.Drawing.Size(793, 5)
        Me.InfProg.TabIndex = 1
        Me.InfProg.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(216, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 520)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'pnlContent
        '
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(220, 0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(573, 520)
        Me.pnlContent.TabIndex = 10
        '
        'fCheckOut
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(793, 568)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Controls.Add(Me.pnlButtons)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(793, 550)
        Me.Name = "fCheckOut"
        Me.Text = "WELROVO Quick Patient Checkout"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
