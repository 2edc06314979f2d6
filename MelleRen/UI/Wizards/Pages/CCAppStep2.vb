' Points the hosting data-bound form at CCApp3Table, keyed by cca3ID and searched by cca3AppID,
' then loads this page's fields.
Namespace UI.Wizards.Pages

Friend Class CCAppStep2
    Inherits MelleRen.UI.Wizards.Pages.BaseCCAppStep

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Public Overrides Function LoadPageData() As Boolean
        ' The base result is returned unchanged.
        LoadPageData = MyBase.LoadPageData()
        Dim f As MelleRen.Data.IDataBoundForm

        ' Pages hosted in other forms skip setup and loading.
        If TypeOf Me.ParentForm Is MelleRen.Data.IDataBoundForm Then
            f = Me.ParentForm

            f.DBSource = "CCApp3Table"
            f.DBKeyColumn = "cca3ID"
            f.DBSearchColumn = "cca3AppID"

            ' bLoadingData is true only while CCUtils.LoadData runs.
            Me.bLoadingData = True
            CCUtils.LoadData(Me)
            Me.bLoadingData = False

            ' Raised after loading, so listeners see the loaded values.
            Me.FireRequiredFieldsChanged()
        End If
    End Function

    Private Sub CCAppStep2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class

End Namespace
