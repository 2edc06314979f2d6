Imports System.Drawing.Printing
Imports MelleRen.Data

''' <summary>
''' The review page after the data pages, the print preview, and the print-out on the machine's
''' default printer (CUPS-PDF, which writes the print to ~/PDF).
''' </summary>
Public Class PrintTests

    ''' <summary>
    ''' Signs in and fills the data pages, Next on each; with no additional card the application has
    ''' no CCApp5_1Table row. Returns what each bound control shows, by database field.
    ''' </summary>
    Private Shared Function FillDataPages(ByVal F As frmCCWizard, ByVal bAdditionalCard As Boolean) As Dictionary(Of String, String)
        ' Maps each bound database field to the text or Yes/No its control shows, collected before
        ' the last Next.
        Dim Shown As New Dictionary(Of String, String)
        SignIn(F, "drlee", "molar42")
        With Page(Of CCAppStep1)(F)
            .txtName.Text = "Lee Dental" : .txtPriCon.Text = "Ann Lee" : .txtAddr.Text = "1 Main St" : .txtCity.Text = "Springfield"
            .txtSta.Text = "IL" : .txtZip.Text = "62701" : .txtPho1.Text = "217-555-0100" : .txtFTIN.Text = "12-3456789"
        End With
        Click(F.cmdNext)
        FillOwnerAndBankPages(F)
        With Page(Of CCAppStep5)(F)
            .txtAnnVol.Text = "250000" : .txtAvgTic.Text = "120" : .txtProcNam.Text = "CardCo" : .txtMerNum.Text = "998877"
            .txtReason.Text = "Lower fees"
        End With
        Click(F.cmdNext)
        ' Without a card, Step5_1 is passed with nothing ticked, so no CCApp5_1Table row is
        ' written.
        If bAdditionalCard Then
            With Page(Of CCAppStep5_1)(F)
                Click(.cbAMX)
                .txtAMX.Text = "371449635398431"
            End With
        End If
        Click(F.cmdNext)
        With Page(Of CCAppStep6)(F)
            .txtYrsInBus.Text = "12" : .txtYrsCurOwn.Text = "5" : .cboOwnership.Text = "Other" : .txtOthDesc.Text = "Partnership"
        End With
        ' Every data page except the login page is collected, since the review lists only
        ' application fields.
        For Each P As BaseWizardPage In F.Pages
            If TypeOf P Is BaseCCAppStep AndAlso Not TypeOf P Is CCAppLogin Then Collect(P, Shown)
        Next
        ' Next from Step6 saves that page and opens the review page.
        Click(F.cmdNext)
        Return Shown
    End Function

    Private Shared Sub Collect(ByVal Parent As Control, ByVal Shown As Dictionary(Of String, String))
        For Each C As Control In Parent.Controls
            ' Only data-bound controls with a column name are collected.
            If TypeOf C Is IDataBoundObject AndAlso CType(C, IDataBoundObject).DBCColumn <> "" Then
                ' Check and radio buttons are shown as Yes or No from their Checked state; every
                ' other control uses its Text.
                Shown(CType(C, IDataBoundObject).DBCColumn) = If(TypeOf C Is ButtonBase, If(CBool(CObj(C).Checked), "Yes", "No"), C.Text)
            End If
            ' Fields sit inside nested panels, so each child is searched too.
            Collect(C, Shown)
        Next
    End Sub

    Private Shared Function Listed(ByVal R As CCAppWizPrint) As Dictionary(Of String, String)
        ' Each review row's Tag holds the column name and its third column the value; ToDictionary
        ' needs every tag to be unique.
        Return R.lvwReview.Items.Cast(Of ListViewItem).ToDictionary(Function(I) CStr(I.Tag), Function(I) I.SubItems(2).Text)
    End Function

    ''' <summary>
    ''' Clicks Print and returns the text of the PDF that CUPS-PDF writes for it.
    ''' </summary>
    Private Shared Function PrintToPdf(ByVal R As CCAppWizPrint) As String
        Dim Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' PDFs already in the folder are remembered, so an older print-out is never read as the
        ' new one.
        Dim Before As New HashSet(Of String)(If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf"), New String() {}))
        Click(R.btnPrint)
        ' Polls every half second for up to 60 seconds, because the print-out is written by a
        ' separate service.
        Dim Limit As Date = Now.AddSeconds(60)
        Do While Now < Limit
            Threading.Thread.Sleep(500)
            For Each Pdf As String In If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf"), New String() {})
                If Before.Contains(Pdf) Then Continue For
                ' pdftotext with "-" writes the extracted text to standard output.
                Dim P As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim Text As String = P.StandardOutput.ReadToEnd()
                P.WaitForExit()
                ' A file that is still being written may fail or lack the instructions heading, so
                ' it is tried again on the next pass.
                If P.ExitCode = 0 AndAlso Text.Contains("SOLDAVIK Application Instructions") Then Return Text
            Next
        Loop
        Throw New TimeoutException("no print-out in " & Folder)
    End Function

    <Fact>
    Public Sub Review_ListsEverySavedField_InClearText()
        NewDataFolder()
        RunMain(Sub(F)
                    Dim Shown As Dictionary(Of String, String) = FillDataPages(F, True)
                    Dim R As CCAppWizPrint = Page(Of CCAppWizPrint)(F)
                    Assert.Same(R, Current(F))
                    ' The database holds the ciphertext while the review below shows clear text.
                    Assert.NotEqual("Lee Dental", Query("SELECT cca2BusNam FROM CCApp2Table").Rows(0)(0))
                    ' Both dictionaries are sorted by key so they compare entry by entry.
                    Assert.Equal(Shown.OrderBy(Function(KV) KV.Key), Listed(R).OrderBy(Function(KV) KV.Key))
                    Assert.Equal("371449635398431", Listed(R)("cca5_1AmeExpNum"))
                End Sub)
    End Sub

    <Fact>
    Public Sub Preview_ShowsThePages_Print_WritesThePdf()
        NewDataFolder()
        RunMain(Sub(F)
                    FillDataPages(F, True)
                    Dim R As CCAppWizPrint = Page(Of CCAppWizPrint)(F)
                    Dim Doc As PrintDocument = Page(Of CCAppWizFinish)(F).pd
                    Dim Pages As Integer = 0, Done As Boolean = False
                    Dim Shown As Form = Nothing
                    ' Counts printed pages and notes when printing has ended, for the timer below.
                    AddHandler Doc.PrintPage, Sub(s, e) Pages += 1
                    AddHandler Doc.EndPrint, Sub(s, e) Done = True
                    Dim T As New Timer With {.Interval = 100}
                    ' The timer finds the visible preview and closes it only after EndPrint, so
                    ' the preview has rendered every page.
                    AddHandler T.Tick, Sub()
                                           Shown = Application.OpenForms.OfType(Of MelleRen.UI.Dialogs.WELROVOPrintPreviewDialog).FirstOrDefault(Function(D) D.Visible)
                                           If Shown IsNot Nothing AndAlso Done Then T.Stop() : Shown.Close()
                                       End Sub
                    T.Start()
                    ' Click returns once the timer has closed the preview.
                    Click(R.btnPreview)
                    T.Dispose()
                    Assert.NotNull(Shown)
                    ' The fields' pages, then the instructions page.
                    Assert.True(Pages >= 2, Pages & " pages")

                    Dim Text As String = PrintToPdf(R)
                    ' One value from each data page, the card number included, must appear in the
                    ' PDF text.
                    For Each V As String In {"Lee Dental", "123-45-6789", "071000013", "371449635398431", "Partnership"}
                        Assert.Contains(V, Text)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub NoAdditionalCardsRow_StillReviewsAndPrints()
        NewDataFolder()
        RunMain(Sub(F)
                    FillDataPages(F, False)
                    Assert.Equal(0, Query("SELECT * FROM CCApp5_1Table").Rows.Count)
                    Dim R As CCAppWizPrint = Page(Of CCAppWizPrint)(F)
                    Assert.Equal("Lee Dental", Listed(R)("cca2BusNam"))
                    ' A card column with no row is still listed, with an empty value.
                    Assert.Equal("", Listed(R)("cca5_1AmeExp"))
                    Assert.Contains("Lee Dental", PrintToPdf(R))
                End Sub)
    End Sub

End Class
