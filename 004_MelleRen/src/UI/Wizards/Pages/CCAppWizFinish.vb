Namespace UI.Wizards.Pages
Friend Class CCAppWizFinish
    Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim strBlah As String
        ' The designer text of this label is only a placeholder, so the message is set here after
        ' InitializeComponent.
        strBlah = "Congratulations! You have just completed the SOLDAVIK merchant application." & vbCrLf & vbCrLf
        ' Doubled quotes put literal quote marks around the page name.
        strBlah &= "Please follow the ""SOLDAVIK Application Instructions"" page provided on the print out."
        lblBlahBlah.Text = strBlah

    End Sub

#Region "Support for previewing and printing the CCApp"

    Private Structure CCAppPrintField
        Public FieldCat() As String
        Public FieldSubCat() As String
        Public FieldTitle() As String
        Public FieldValue() As String
        Public FieldDBField() As String
    End Structure

#End Region

End Class
End Namespace
