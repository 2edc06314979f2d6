Namespace UI.Controls
Partial Friend NotInheritable Class ViewBalance
    Inherits WELROVO.Windows.UI.Controls.ctlDisplayDB

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents lblFamTitle As System.Windows.Forms.Label
    Friend WithEvents lblPatTitle As System.Windows.Forms.Label
    Friend WithEvents lblPatBal As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents lblBalTitle As System.Windows.Forms.Label
    Friend WithEvents lblPatIns As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents lblInsTitle As System.Windows.Forms.Label
    Friend WithEvents lblPatTot As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents lblTotTitle As System.Windows.Forms.Label
    Friend WithEvents lblFamBal As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents lblFamIns As WELROVO.Windows.UI.Controls.DataBoundLabel
    Friend WithEvents lblFamTotal As WELROVO.Windows.UI.Controls.DataBoundLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.lblFamTitle = New System.Windows.Forms.Label
        Me.lblPatTitle = New System.Windows.Forms.Label
        Me.lblPatBal = New WELROVO.Windows.UI.Controls.DataBoundLabel
        Me.lblBalTitle = New System.Windows.Forms.Label
        Me.lblPatIns = New WELROVO.Windows.UI.Controls.DataBoundLabel
        Me.lblInsTitle = New System.Windows.Forms.Label
        Me.lblPatTot = New WELROVO.Windows.UI.Controls.DataBoundLabel
        Me.lblTotTitle = New System.Windows.Forms.Label
        Me.lblFamBal = New WELROVO.Windows.UI.Controls.DataBoundLabel
        Me.lblFamIns = New WELROVO.Windows.UI.Controls.DataBoundLabel
        Me.lblFamTotal = New WELROVO.Windows.UI.Controls.DataBoundLabel
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.AllowDrop = True
        Me.C1Sizer1.BorderWidth = 0
        Me.C1Sizer1.Controls.Add(Me.lblFamTitle)
        Me.C1Sizer1.Controls.Add(Me.lblPatTitle)
        Me.C1Sizer1.Controls.Add(Me.lblPatBal)
        Me.C1Sizer1.Controls.Add(Me.lblBalTitle)
        Me.C1Sizer1.Controls.Add(Me.lblPatIns)
        Me.C1Sizer1.Controls.Add(Me.lblInsTitle)
        Me.C1Sizer1.Controls.Add(Me.lblPatTot)
        Me.C1Sizer1.Controls.Add(Me.lblTotTitle)
        Me.C1Sizer1.Controls.Add(Me.lblFamBal)
        Me.C1Sizer1.Controls.Add(Me.lblFamIns)
        Me.C1Sizer1.Controls.Add(Me.lblFamTotal)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "20:False:False;18.4615384615385:False:False;23.0769230769231:False:False;20:Fals" & _
            "e:False;" & vbTab & "17.1875:False:True;39.5833333333333:False:False;39.0625:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(8, 8)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(192, 65)
        Me.C1Sizer1.TabIndex = 7
        Me.C1Sizer1.TabStop = False
        '
        'lblFamTitle
        '
        Me.lblFamTitle.Location = New System.Drawing.Point(117, 0)
        Me.lblFamTitle.Name = "lblFamTitle"
        Me.lblFamTitle.Size = New System.Drawing.Size(75, 13)
        Me.lblFamTitle.TabIndex = 58
        Me.lblFamTitle.Text = "Family"
        Me.lblFamTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPatTitle
        '
        Me.lblPatTitle.Location = New System.Drawing.Point(37, 0)
        Me.lblPatTitle.Name = "lblPatTitle"
        Me.lblPatTitle.Size = New System.Drawing.Size(76, 13)
        Me.lblPatTitle.TabIndex = 57
        Me.lblPatTitle.Text = "Patient"
        Me.lblPatTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPatBal
        '
        Me.lblPatBal.DBCColumn = "PatBal"
        Me.lblPatBal.DBCDataValue = ""
        Me.lblPatBal.DBCDisplayValue = ""
        Me.lblPatBal.DBCSource = Nothing
        Me.lblPatBal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatBal.Location = New System.Drawing.Point(37, 52)
        Me.lblPatBal.Name = "lblPatBal"
        Me.lblPatBal.Size = New System.Drawing.Size(76, 13)
        Me.lblPatBal.TabIndex = 47
        Me.lblPatBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalTitle
        '
        Me.lblBalTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblBalTitle.Location = New System.Drawing.Point(0, 52)
        Me.lblBalTitle.Name = "lblBalTitle"
        Me.lblBalTitle.Size = New System.Drawing.Size(33, 13)
        Me.lblBalTitle.TabIndex = 53
        Me.lblBalTitle.Text = "Bal"
        Me.lblBalTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPatIns
        '
        Me.lblPatIns.DBCColumn = "PatIns"
        Me.lblPatIns.DBCDataValue = ""
        Me.lblPatIns.DBCDisplayValue = ""
        Me.lblPatIns.DBCSource = Nothing
        Me.lblPatIns.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatIns.Location = New System.Drawing.Point(37, 33)
        Me.lblPatIns.Name = "lblPatIns"
        Me.lblPatIns.Size = New System.Drawing.Size(76, 15)
        Me.lblPatIns.TabIndex = 46
        Me.lblPatIns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInsTitle
        '
        Me.lblInsTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblInsTitle.Location = New System.Drawing.Point(0, 33)
        Me.lblInsTitle.Name = "lblInsTitle"
        Me.lblInsTitle.Size = New System.Drawing.Size(33, 15)
        Me.lblInsTitle.TabIndex = 52
        Me.lblInsTitle.Text = "Ins"
        Me.lblInsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPatTot
        '
        Me.lblPatTot.DBCColumn = "PatTot"
        Me.lblPatTot.DBCDataValue = ""
        Me.lblPatTot.DBCDisplayValue = ""
        Me.lblPatTot.DBCSource = Nothing
        Me.lblPatTot.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatTot.Location = New System.Drawing.Point(37, 17)
        Me.lblPatTot.Name = "lblPatTot"
        Me.lblPatTot.Size = New System.Drawing.Size(76, 12)
        Me.lblPatTot.TabIndex = 45
        Me.lblPatTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotTitle
        '
        Me.lblTotTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTotTitle.Location = New System.Drawing.Point(0, 17)
        Me.lblTotTitle.Name = "lblTotTitle"
        Me.lblTotTitle.Size = New System.Drawing.Size(33, 12)
        Me.lblTotTitle.TabIndex = 51
        Me.lblTotTitle.Text = "Total"
        Me.lblTotTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFamBal
        '
        Me.lblFamBal.DBCColumn = "FamBal"
        Me.lblFamBal.DBCDataValue = ""
        Me.lblFamBal.DBCDisplayValue = ""
        Me.lblFamBal.DBCSource = Nothing
        Me.lblFamBal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamBal.Location = New System.Drawing.Point(117, 52)
        Me.lblFamBal.Name = "lblFamBal"
        Me.lblFamBal.Size = New System.Drawing.Size(75, 13)
        Me.lblFamBal.TabIndex = 50
        Me.lblFamBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFamIns
        '
        Me.lblFamIns.DBCColumn = "FamIns"
        Me.lblFamIns.DBCDataValue = ""
        Me.lblFamIns.DBCDisplayValue = ""
        Me.lblFamIns.DBCSource = Nothing
        Me.lblFamIns.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamIns.Location = New System.Drawing.Point(117, 33)
        Me.lblFamIns.Name = "lblFamIns"
        Me.lblFamIns.Size = New System.Drawing.Size(75, 15)
        Me.lblFamIns.TabIndex = 49
        Me.lblFamIns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFamTotal
        '
        Me.lblFamTotal.DBCColumn = "FamTot"
        Me.lblFamTotal.DBCDataValue = ""
        Me.lblFamTotal.DBCDisplayValue = ""
        Me.lblFamTotal.DBCSource = Nothing
        Me.lblFamTotal.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamTotal.Location = New System.Drawing.Point(117, 17)
        Me.lblFamTotal.Name = "lblFamTotal"
        Me.lblFamTotal.Size = New System.Drawing.Size(75, 12)
        Me.lblFamTotal.TabIndex = 48
        Me.lblFamTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ViewBalance
        '
        Me.Controls.Add(Me.C1Sizer1)
        Me.DockPadding.All = 8
        Me.Name = "ViewBalance"
        Me.PageTitle = "Current Balance"
        Me.Size = New System.Drawing.Size(208, 81)
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
