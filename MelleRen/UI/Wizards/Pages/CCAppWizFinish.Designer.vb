Namespace UI.Wizards.Pages
Partial Class CCAppWizFinish
    Inherits BaseCCAppStep

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CCAppWizFinish))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.pd = New MelleRen.UI.Components.WELROVOPrintDocument
        Me.ppDialog = New MelleRen.UI.Dialogs.WELROVOPrintPreviewDialog
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.DockPadding.Left = 20
        Me.Panel1.DockPadding.Right = 20
        Me.Panel1.Location = New System.Drawing.Point(20, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 232)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(336, 48)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "The SOLDAVIK Credit Card Processing Application Wizard is now complete"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblMessage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.DockPadding.Left = 20
        Me.Panel2.DockPadding.Right = 20
        Me.Panel2.Location = New System.Drawing.Point(20, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 232)
        Me.Panel2.TabIndex = 0
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(0, 56)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(296, 152)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Label2"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ppDialog
        '
        Me.ppDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppDialog.Enabled = True
        Me.ppDialog.Icon = CType(resources.GetObject("ppDialog.Icon"), System.Drawing.Icon)
        Me.ppDialog.Location = New System.Drawing.Point(178, 21)
        Me.ppDialog.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppDialog.Name = "ppDialog"
        Me.ppDialog.TransparencyKey = System.Drawing.Color.Empty
        Me.ppDialog.Visible = False
        '
        'CCAppWizFinish
        '
        Me.AllowFinish = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.All = 20
        Me.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CCAppWizFinish"
        Me.ShowFooter = False
        Me.Size = New System.Drawing.Size(376, 272)
        Me.WizardLayout = WizardCode.WizardLayouts.Exterior
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Region "Control Declarations"

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents pd As MelleRen.UI.Components.WELROVOPrintDocument
    Friend WithEvents ppDialog As MelleRen.UI.Dialogs.WELROVOPrintPreviewDialog

#End Region

End Class
End Namespace
