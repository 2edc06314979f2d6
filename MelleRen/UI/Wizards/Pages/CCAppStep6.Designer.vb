Namespace UI.Wizards.Pages
Partial Class CCAppStep6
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
        Me.SectionTitle1 = New MelleRen.UI.Controls.SectionTitle
        Me.txtYrsCurOwn = New MelleRen.UI.Controls.SecureTextBox
        Me.lblYrsCurOwn = New System.Windows.Forms.Label
        Me.lblYrsInBus = New System.Windows.Forms.Label
        Me.txtYrsInBus = New MelleRen.UI.Controls.SecureTextBox
        Me.lblOwnership = New System.Windows.Forms.Label
        Me.cboOwnership = New MelleRen.UI.Controls.FormattedComboBox
        Me.lblOthDesc = New System.Windows.Forms.Label
        Me.txtOthDesc = New MelleRen.UI.Controls.SecureTextBox
        Me.SuspendLayout()
        '
        'SectionTitle1
        '
        Me.SectionTitle1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.SectionTitle1.BackColor = System.Drawing.SystemColors.Window
        Me.SectionTitle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTitle1.ForeColor = System.Drawing.Color.Navy
        Me.SectionTitle1.Location = New System.Drawing.Point(8, 0)
        Me.SectionTitle1.Name = "SectionTitle1"
        Me.SectionTitle1.Size = New System.Drawing.Size(600, 24)
        Me.SectionTitle1.TabIndex = 120
        Me.SectionTitle1.TabStop = False
        Me.SectionTitle1.TitleText = "General"
        '
        'txtYrsCurOwn
        '
        Me.txtYrsCurOwn.BuddyLabel = Me.lblYrsCurOwn
        Me.txtYrsCurOwn.BuddyLabelText = "Years under Current Ownership"
        Me.txtYrsCurOwn.DBCColumn = "cca8YeaCurOwn"
        Me.txtYrsCurOwn.DBCDataValue = 0
        Me.txtYrsCurOwn.DBCDisplayValue = ""
        Me.txtYrsCurOwn.DBCSource = "CCApp8Table"
        Me.txtYrsCurOwn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYrsCurOwn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYrsCurOwn.Format = MelleRen.UI.Controls.FormatTypes.IntegerValue
        Me.txtYrsCurOwn.Location = New System.Drawing.Point(536, 40)
        Me.txtYrsCurOwn.Name = "txtYrsCurOwn"
        Me.txtYrsCurOwn.Required = True
        Me.txtYrsCurOwn.Size = New System.Drawing.Size(72, 21)
        Me.txtYrsCurOwn.TabIndex = 1
        Me.txtYrsCurOwn.Text = ""
        Me.txtYrsCurOwn.WordWrap = False
        '
        'lblYrsCurOwn
        '
        Me.lblYrsCurOwn.Location = New System.Drawing.Point(296, 40)
        Me.lblYrsCurOwn.Name = "lblYrsCurOwn"
        Me.lblYrsCurOwn.Size = New System.Drawing.Size(232, 20)
        Me.lblYrsCurOwn.TabIndex = 124
        Me.lblYrsCurOwn.Text = "* Years under Current Ownership"
        Me.lblYrsCurOwn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYrsInBus
        '
        Me.lblYrsInBus.Location = New System.Drawing.Point(8, 40)
        Me.lblYrsInBus.Name = "lblYrsInBus"
        Me.lblYrsInBus.Size = New System.Drawing.Size(200, 20)
        Me.lblYrsInBus.TabIndex = 125
        Me.lblYrsInBus.Text = "* Years in Business"
        Me.lblYrsInBus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYrsInBus
        '
        Me.txtYrsInBus.BuddyLabel = Me.lblYrsInBus
        Me.txtYrsInBus.BuddyLabelText = "Years in Business"
        Me.txtYrsInBus.DBCColumn = "cca8YeaInBus"
        Me.txtYrsInBus.DBCDataValue = 0
        Me.txtYrsInBus.DBCDisplayValue = ""
        Me.txtYrsInBus.DBCSource = "CCApp8Table"
        Me.txtYrsInBus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYrsInBus.ForeColor = System.Drawing.Color.Red
        Me.txtYrsInBus.Format = MelleRen.UI.Controls.FormatTypes.IntegerValue
        Me.txtYrsInBus.Location = New System.Drawing.Point(216, 40)
        Me.txtYrsInBus.Name = "txtYrsInBus"
        Me.txtYrsInBus.Required = True
        Me.txtYrsInBus.Size = New System.Drawing.Size(72, 21)
        Me.txtYrsInBus.TabIndex = 0
        Me.txtYrsInBus.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtYrsInBus, "This is a required field. It cannot be left blank.")
        Me.txtYrsInBus.WordWrap = False
        '
        'lblOwnership
        '
        Me.lblOwnership.Location = New System.Drawing.Point(8, 72)
        Me.lblOwnership.Name = "lblOwnership"
        Me.lblOwnership.Size = New System.Drawing.Size(200, 20)
        Me.lblOwnership.TabIndex = 126
        Me.lblOwnership.Text = "* Form of Ownership"
        Me.lblOwnership.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOwnership
        '
        Me.cboOwnership.BuddyLabel = Me.lblOwnership
        Me.cboOwnership.BuddyLabelText = "Form of Ownership"
        Me.cboOwnership.DBCColumn = "cca8ForOwn"
        Me.cboOwnership.DBCDataValue = ""
        Me.cboOwnership.DBCDisplayValue = ""
        Me.cboOwnership.DBCSource = "CCApp8Table"
        Me.cboOwnership.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOwnership.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.cboOwnership.Location = New System.Drawing.Point(216, 72)
        Me.cboOwnership.MinimumLength = 0
        Me.cboOwnership.Name = "cboOwnership"
        Me.cboOwnership.Required = True
        Me.cboOwnership.Size = New System.Drawing.Size(392, 21)
        Me.cboOwnership.TabIndex = 2
        '
        'lblOthDesc
        '
        Me.lblOthDesc.Location = New System.Drawing.Point(8, 104)
        Me.lblOthDesc.Name = "lblOthDesc"
        Me.lblOthDesc.Size = New System.Drawing.Size(200, 20)
        Me.lblOthDesc.TabIndex = 128
        Me.lblOthDesc.Text = "If other, please explain"
        Me.lblOthDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOthDesc
        '
        Me.txtOthDesc.BuddyLabel = Me.lblOthDesc
        Me.txtOthDesc.BuddyLabelText = "If other, please explain"
        Me.txtOthDesc.DBCColumn = "cca8ForOwnOth"
        Me.txtOthDesc.DBCDataValue = ""
        Me.txtOthDesc.DBCDisplayValue = ""
        Me.txtOthDesc.DBCSource = "CCApp8Table"
        Me.txtOthDesc.Enabled = False
        Me.txtOthDesc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOthDesc.ForeColor = System.Drawing.Color.Red
        Me.txtOthDesc.Format = MelleRen.UI.Controls.FormatTypes.None
        Me.txtOthDesc.Location = New System.Drawing.Point(216, 104)
        Me.txtOthDesc.Name = "txtOthDesc"
        Me.txtOthDesc.Size = New System.Drawing.Size(392, 21)
        Me.txtOthDesc.TabIndex = 3
        Me.txtOthDesc.Text = ""
        Me.txtOthDesc.WordWrap = False
        '
        'CCAppStep6
        '
        Me.Controls.Add(Me.txtOthDesc)
        Me.Controls.Add(Me.lblOthDesc)
        Me.Controls.Add(Me.cboOwnership)
        Me.Controls.Add(Me.lblOwnership)
        Me.Controls.Add(Me.txtYrsCurOwn)
        Me.Controls.Add(Me.lblYrsInBus)
        Me.Controls.Add(Me.txtYrsInBus)
        Me.Controls.Add(Me.lblYrsCurOwn)
        Me.Controls.Add(Me.SectionTitle1)
        Me.Name = "CCAppStep6"
        Me.PageTitle = "Certification of Merchant's Business"
        Me.Controls.SetChildIndex(Me.SectionTitle1, 0)
        Me.Controls.SetChildIndex(Me.lblYrsCurOwn, 0)
        Me.Controls.SetChildIndex(Me.txtYrsInBus, 0)
        Me.Controls.SetChildIndex(Me.lblYrsInBus, 0)
        Me.Controls.SetChildIndex(Me.txtYrsCurOwn, 0)
        Me.Controls.SetChildIndex(Me.lblOwnership, 0)
        Me.Controls.SetChildIndex(Me.cboOwnership, 0)
        Me.Controls.SetChildIndex(Me.lblOthDesc, 0)
        Me.Controls.SetChildIndex(Me.txtOthDesc, 0)
        Me.ResumeLayout(False)

    End Sub

#Region "Control Declarations"

    Friend WithEvents SectionTitle1 As MelleRen.UI.Controls.SectionTitle
    Friend WithEvents txtYrsCurOwn As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblYrsInBus As System.Windows.Forms.Label
    Friend WithEvents txtYrsInBus As MelleRen.UI.Controls.SecureTextBox
    Friend WithEvents lblYrsCurOwn As System.Windows.Forms.Label
    Friend WithEvents lblOwnership As System.Windows.Forms.Label
    Friend WithEvents cboOwnership As MelleRen.UI.Controls.FormattedComboBox
    Friend WithEvents lblOthDesc As System.Windows.Forms.Label
    Friend WithEvents txtOthDesc As MelleRen.UI.Controls.SecureTextBox

#End Region

End Class
End Namespace
