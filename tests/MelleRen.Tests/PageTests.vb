''' <summary>
''' Tests of the wizard's data pages after sign-in. They check that Next stays disabled until a
''' page's required fields are valid, and that saved fields are stored encrypted and read back in
''' clear text. Back reloads a page from its row, and a later Next updates that row in place. Cancel
''' asks whether to save: its answers stay on the form, leave without saving or save before closing.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' Decrypts the first cell of the query with "molar42", the password these tests sign in with.
    ''' </summary>
    Private Shared Function Plain(ByVal SQL As String) As String
        Return Romulan.DecryptTripleDES(CStr(Query(SQL).Rows(0)(0)), "molar42")
    End Function

    <Fact>
    Public Sub DataPages_GateNext_SaveEncrypted_AndLoadAgain()
        NewDataFolder()
        RunMain(Sub(F)
                    SignIn(F, "drlee", "molar42")
                    With Page(Of CCAppStep1)(F)
                        ' An empty data page keeps Next disabled.
                        Assert.False(F.cmdNext.Enabled)
                        .txtName.Text = "Lee Dental" : .txtPriCon.Text = "Ann Lee" : .txtAddr.Text = "1 Main St"
                        ' A four-digit zip fails the ZipCode format, so Next stays off until the
                        ' fifth digit is added.
                        .txtCity.Text = "Springfield" : .txtSta.Text = "IL" : .txtZip.Text = "6270"
                        .txtPho1.Text = "217-555-0100" : .txtFTIN.Text = "12-3456789"
                        Assert.False(F.cmdNext.Enabled)
                        .txtZip.Text = "62701"
                        Assert.True(F.cmdNext.Enabled)
                    End With
                    Click(F.cmdNext)
                    ' The stored business name is not the clear text.
                    Assert.NotEqual("Lee Dental", Query("SELECT cca2BusNam FROM CCApp2Table").Rows(0)(0))
                    ' Decrypting the stored name gives the typed text back.
                    Assert.Equal("Lee Dental", Plain("SELECT cca2BusNam FROM CCApp2Table WHERE cca2AppID=" & F.DBSearchValue))

                    FillOwnerAndBankPages(F)

                    With Page(Of CCAppStep5)(F)
                        Assert.False(F.cmdNext.Enabled)
                        ' Answering No disables the old-processor section, and choosing Previous
                        ' retitles it and its merchant-number label.
                        .rbNo.Checked = True
                        Assert.False(.contOldProc.Enabled)
                        .rbPrevious.Checked = True
                        Assert.Equal("Previous Processing", .SectionTitle2.TitleText)
                        Assert.Equal("Previous Merchant #", .lblMerNum.Text)
                        Assert.True(F.cmdNext.Enabled)
                    End With
                    Click(F.cmdNext)

                    With Page(Of CCAppStep5_1)(F)
                        ' The card number box is enabled only while its check box is ticked.
                        Assert.False(.txtAMX.Enabled)
                        Click(.cbAMX)
                        Assert.True(.txtAMX.Enabled)
                        .txtAMX.Text = "371449635398431"
                    End With
                    Click(F.cmdNext)

                    Dim S6 As CCAppStep6 = Page(Of CCAppStep6)(F)
                    Assert.Contains("Other", S6.cboOwnership.Items.Cast(Of Object).Select(Function(O) CStr(O)))
                    S6.txtYrsInBus.Text = "12" : S6.txtYrsCurOwn.Text = "5"
                    S6.cboOwnership.Text = "Other"
                    ' Choosing "Other" makes the description required, which holds Next until it
                    ' is filled.
                    Assert.True(S6.txtOthDesc.Required)
                    Assert.False(F.cmdNext.Enabled)
                    S6.txtOthDesc.Text = "Partnership"
                    Assert.True(F.cmdNext.Enabled)
                    Click(F.cmdNext)

                    ' Back loads the page again from its row; a change then updates that row.
                    S6.txtOthDesc.Text = ""
                    Click(F.cmdBack)
                    Assert.Same(S6, Current(F))
                    Assert.Equal("Partnership", S6.txtOthDesc.Text)
                    Assert.Equal("Other", S6.cboOwnership.Text)
                    S6.txtYrsInBus.Text = "13"
                    Click(F.cmdNext)
                    ' Still one row after the second Next, so the change updated the row instead
                    ' of inserting one.
                    Assert.Equal(1, Query("SELECT * FROM CCApp8Table").Rows.Count)
                    Assert.Equal("13", Plain("SELECT cca8YeaInBus FROM CCApp8Table"))

                    ' Next from the review page reaches the finish page, and Finish disposes the
                    ' wizard.
                    Click(F.cmdNext)
                    Assert.IsType(Of CCAppWizFinish)(Current(F))
                    Click(F.cmdFinish)
                    Assert.True(F.IsDisposed)
                End Sub)

        ' A new run signs in and finds the earlier answers decrypted on the pages.
        RunMain(Sub(F)
                    SignIn(F, "drlee", "molar42")
                    Assert.Equal("Lee Dental", Page(Of CCAppStep1)(F).txtName.Text)
                    Click(F.cmdNext)
                    Assert.Equal("123-45-6789", Page(Of CCAppStep3)(F).TextBox12.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub DataPages_ReportTheirLoad_AHiddenFieldDoesNotHoldNext()
        NewDataFolder()
        RunMain(Sub(F)
                    Click(F.cmdNext)
                    With Page(Of CCAppLogin)(F)
                        ' LoadPageData reports success on each data page, including the empty
                        ' login page on first use.
                        Assert.True(.LoadPageData())
                        .txtLoginName.Text = "drlee" : .txtPassword.Text = "molar42" : .txtPassword2.Text = "molar42" : .txtHint.Text = "x"
                    End With
                    Click(F.cmdNext)
                    With Page(Of CCAppStep1)(F)
                        Assert.True(.LoadPageData())
                        ' A hidden website field does not count against Next, and its text colour
                        ' is not changed.
                        .txtWebsite.Visible = False
                        .txtName.Text = "Lee Dental" : .txtPriCon.Text = "Ann Lee" : .txtAddr.Text = "1 Main St"
                        .txtCity.Text = "Springfield" : .txtSta.Text = "IL" : .txtZip.Text = "62701"
                        .txtPho1.Text = "217-555-0100" : .txtFTIN.Text = "12-3456789"
                        Assert.True(F.cmdNext.Enabled)
                        Assert.Equal(Drawing.Color.Black, .txtWebsite.ForeColor)
                    End With
                    Click(F.cmdNext)
                    Assert.True(Page(Of CCAppStep3)(F).LoadPageData())
                    FillOwnerAndBankPages(F)
                    Assert.True(Page(Of CCAppStep5)(F).LoadPageData())
                    ' Back from Step5 reloads Step4 from its saved row.
                    Click(F.cmdBack)
                    Assert.True(Page(Of CCAppStep4)(F).LoadPageData())
                    Assert.Equal("First Bank", Page(Of CCAppStep4)(F).TextBox14.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_AsksToSave_CancelStays_NoLeaves_YesSaves()
        NewDataFolder()
        RunMain(Sub(F)
                    SignIn(F, "drkim", "molar42")
                    Page(Of CCAppStep1)(F).txtName.Text = "Kim Ortho"
                    ' Cancel at the save question keeps the wizard open.
                    Answers.Enqueue(DialogResult.Cancel)
                    Click(F.cmdCancel)
                    Assert.Equal("Do you want to save the changes to this page?", Messages.Single())
                    Assert.True(F.Visible)
                    ' No closes the wizard without writing the page, so CCApp2Table stays empty.
                    Answers.Enqueue(DialogResult.No)
                    Click(F.cmdCancel)
                    Assert.True(F.IsDisposed)
                End Sub)
        Assert.Equal(0, Query("SELECT * FROM CCApp2Table").Rows.Count)
        RunMain(Sub(F)
                    SignIn(F, "drkim", "molar42")
                    Page(Of CCAppStep1)(F).txtName.Text = "Kim Ortho"
                    ' Yes saves the page before closing, and the row decrypts to the typed name.
                    Answers.Enqueue(DialogResult.Yes)
                    Click(F.cmdCancel)
                    Assert.True(F.IsDisposed)
                End Sub)
        Assert.Equal("Kim Ortho", Plain("SELECT cca2BusNam FROM CCApp2Table"))
    End Sub

End Class
