' A wizard page that, if its parent form supports data binding, points the form at CCApp5Table
' rows keyed by cca5ID and matched on cca5AppID, loads its fields, and then signals a
' required-fields change.
Option Strict On
Option Explicit On
 
Imports MelleRen.Data

Namespace UI.Wizards.Pages
Friend Class CCAppStep4
    Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Overrides Function LoadPageData() As Boolean
        ' The base result is returned unchanged; nothing below alters it, even when no binding
        ' happens.
        LoadPageData = MyBase.LoadPageData()

        If TypeOf Me.ParentForm Is IDataBoundForm Then
            With CType(Me.ParentForm, IDataBoundForm)
                .DBSource = "CCApp5Table"
                .DBKeyColumn = "cca5ID"
                .DBSearchColumn = "cca5AppID"
                ' The flag is raised only for the duration of CCUtils.LoadData.
                bLoadingData = True
                CCUtils.LoadData(Me)
                bLoadingData = False
                FireRequiredFieldsChanged()
            End With
        End If
    End Function

    Private Sub CCAppStep4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
End Namespace
