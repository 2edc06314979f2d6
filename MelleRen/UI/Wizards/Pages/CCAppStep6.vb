Namespace UI.Wizards.Pages
Friend Class CCAppStep6
    Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Overrides Function LoadPageData() As Boolean

        LoadPageData = MyBase.LoadPageData()

        'Grab all the reference data for other dropdown/checklistboxes on this page
        Load_OwnershipTypes()

        'Query this page's table and reload values
        If TypeOf Me.ParentForm Is MelleRen.Data.IDataBoundForm Then
            Dim frmParent As MelleRen.Data.IDataBoundForm = CType(Me.ParentForm, MelleRen.Data.IDataBoundForm)

            'Set up form variables
            frmParent.DBSource = "CCApp8Table"
            ' Rows are keyed by cca8ID and found by the application ID in cca8AppID.
            frmParent.DBKeyColumn = "cca8ID"
            frmParent.DBSearchColumn = "cca8AppID"

            'Actually load the data.
            bLoadingData = True
            ' Ownership types are filled in first so the dropdown has its items before saved
            ' values are applied.
            CCUtils.LoadData(Me)
            bLoadingData = False

            'Handle required fields
            FireRequiredFieldsChanged()

        End If

    End Function

    Private Sub Load_OwnershipTypes()
        CCUtils.OwnershipTypesToControl(cboOwnership)
    End Sub

    Private Sub cboOwnership_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOwnership.SelectedIndexChanged

        ' Exact, case-sensitive match on the displayed text. Any other choice disables the
        ' explanation box and drops its requirement, but text already typed there stays.
        If cboOwnership.Text = "Other" Then
            txtOthDesc.Enabled = True
            txtOthDesc.Required = True
        Else
            txtOthDesc.Enabled = False
            txtOthDesc.Required = False
        End If

    End Sub

    Private Sub CCAppStep6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
