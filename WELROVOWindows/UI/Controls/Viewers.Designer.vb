Imports WELROVO.Windows.UI


Namespace UI.Controls

    Partial Class ViewCoverage
        Inherits ctlDisplayDB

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

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Friend WithEvents lblEmp As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblIns As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblGroup As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblSub As WELROVO.Windows.UI.Controls.DataBoundLabel
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.lblEmp = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblIns = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblGroup = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblSub = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.SuspendLayout()
            '
            'lblEmp
            '
            Me.lblEmp.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblEmp.BackColor = System.Drawing.Color.Transparent
            Me.lblEmp.DBCColumn = "Employer"
            Me.lblEmp.DBCDataValue = "Employer"
            Me.lblEmp.DBCDisplayValue = "Employer"
            Me.lblEmp.DBCSource = Nothing
            Me.lblEmp.Location = New System.Drawing.Point(8, 8)
            Me.lblEmp.Name = "lblEmp"
            Me.lblEmp.Size = New System.Drawing.Size(104, 16)
            Me.lblEmp.TabIndex = 0
            Me.lblEmp.Text = "Employer"
            Me.lblEmp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblIns
            '
            Me.lblIns.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblIns.BackColor = System.Drawing.Color.Transparent
            Me.lblIns.DBCColumn = "Company"
            Me.lblIns.DBCDataValue = "InsCo"
            Me.lblIns.DBCDisplayValue = "InsCo"
            Me.lblIns.DBCSource = Nothing
            Me.lblIns.Location = New System.Drawing.Point(8, 24)
            Me.lblIns.Name = "lblIns"
            Me.lblIns.Size = New System.Drawing.Size(104, 16)
            Me.lblIns.TabIndex = 1
            Me.lblIns.Text = "InsCo"
            Me.lblIns.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblGroup
            '
            Me.lblGroup.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblGroup.BackColor = System.Drawing.Color.Transparent
            Me.lblGroup.DBCColumn = "GroupNumber"
            Me.lblGroup.DBCDataValue = "Group #"
            Me.lblGroup.DBCDisplayValue = "Group #"
            Me.lblGroup.DBCSource = Nothing
            Me.lblGroup.Location = New System.Drawing.Point(8, 40)
            Me.lblGroup.Name = "lblGroup"
            Me.lblGroup.Size = New System.Drawing.Size(104, 16)
            Me.lblGroup.TabIndex = 2
            Me.lblGroup.Text = "Group #"
            Me.lblGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblSub
            '
            Me.lblSub.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblSub.BackColor = System.Drawing.Color.Transparent
            Me.lblSub.DBCColumn = "Subscriber"
            Me.lblSub.DBCDataValue = "Subscriber"
            Me.lblSub.DBCDisplayValue = "Subscriber"
            Me.lblSub.DBCSource = Nothing
            Me.lblSub.Location = New System.Drawing.Point(8, 56)
            Me.lblSub.Name = "lblSub"
            Me.lblSub.Size = New System.Drawing.Size(104, 16)
            Me.lblSub.TabIndex = 3
            Me.lblSub.Text = "Subscriber"
            Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'ViewCoverage
            '
            Me.Controls.Add(Me.lblSub)
            Me.Controls.Add(Me.lblGroup)
            Me.Controls.Add(Me.lblIns)
            Me.Controls.Add(Me.lblEmp)
            Me.Name = "ViewCoverage"
            Me.PageSubTitle = "Verify Insurance Coverage Information"
            Me.PageTitle = "Coverage Information"
            Me.ResumeLayout(False)

        End Sub
    End Class

    Partial Class ViewPatient
        Inherits ctlDisplayDB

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

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Friend WithEvents lblName As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblPhone As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblAlert As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblFamHead As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents lblID As WELROVO.Windows.UI.Controls.DataBoundLabel
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.lblName = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblPhone = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblAlert = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblFamHead = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.lblID = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.SuspendLayout()
            '
            'lblName
            '
            Me.lblName.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblName.BackColor = System.Drawing.Color.Transparent
            Me.lblName.DBCColumn = "PatientName"
            Me.lblName.DBCDataValue = "Name"
            Me.lblName.DBCDisplayValue = "Name"
            Me.lblName.DBCSource = Nothing
            Me.lblName.Location = New System.Drawing.Point(8, 8)
            Me.lblName.Name = "lblName"
            Me.lblName.Size = New System.Drawing.Size(168, 16)
            Me.lblName.TabIndex = 0
            Me.lblName.Text = "Name"
            Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblPhone
            '
            Me.lblPhone.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblPhone.BackColor = System.Drawing.Color.Transparent
            Me.lblPhone.DBCColumn = "PhoneNumber"
            Me.lblPhone.DBCDataValue = "Phone #"
            Me.lblPhone.DBCDisplayValue = "Phone #"
            Me.lblPhone.DBCSource = Nothing
            Me.lblPhone.Location = New System.Drawing.Point(8, 40)
            Me.lblPhone.Name = "lblPhone"
            Me.lblPhone.Size = New System.Drawing.Size(168, 16)
            Me.lblPhone.TabIndex = 1
            Me.lblPhone.Text = "Phone #"
            Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblAlert
            '
            Me.lblAlert.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblAlert.BackColor = System.Drawing.Color.Transparent
            Me.lblAlert.DBCColumn = "MedicalAlert"
            Me.lblAlert.DBCDataValue = "Medical Alert"
            Me.lblAlert.DBCDisplayValue = "Medical Alert"
            Me.lblAlert.DBCSource = Nothing
            Me.lblAlert.Location = New System.Drawing.Point(8, 56)
            Me.lblAlert.Name = "lblAlert"
            Me.lblAlert.Size = New System.Drawing.Size(168, 16)
            Me.lblAlert.TabIndex = 2
            Me.lblAlert.Text = "Medical Alert"
            Me.lblAlert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblFamHead
            '
            Me.lblFamHead.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblFamHead.BackColor = System.Drawing.Color.Transparent
            Me.lblFamHead.DBCColumn = "RspName"
            Me.lblFamHead.DBCDataValue = "Family Head"
            Me.lblFamHead.DBCDisplayValue = "Family Head"
            Me.lblFamHead.DBCSource = Nothing
            Me.lblFamHead.Location = New System.Drawing.Point(8, 72)
            Me.lblFamHead.Name = "lblFamHead"
            Me.lblFamHead.Size = New System.Drawing.Size(168, 16)
            Me.lblFamHead.TabIndex = 3
            Me.lblFamHead.Text = "Family Head"
            Me.lblFamHead.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lblID
            '
            Me.lblID.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.lblID.BackColor = System.Drawing.Color.Transparent
            Me.lblID.DBCColumn = "PatientID"
            Me.lblID.DBCDataValue = "ID#: 00000/ CH#: AB0000"
            Me.lblID.DBCDisplayValue = "ID#: 00000/ CH#: AB0000"
            Me.lblID.DBCSource = Nothing
            Me.lblID.Location = New System.Drawing.Point(8, 24)
            Me.lblID.Name = "lblID"
            Me.lblID.Size = New System.Drawing.Size(168, 16)
            Me.lblID.TabIndex = 4
            Me.lblID.Text = "ID#: 00000/ CH#: AB0000"
            Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'ViewPatient
            '
            Me.Controls.Add(Me.lblID)
            Me.Controls.Add(Me.lblFamHead)
            Me.Controls.Add(Me.lblAlert)
            Me.Controls.Add(Me.lblPhone)
            Me.Controls.Add(Me.lblName)
            Me.Name = "ViewPatient"
            Me.PageTitle = "Patient Information"
            Me.Size = New System.Drawing.Size(184, 96)
            Me.ResumeLayout(False)

        End Sub
    End Class

    Partial Class ViewPatientPic
        Inherits ctlDisplayDB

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

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            '
            'ViewPatientPic
            '
            Me.Name = "ViewPatientPic"
            Me.PageTitle = "Patient Picture"
            Me.Size = New System.Drawing.Size(208, 80)

        End Sub
    End Class

    Partial Class ViewPrintTasks
        Inherits ctlDisplayDB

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

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            '
            'ViewPrintTasks
            '
            Me.Name = "ViewPrintTasks"
            Me.PageTitle = "Print Jobs"
            Me.Size = New System.Drawing.Size(208, 80)

        End Sub
    End Class

    Partial Class ViewTodaysTX
        Inherits ctlDisplayDB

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

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Friend WithEvents DataBoundLabel1 As WELROVO.Windows.UI.Controls.DataBoundLabel
        Friend WithEvents DataBoundLabel2 As WELROVO.Windows.UI.Controls.DataBoundLabel
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.DataBoundLabel1 = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.DataBoundLabel2 = New WELROVO.Windows.UI.Controls.DataBoundLabel
            Me.SuspendLayout()
            '
            'DataBoundLabel1
            '
            Me.DataBoundLabel1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.DataBoundLabel1.DBCColumn = "NumTX"
            Me.DataBoundLabel1.DBCDataValue = "5 treatment codes"
            Me.DataBoundLabel1.DBCDisplayValue = "5 treatment codes"
            Me.DataBoundLabel1.DBCSource = Nothing
            Me.DataBoundLabel1.Location = New System.Drawing.Point(8, 8)
            Me.DataBoundLabel1.Name = "DataBoundLabel1"
            Me.DataBoundLabel1.Size = New System.Drawing.Size(120, 16)
            Me.DataBoundLabel1.TabIndex = 1
            Me.DataBoundLabel1.Text = "5 treatment codes"
            '
            'DataBoundLabel2
            '
            Me.DataBoundLabel2.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            Me.DataBoundLabel2.DBCColumn = "TotalFee"
            Me.DataBoundLabel2.DBCDataValue = "Total Fee: $250.75"
            Me.DataBoundLabel2.DBCDisplayValue = "Total Fee: $250.75"
            Me.DataBoundLabel2.DBCSource = Nothing
            Me.DataBoundLabel2.Location = New System.Drawing.Point(8, 24)
            Me.DataBoundLabel2.Name = "DataBoundLabel2"
            Me.DataBoundLabel2.Size = New System.Drawing.Size(120, 16)
            Me.DataBoundLabel2.TabIndex = 2
            Me.DataBoundLabel2.Text = "Total Fee: $250.75"
            '
            'ViewTodaysTX
            '
            Me.Controls.Add(Me.DataBoundLabel2)
            Me.Controls.Add(Me.DataBoundLabel1)
            Me.DockPadding.All = 8
            Me.Name = "ViewTodaysTX"
            Me.PageTitle = "Today's Treatment"
            Me.Size = New System.Drawing.Size(136, 48)
            Me.ResumeLayout(False)

        End Sub
    End Class

End Namespace
