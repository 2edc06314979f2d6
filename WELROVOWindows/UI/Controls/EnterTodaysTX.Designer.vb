Namespace UI.Controls

Partial Class EnterTodaysTX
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
    Friend WithEvents stTX As WELROVO.Windows.UI.Controls.SectionTitle
    Friend WithEvents lvTX As System.Windows.Forms.ListView
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTooth As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSurface As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFee As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdAdd As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.stTX = New WELROVO.Windows.UI.Controls.SectionTitle()
        Me.lvTX = New System.Windows.Forms.ListView()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.colTooth = New System.Windows.Forms.ColumnHeader()
        Me.colSurface = New System.Windows.Forms.ColumnHeader()
        Me.colFee = New System.Windows.Forms.ColumnHeader()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'stTX
        '
        Me.stTX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stTX.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stTX.ForeColor = System.Drawing.Color.Navy
        Me.stTX.Location = New System.Drawing.Point(8, 0)
        Me.stTX.Name = "stTX"
        Me.stTX.Size = New System.Drawing.Size(589, 24)
        Me.stTX.TabIndex = 0
        Me.stTX.TitleText = "Today's Treatment"
        '
        'lvTX
        '
        Me.lvTX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvTX.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDescription, Me.colTooth, Me.colSurface, Me.colFee})
        Me.lvTX.FullRowSelect = True
        Me.lvTX.HideSelection = False
        Me.lvTX.Location = New System.Drawing.Point(16, 40)
        Me.lvTX.MultiSelect = False
        Me.lvTX.Name = "lvTX"
        Me.lvTX.Size = New System.Drawing.Size(573, 424)
        Me.lvTX.TabIndex = 1
        Me.lvTX.View = System.Windows.Forms.View.Details
        '
        'colDescription
        '
        Me.colDescription.Text = "Treatment"
        Me.colDescription.Width = 300
        '
        'colTooth
        '
        Me.colTooth.Text = "Tooth"
        Me.colTooth.Width = 70
        '
        'colSurface
        '
        Me.colSurface.Text = "Surface"
        Me.colSurface.Width = 80
        '
        'colFee
        '
        Me.colFee.Text = "Fee"
        Me.colFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colFee.Width = 100
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(16, 476)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(144, 26)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "&Add Treatment..."
        '
        'EnterTodaysTX
        '
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lvTX)
        Me.Controls.Add(Me.stTX)
        Me.Name = "EnterTodaysTX"
        Me.PageSubTitle = "Enter the treatment given today"
        Me.PageTitle = "Treatment Today"
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
