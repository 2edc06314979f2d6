Namespace UI.Controls

Partial Class SelectPrintTasks
    Inherits WELROVO.Windows.UI.Controls.ctlEditDB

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
    Friend WithEvents stPrint As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents lnkReceipt As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClaim As System.Windows.Forms.LinkLabel
    Friend WithEvents lblClaim As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.stPrint = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.lnkReceipt = New System.Windows.Forms.LinkLabel()
        Me.lnkClaim = New System.Windows.Forms.LinkLabel()
        Me.lblClaim = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'stPrint
        '
        Me.stPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stPrint.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stPrint.ForeColor = System.Drawing.Color.Navy
        Me.stPrint.Location = New System.Drawing.Point(8, 0)
        Me.stPrint.Name = "stPrint"
        Me.stPrint.Size = New System.Drawing.Size(589, 24)
        Me.stPrint.TabIndex = 0
        Me.stPrint.TitleText = "Print Jobs for Today's Visit"
        '
        'lnkReceipt
        '
        Me.lnkReceipt.Location = New System.Drawing.Point(16, 40)
        Me.lnkReceipt.Name = "lnkReceipt"
        Me.lnkReceipt.Size = New System.Drawing.Size(280, 20)
        Me.lnkReceipt.TabIndex = 1
        Me.lnkReceipt.TabStop = True
        Me.lnkReceipt.Text = "[Print Receipt]"
        '
        'lnkClaim
        '
        Me.lnkClaim.Location = New System.Drawing.Point(16, 68)
        Me.lnkClaim.Name = "lnkClaim"
        Me.lnkClaim.Size = New System.Drawing.Size(280, 20)
        Me.lnkClaim.TabIndex = 2
        Me.lnkClaim.TabStop = True
        Me.lnkClaim.Text = "[Print Insurance Claim]"
        '
        'lblClaim
        '
        Me.lblClaim.Location = New System.Drawing.Point(304, 68)
        Me.lblClaim.Name = "lblClaim"
        Me.lblClaim.Size = New System.Drawing.Size(280, 20)
        Me.lblClaim.TabIndex = 3
        '
        'SelectPrintTasks
        '
        Me.Controls.Add(Me.lblClaim)
        Me.Controls.Add(Me.lnkClaim)
        Me.Controls.Add(Me.lnkReceipt)
        Me.Controls.Add(Me.stPrint)
        Me.Name = "SelectPrintTasks"
        Me.PageSubTitle = "Print the receipt and the insurance claim"
        Me.PageTitle = "Print Tasks"
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
