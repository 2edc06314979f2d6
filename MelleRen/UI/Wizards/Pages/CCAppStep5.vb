' A wizard page that binds its parent form to the CCApp6Table record for the current application
' and loads it. It requires the old-processor fields only while the Yes option is selected. It
' also relabels the section title and merchant number to match the current/previous choice.
Option Strict On
Option Explicit On

Imports MelleRen.Data

Namespace UI.Wizards.Pages
Friend Class CCAppStep5
    Inherits BaseCCAppStep

    Public Sub New()
        InitializeComponent()


        ' Clearing then setting each radio button forces CheckedChanged to fire even if it was
        ' already checked, so the handlers set the initial required flags and labels.
        rbYes.Checked = False
        rbYes.Checked = True
        rbCurrent.Checked = False
        rbCurrent.Checked = True
    End Sub

#Region "Form Load"
    Public Overrides Function LoadPageData() As Boolean
        LoadPageData = MyBase.LoadPageData()

        If TypeOf Me.ParentForm Is IDataBoundForm Then
            With CType(Me.ParentForm, IDataBoundForm)
                .DBSource = "CCApp6Table"
                .DBKeyColumn = "cca6ID"
                .DBSearchColumn = "cca6AppID"

                ' Load our data in the silent mode
                Me.bLoadingData = True
                CCUtils.LoadData(Me)
                Me.bLoadingData = False

                ' Raised once after loading so listeners see the required state of the loaded
                ' values.
                Me.FireRequiredFieldsChanged()
            End With
		End If
    End Function
#End Region

#Region "Events"
	Private Sub rbYesNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbYes.CheckedChanged, rbNo.CheckedChanged
		contOldProc.Enabled = rbYes.Checked

        ' A field is required only while its container is enabled, i.e. while Yes is selected.
        txtAnnVol.Required = contOldProc.Enabled
        txtAvgTic.Required = contOldProc.Enabled
        txtProcNam.Required = contOldProc.Enabled
        txtReason.Required = contOldProc.Enabled

        Me.FireRequiredFieldsChanged()
	End Sub

	Private Sub rbCurrentPrev_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCurrent.CheckedChanged, rbPrevious.CheckedChanged
		Dim rb As RadioButton = CType(sender, RadioButton)
		' A button whose text is "Previous" yields "Previous Processing" and "Previous Merchant
		' #".
		SectionTitle2.Text = rb.Text & " Processing"
		txtMerNum.BuddyLabelText = rb.Text & " Merchant #"
	End Sub
#End Region

End Class
End Namespace
