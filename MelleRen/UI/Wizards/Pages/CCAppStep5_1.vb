' A wizard page that, when loaded, points its parent data-bound form at a table with key and
' search columns and fills its controls through CCUtils while a loading flag is raised; it then
' keeps each card or cheque text box enabled only while its matching check box is ticked.
Imports MelleRen.UI.Controls
Imports MelleRen.Data

Namespace UI.Wizards.Pages
Friend Class CCAppStep5_1
	Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Public Overrides ReadOnly Property CanClickNext() As Boolean
        Get
            ' This page never blocks Next, whatever its fields hold.
            Return True
        End Get
    End Property

    Public Overrides Function LoadPageData() As Boolean
        LoadPageData = MyBase.LoadPageData()

        ' If the parent form is not an IDataBoundForm, nothing is loaded and only the base result
        ' is returned.
        If TypeOf Me.ParentForm Is IDataBoundForm Then
            'need to set the DBSource of the DataBusForm so Data Binding will work correctly
            Dim dataBusForm As IDataBoundForm = CType(Me.ParentForm, IDataBoundForm)
            dataBusForm.DBSource = "CCApp5_1Table"
            dataBusForm.DBKeyColumn = "cca5_1ID"
            dataBusForm.DBSearchColumn = "cca5_1AppID"

            Me.bLoadingData = True

            CCUtils.LoadData(Me)

            Me.bLoadingData = False


            ' This runs after loading so the text box states follow the loaded check box values.
            Enabled_TXTBox()

            'make a call to determine if the 'Next' button should be enabled
            Me.FireRequiredFieldsChanged()
        End If
    End Function

    ''' <summary>
    ''' Every click re-syncs all five text boxes, not just the one paired with the clicked box.
    ''' </summary>
    Private Sub cb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDiners.Click, cbAMX.Click, cbJCB.Click, cbCheque.Click, cbDiscover.Click
        Enabled_TXTBox()
    End Sub

    Private Sub Enabled_TXTBox()
        txtAMX.Enabled = cbAMX.Checked
        txtDiscover.Enabled = cbDiscover.Checked
        txtDiners.Enabled = cbDiners.Checked
        txtJCB.Enabled = cbJCB.Checked
        txtCheque.Enabled = cbCheque.Checked
    End Sub

End Class
End Namespace
