' When the page loads, it points a data-bound parent form at a table with key and search columns,
' fills the page through CCUtils with a loading flag set, then refreshes the required-field state.
Imports MelleRen.Data
Imports MelleRen.UI

Namespace UI.Wizards.Pages
Friend Class CCAppStep1
    Inherits BaseCCAppStep

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    Public Overrides Function LoadPageData() As Boolean
        LoadPageData = MyBase.LoadPageData()

        ' With any other parent form, nothing is loaded and the base result is returned unchanged.
        If TypeOf Me.ParentForm Is IDataBoundForm Then
            'Set up the form data source and key
            With DirectCast(ParentForm, IDataBoundForm)
                .DBSource = "CCApp2Table"
                .DBKeyColumn = "cca2ID"
                .DBSearchColumn = "cca2AppID"

                bLoadingData = True
                CCUtils.LoadData(Me)
                bLoadingData = False

                ' This comes after loading so that the required-field check sees the loaded
                ' values.
                Me.FireRequiredFieldsChanged()


            End With
        End If
    End Function

    
End Class
End Namespace
