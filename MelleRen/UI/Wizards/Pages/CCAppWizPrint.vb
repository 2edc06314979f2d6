Imports System.Data.OleDb

Namespace UI.Wizards.Pages
''' <summary>
''' The review page: lists every field the data pages saved for the current application, in clear
''' text, and previews or prints the application through the Finish page.
''' </summary>
Friend Class CCAppWizPrint
    Inherits BaseCCAppStep

    ''' <summary>
    ''' Category (the page title), sub-category (the section title), field title, database field and
    ''' how the field is stored: S encrypted text (SecureTextBox), T plain text, B Yes/No.
    ''' </summary>
    Private Shared ReadOnly ReviewFields()() As String = { _
        New String() {"Merchant Business Information", "General", "Business Name", "cca2BusNam", "S"}, _
        New String() {"Merchant Business Information", "General", "Website", "cca2WebSit", "S"}, _
        New String() {"Merchant Business Information", "General", "Federal Tax ID", "cca2FedTaxID", "S"}, _
        New String() {"Merchant Business Information", "General", "Primary Contact", "cca2ConNam", "S"}, _
        New String() {"Merchant Business Information", "Contact", "P.O. Box", "cca2POBox", "S"}, _
        New String() {"Merchant Business Information", "Contact", "Address", "cca2Add1", "S"}, _
        New String() {"Merchant Business Information", "Contact", "City", "cca2Cit", "S"}, _
        New String() {"Merchant Business Information", "Contact", "State", "cca2Sta", "S"}, _
        New String() {"Merchant Business Information", "Contact", "Zip", "cca2Zip", "S"}, _
        New String() {"Merchant Business Information", "Contact", "Primary Phone", "cca2PriPho", "S"}, _
        New String() {"Merchant Business Information", "Contact", "Alternate Phone", "cca2AltPho", "S"}, _
        New String() {"Merchant Business Information", "Contact", "Fax", "cca2Fax", "S"}, _
        New String() {"Merchant Business Information", "Contact", "e-Mail Address", "cca2EmaAdd", "S"}, _
        New String() {"Owner Information", "General", "Last Name", "cca4LasNam", "S"}, _
        New String() {"Owner Information", "General", "First Name MI", "cca4FirNam", "S"}, _
        New String() {"Owner Information", "General", "Title", "cca4Ttl", "S"}, _
        New String() {"Owner Information", "General", "Owner", "cca4Owner", "B"}, _
        New String() {"Owner Information", "General", "Officer", "cca4Officer", "B"}, _
        New String() {"Owner Information", "General", "Social Security #", "cca4SSN", "S"}, _
        New String() {"Owner Information", "Home Contact", "Home Address", "cca4HomAdd1", "S"}, _
        New String() {"Owner Information", "Home Contact", "City", "cca4Cit", "S"}, _
        New String() {"Owner Information", "Home Contact", "State", "cca4Sta", "S"}, _
        New String() {"Owner Information", "Home Contact", "Zip", "cca4Zip", "S"}, _
        New String() {"Owner Information", "Home Contact", "Home Phone", "cca4HomPho", "S"}, _
        New String() {"Owner Information", "Home Contact", "e-mail", "cca4EmaAdd", "S"}, _
        New String() {"Company Bank Account Information", "General", "Bank Name", "cca5FinIns", "S"}, _
        New String() {"Company Bank Account Information", "General", "Contact", "cca5ConNam", "S"}, _
        New String() {"Company Bank Account Information", "General", "Phone Number", "cca5Pho", "S"}, _
        New String() {"Company Bank Account Information", "General", "Address", "cca5Add1", "S"}, _
        New String() {"Company Bank Account Information", "General", "City", "cca5Cit", "S"}, _
        New String() {"Company Bank Account Information", "General", "State", "cca5Sta", "S"}, _
        New String() {"Company Bank Account Information", "General", "Zip", "cca5Zip", "S"}, _
        New String() {"Company Bank Account Information", "Account Information", "Transit/ABA #", "cca5TraABA", "S"}, _
        New String() {"Company Bank Account Information", "Account Information", "Account #", "cca5AccNum", "S"}, _
        New String() {"Certification of merchant's card processing activity", "General", "Previously processed MasterCard / VISA - Yes", "cca6PreMerAccYes", "B"}, _
        New String() {"Certification of merchant's card processing activity", "General", "Previously processed MasterCard / VISA - No", "cca6PreMerAccNo", "B"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Current", "cca6CurPro", "B"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Previous", "cca6PrePro", "B"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Bankcard Processor Name", "cca6ProNam", "S"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Merchant #", "cca6MerNum", "S"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Average Ticket", "cca6AveTic", "S"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Total Annual Volume", "cca6AnnVol", "S"}, _
        New String() {"Certification of merchant's card processing activity", "Processing", "Reason for changing processors", "cca6ReaCha", "S"}, _
        New String() {"Additional Services", "General", "American Express", "cca5_1AmeExp", "B"}, _
        New String() {"Additional Services", "General", "American Express Account #", "cca5_1AmeExpNum", "S"}, _
        New String() {"Additional Services", "General", "Discover Card", "cca5_1Dis", "B"}, _
        New String() {"Additional Services", "General", "Discover Card Account #", "cca5_1DisNum", "S"}, _
        New String() {"Additional Services", "General", "Diners Club", "cca5_1DinClu", "B"}, _
        New String() {"Additional Services", "General", "Diners Club Account #", "cca5_1DinCluNum", "S"}, _
        New String() {"Additional Services", "General", "JCB Card", "cca5_1JCB", "B"}, _
        New String() {"Additional Services", "General", "JCB Card Account #", "cca5_1JCBNum", "S"}, _
        New String() {"Additional Services", "General", "Check Service (Identify)", "cca5_1CheVer", "B"}, _
        New String() {"Additional Services", "General", "Check Service Account #", "cca5_1CheVerNum", "S"}, _
        New String() {"Certification of Merchant's Business", "General", "Years in Business", "cca8YeaInBus", "S"}, _
        New String() {"Certification of Merchant's Business", "General", "Years under Current Ownership", "cca8YeaCurOwn", "S"}, _
        New String() {"Certification of Merchant's Business", "General", "Form of Ownership", "cca8ForOwn", "T"}, _
        New String() {"Certification of Merchant's Business", "General", "If other, please explain", "cca8ForOwnOth", "S"}}

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Gets the application ID and key like every page, then reads the whole application.
    ''' </summary>
    Public Overrides Function LoadPageData() As Boolean
        ' LoadPageData of the base class runs before LoadReview, because ReadField decrypts with
        ' EncryptionKey. Only the base result is returned, so a review that lists nothing still
        ' counts as a normal load.
        Dim bReturn As Boolean = MyBase.LoadPageData()
        LoadReview()
        Return bReturn
    End Function

    ''' <summary>
    ''' One row per field; the Tag of each row is its database field. An application the joins do
    ''' not find (a data page never saved) lists nothing.
    ''' </summary>
    Private Sub LoadReview()
        Dim DR As OleDbDataReader
        Dim iField As Integer

        ' BeginUpdate holds repainting until the whole list is built. EndUpdate sits in the
        ' Finally block, so the list still repaints if a read throws partway.
        lvwReview.BeginUpdate()
        ' The list is cleared first because each call to LoadPageData rebuilds it. Without the
        ' clear, every visit to the page would add the rows again.
        lvwReview.Items.Clear()
        ' The reader is obtained before the Try, so the Finally block only closes a reader that
        ' was actually returned.
        DR = CCUtils.GetApplicationData(Me)
        Try
            ' Only the first row is read. If there is no row, the list stays empty, and
            ' PreparePrint then hands no fields to the Finish page.
            If DR.Read() Then
                ' One row is added for each ReviewFields entry, in order. PreparePrint relies on
                ' item iField of the list matching ReviewFields(iField), so entries must never be
                ' skipped or reordered here.
                For iField = 0 To ReviewFields.Length - 1
                    ' The first column joins category and sub-category, for example "Owner
                    ' Information - Home Contact".
                    Dim Item As New ListViewItem(ReviewFields(iField)(0) & " - " & ReviewFields(iField)(1))
                    Item.SubItems.Add(ReviewFields(iField)(2))
                    ' The third column holds the stored value, converted by the kind letter in the
                    ' fifth column of ReviewFields.
                    Item.SubItems.Add(ReadField(DR, ReviewFields(iField)(3), ReviewFields(iField)(4)))
                    ' The Tag carries the database field name on to AddPrintField in PreparePrint.
                    Item.Tag = ReviewFields(iField)(3)
                    lvwReview.Items.Add(Item)
                Next iField
            End If
        Finally
            ' The reader closes the shared connection with it.
            DR.Close()
            lvwReview.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Encrypted text is read back with the page's key, as SecureTextBox does (text that does not
    ''' decrypt stays as it is); a field of the LEFT JOINed CCApp5_1Table is DBNull when the
    ''' application has no such row.
    ''' </summary>
    Private Function ReadField(ByVal DR As OleDbDataReader, ByVal DBField As String, ByVal Kind As String) As String
        ' Looking up a column name that is not in the reader's result throws. Each database field
        ' in ReviewFields must therefore be a column returned by GetApplicationData.
        Dim Value As Object = DR.Item(DBField)
        ' A missing value shows as blank, even for a Yes/No field. The user can then tell an
        ' unsaved page from an answer of No.
        If Value Is Nothing OrElse IsDBNull(Value) Then
            Return ""
        End If
        Select Case Kind
            Case "B"
                ' For example, a stored True in cca4Owner is shown as "Yes".
                If CBool(Value) Then Return "Yes" Else Return "No"
            Case "S"
                ' Without a key there is nothing to decrypt with, so the stored text is shown as
                ' it is.
                If EncryptionKey Is Nothing OrElse EncryptionKey = "" Then
                    Return CStr(Value)
                End If
                ' A result of Nothing means the text did not decrypt, so the stored text is shown
                ' unchanged instead.
                Dim Clear As String = Romulan.DecryptTripleDES(CStr(Value), EncryptionKey)
                If Clear Is Nothing Then Return CStr(Value) Else Return Clear
            Case Else
                ' Kind "T", and any other letter, is shown as plain text.
                Return CStr(Value)
        End Select
    End Function

#Region " Preview and Print "

    ''' <summary>
    ''' The wizard's Finish page holds the print document and the preview window.
    ''' </summary>
    Private Function FinishPage() As CCAppWizFinish
        ' This page must be hosted in frmCCWizard, because the search goes through that form's
        ' Pages collection.
        Dim Wizard As frmCCWizard = CType(Me.ParentForm, frmCCWizard)
        Dim iPage As Integer
        ' The first CCAppWizFinish in page order is returned.
        For iPage = 0 To Wizard.Pages.Count - 1
            If TypeOf Wizard.Pages(iPage) Is CCAppWizFinish Then
                Return CType(Wizard.Pages(iPage), CCAppWizFinish)
            End If
        Next iPage
        ' PreparePrint uses this result without a check, so Preview and Print need a Finish page
        ' in the wizard.
        Return Nothing
    End Function

    ''' <summary>
    ''' Hands the listed fields to the Finish page's print-out.
    ''' </summary>
    Private Function PreparePrint() As CCAppWizFinish
        Dim Finish As CCAppWizFinish = FinishPage()
        Dim iField As Integer

        ' The earlier print fields are cleared first, so clicking Preview or Print again does not
        ' add the fields a second time.
        Finish.ClearPrintFields()
        ' This walks the list rather than ReviewFields. When no row was found, nothing is handed
        ' to the Finish page.
        For iField = 0 To lvwReview.Items.Count - 1
            With lvwReview.Items(iField)
                ' The arguments are category and sub-category from ReviewFields, then the field
                ' title and display value from the list row, then the database field from its Tag.
                Finish.AddPrintField(ReviewFields(iField)(0), ReviewFields(iField)(1), .SubItems(1).Text, _
                                     .SubItems(2).Text, CStr(.Tag))
            End With
        Next iField
        Return Finish
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The preview is shown with this page's parent form as its owner.
        PreparePrint().PreviewApplication(Me.ParentForm)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PreparePrint().PrintApplication()
    End Sub

#End Region

End Class
End Namespace
