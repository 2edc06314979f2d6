Namespace UI.Wizards.Pages
''' <summary>
''' The exterior first page of the merchant application wizard.
''' </summary>
Friend Class CCAppWizWelcome
    Inherits MelleRen.UI.Wizards.BaseWizardPage

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label

    ''' <summary>
    ''' The layout is built in code: a title strip across the top and a message filling the rest,
    ''' both on a transparent background over the Window colour.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        ' SuspendLayout defers docking until every property is set. ResumeLayout(False) then ends
        ' the suspension without forcing an immediate layout pass.
        Me.SuspendLayout()
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Name = "lblTitle"
        ' Only the height of 64 matters here, because Dock Top stretches the width.
        Me.lblTitle.Size = New System.Drawing.Size(336, 64)
        Me.lblTitle.Text = "Welcome to the SOLDAVIK Credit Card Processing Application Wizard"
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Text = "This wizard collects the information for your SOLDAVIK merchant account application. " & _
            "You sign in with a login and password of your own; everything you enter is encrypted with that " & _
            "password and kept on this computer only." & vbCrLf & vbCrLf & _
            "When you are done, the application is printed for you to sign and send." & vbCrLf & vbCrLf & _
            "Click Next to continue."
        Me.BackColor = System.Drawing.SystemColors.Window
        ' The Fill label is added before the Top label. Docking then gives the title its strip
        ' first, and the message fills what is left.
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblTitle)
        ' The padding keeps both labels 20 pixels in from every edge of the page.
        Me.DockPadding.All = 20
        Me.Name = "CCAppWizWelcome"
        Me.PageTitle = "Welcome"
        Me.Size = New System.Drawing.Size(376, 272)
        ' With the Exterior layout, frmCCWizard places this page in its exterior content panel and
        ' hides the title bar. InteriorPageCount also leaves the page out.
        Me.WizardLayout = WizardCode.WizardLayouts.Exterior
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
