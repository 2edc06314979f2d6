Namespace UI.Wizards.Pages
Partial Class CCAppWizPrint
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
        Me.lvwReview = New System.Windows.Forms.ListView
        Me.colSection = New System.Windows.Forms.ColumnHeader
        Me.colField = New System.Windows.Forms.ColumnHeader
        Me.colValue = New System.Windows.Forms.ColumnHeader
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwReview
        '
        Me.lvwReview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSection, Me.colField, Me.colValue})
        Me.lvwReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwReview.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwReview.FullRowSelect = True
        Me.lvwReview.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwReview.Location = New System.Drawing.Point(0, 0)
        Me.lvwReview.MultiSelect = False
        Me.lvwReview.Name = "lvwReview"
        Me.lvwReview.Size = New System.Drawing.Size(618, 298)
        Me.lvwReview.TabIndex = 0
        Me.lvwReview.View = System.Windows.Forms.View.Details
        '
        'colSection
        '
        Me.colSection.Text = "Section"
        Me.colSection.Width = 200
        '
        'colField
        '
        Me.colField.Text = "Field"
        Me.colField.Width = 190
        '
        'colValue
        '
        Me.colValue.Text = "Value"
        Me.colValue.Width = 205
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnPreview)
        Me.pnlButtons.Controls.Add(Me.btnPrint)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 298)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(618, 40)
        Me.pnlButtons.TabIndex = 1
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(424, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(88, 24)
        Me.btnPreview.TabIndex = 0
        Me.btnPreview.Text = "Pre&view..."
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(520, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "&Print"
        '
        'CCAppWizPrint
        '
        Me.Controls.Add(Me.lvwReview)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "CCAppWizPrint"
        Me.PageSubTitle = "Check the information below, then preview or print the application. Use Back to correct it."
        Me.PageTitle = "Review the Merchant Application"
        Me.ShowFooter = False
        Me.Size = New System.Drawing.Size(618, 338)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.Controls.SetChildIndex(Me.lvwReview, 0)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Region "Control Declarations"

    Friend WithEvents lvwReview As System.Windows.Forms.ListView
    Friend WithEvents colSection As System.Windows.Forms.ColumnHeader
    Friend WithEvents colField As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button

#End Region

End Class
End Namespace
