Namespace UI.Wizards.Pages
Partial Class BaseCCAppStep
    Inherits MelleRen.UI.Wizards.BaseWizardPage

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Protected Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblFootnote = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblFootnote
        '
        Me.lblFootnote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFootnote.Location = New System.Drawing.Point(0, 322)
        Me.lblFootnote.Name = "lblFootnote"
        Me.lblFootnote.Size = New System.Drawing.Size(618, 16)
        Me.lblFootnote.TabIndex = 0
        Me.lblFootnote.Text = "* Required information"
        Me.lblFootnote.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BaseCCAppStep
        '
        Me.Controls.Add(Me.lblFootnote)
        Me.Name = "BaseCCAppStep"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblFootnote As System.Windows.Forms.Label

End Class
End Namespace
