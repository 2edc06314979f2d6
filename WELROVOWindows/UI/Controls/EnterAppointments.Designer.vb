Namespace UI.Controls

Partial Class EnterAppointments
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
    Friend WithEvents stAppointments As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents lvAppointments As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents colType As System.Windows.Forms.ColumnHeader
    Friend WithEvents lnkAppointments As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.stAppointments = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.lvAppointments = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colTime = New System.Windows.Forms.ColumnHeader()
        Me.colType = New System.Windows.Forms.ColumnHeader()
        Me.lnkAppointments = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'stAppointments
        '
        Me.stAppointments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stAppointments.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stAppointments.ForeColor = System.Drawing.Color.Navy
        Me.stAppointments.Location = New System.Drawing.Point(8, 0)
        Me.stAppointments.Name = "stAppointments"
        Me.stAppointments.Size = New System.Drawing.Size(589, 24)
        Me.stAppointments.TabIndex = 0
        Me.stAppointments.TitleText = "Appointments"
        '
        'lvAppointments
        '
        Me.lvAppointments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAppointments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colTime, Me.colType})
        Me.lvAppointments.FullRowSelect = True
        Me.lvAppointments.Location = New System.Drawing.Point(16, 40)
        Me.lvAppointments.MultiSelect = False
        Me.lvAppointments.Name = "lvAppointments"
        Me.lvAppointments.Size = New System.Drawing.Size(573, 424)
        Me.lvAppointments.TabIndex = 1
        Me.lvAppointments.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        Me.colDate.Text = "Date"
        Me.colDate.Width = 160
        '
        'colTime
        '
        Me.colTime.Text = "Time"
        Me.colTime.Width = 160
        '
        'colType
        '
        Me.colType.Text = "Type"
        Me.colType.Width = 220
        '
        'lnkAppointments
        '
        Me.lnkAppointments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkAppointments.Location = New System.Drawing.Point(16, 480)
        Me.lnkAppointments.Name = "lnkAppointments"
        Me.lnkAppointments.Size = New System.Drawing.Size(240, 20)
        Me.lnkAppointments.TabIndex = 2
        Me.lnkAppointments.TabStop = True
        Me.lnkAppointments.Text = "[Open Appointment Book]"
        '
        'EnterAppointments
        '
        Me.Controls.Add(Me.lnkAppointments)
        Me.Controls.Add(Me.lvAppointments)
        Me.Controls.Add(Me.stAppointments)
        Me.Name = "EnterAppointments"
        Me.PageSubTitle = "Review the patient's appointments"
        Me.PageTitle = "Appointments"
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
