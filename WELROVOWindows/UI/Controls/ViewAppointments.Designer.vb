Namespace UI.Controls

Partial Class ViewAppointments
    Inherits ctlDisplayDB

    'Control overrides dispose to clean up the component list.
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
    Friend WithEvents lblDate As DataBoundLabel
    Friend WithEvents lblTime As DataBoundLabel
    Friend WithEvents lblType As DataBoundLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDate = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.lblTime = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.lblType = New WELROVO.Windows.UI.Controls.DataBoundLabel()
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.DBCColumn = "ApDate"
        Me.lblDate.DBCDataValue = "Date"
        Me.lblDate.DBCDisplayValue = "Date"
        Me.lblDate.DBCSource = Nothing
        Me.lblDate.Location = New System.Drawing.Point(8, 8)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(104, 16)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTime
        '
        Me.lblTime.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.DBCColumn = "ApTime"
        Me.lblTime.DBCDataValue = "Time"
        Me.lblTime.DBCDisplayValue = "Time"
        Me.lblTime.DBCSource = Nothing
        Me.lblTime.Location = New System.Drawing.Point(8, 24)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(104, 16)
        Me.lblTime.TabIndex = 2
        Me.lblTime.Text = "Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblType
        '
        Me.lblType.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.DBCColumn = "ApType"
        Me.lblType.DBCDataValue = "Type"
        Me.lblType.DBCDisplayValue = "Type"
        Me.lblType.DBCSource = Nothing
        Me.lblType.Location = New System.Drawing.Point(8, 40)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(104, 16)
        Me.lblType.TabIndex = 3
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ViewAppointments
        '
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblDate)
        Me.Name = "ViewAppointments"
        Me.PageTitle = "Next Appointment"
        Me.Size = New System.Drawing.Size(120, 64)
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
