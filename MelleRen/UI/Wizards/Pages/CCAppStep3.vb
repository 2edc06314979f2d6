' Points an IDataBoundForm parent at CCApp4Table before loading this page's fields through
' CCUtils.LoadData, then raises the required-fields notification.
Imports MelleRen.UI
Imports MelleRen.UI.Controls
Imports MelleRen.Data

Namespace UI.Wizards.Pages

Friend Class CCAppStep3
    Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overrides Function LoadPageData() As Boolean
        ' The base class result is returned unchanged.
        LoadPageData = MyBase.LoadPageData()

        ' Any other parent form gets only the base load.
        If TypeOf ParentForm Is IDataBoundForm Then
            With DirectCast(ParentForm, IDataBoundForm)

                .DBSource = "CCApp4Table"
                .DBKeyColumn = "cca4ID"
                .DBSearchColumn = "cca4AppID"

                ' bLoadingData is raised only while CCUtils.LoadData runs.
                bLoadingData = True
                CCUtils.LoadData(Me)
                bLoadingData = False

                FireRequiredFieldsChanged()
            End With
        End If

    End Function

End Class
End Namespace
