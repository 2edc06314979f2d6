' Shows the wizard's closing message and prints the merchant application. Callers reset the entry
' list with ClearPrintFields, add entries with AddPrintField, then call PreviewApplication or
' PrintApplication. The print handlers share the position fields: pd_BeginPrint resets them, and
' each pd_PrintPage call draws as many entries as fit under category and sub-category headings.
' The page after the last entry holds the instructions, and it ends the document. WrapText breaks
' titles, values and instruction steps into lines that fit their widths.
Namespace UI.Wizards.Pages
Friend Class CCAppWizFinish
    Inherits BaseCCAppStep

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim strMessage As String
        strMessage = "Congratulations! You have just completed the SOLDAVIK merchant application." & vbCrLf & vbCrLf
        strMessage &= "Please follow the ""SOLDAVIK Application Instructions"" page provided on the print out."
        lblMessage.Text = strMessage

    End Sub

#Region "Support for previewing and printing the CCApp"

    ''' <summary>
    ''' Parallel arrays with one element per entry, so index i in every array describes the same
    ''' entry and all five must always grow together.
    ''' </summary>
    Private Structure CCAppPrintField
        Public FieldCat() As String
        Public FieldSubCat() As String
        Public FieldTitle() As String
        Public FieldValue() As String
        Public FieldDBField() As String
    End Structure

    Private PrintFields As CCAppPrintField
    ''' <summary>
    ''' Both the number of entries held and the index the next AddPrintField fills.
    ''' </summary>
    Private PrintFieldCount As Integer
    ' Where the print-out has got to: the next entry, the page number, and whether the
    ' instructions page is done.
    Private PrintNext As Integer
    Private PrintPageNo As Integer
    Private PrintInstructionsDone As Boolean

    Private Const PRINT_TITLE As String = "SOLDAVIK Merchant Application"
    Private Const INSTRUCTIONS_TITLE As String = "SOLDAVIK Application Instructions"

    ''' <summary>
    ''' Resets the count and empties the arrays so a new print-out holds no entries from an earlier
    ''' one.
    ''' </summary>
    Friend Sub ClearPrintFields()
        PrintFieldCount = 0
        PrintFields.FieldCat = New String() {}
        PrintFields.FieldSubCat = New String() {}
        PrintFields.FieldTitle = New String() {}
        PrintFields.FieldValue = New String() {}
        PrintFields.FieldDBField = New String() {}
    End Sub

    Friend Sub AddPrintField(ByVal Cat As String, ByVal SubCat As String, ByVal Title As String, _
                             ByVal Value As String, ByVal DBField As String)
        ' Each array grows by one to upper bound PrintFieldCount and keeps its earlier entries,
        ' e.g. with two entries held the arrays grow to indices 0 to 2 and the new entry lands at
        ' 2.
        ReDim Preserve PrintFields.FieldCat(PrintFieldCount)
        ReDim Preserve PrintFields.FieldSubCat(PrintFieldCount)
        ReDim Preserve PrintFields.FieldTitle(PrintFieldCount)
        ReDim Preserve PrintFields.FieldValue(PrintFieldCount)
        ReDim Preserve PrintFields.FieldDBField(PrintFieldCount)
        PrintFields.FieldCat(PrintFieldCount) = Cat
        PrintFields.FieldSubCat(PrintFieldCount) = SubCat
        PrintFields.FieldTitle(PrintFieldCount) = Title
        PrintFields.FieldValue(PrintFieldCount) = Value
        PrintFields.FieldDBField(PrintFieldCount) = DBField
        PrintFieldCount += 1
    End Sub

    ''' <summary>
    ''' The preview renders through the same print handlers, so pd_BeginPrint resets the position on
    ''' every run.
    ''' </summary>
    Friend Sub PreviewApplication(ByVal Owner As IWin32Window)
        ' Mono's preview leaves its own print controller on the document: keep the printer's.
        Dim Controller As System.Drawing.Printing.PrintController = pd.PrintController
        pd.DocumentName = PRINT_TITLE
        ppDialog.Document = pd
        ppDialog.ShowDialog(Owner)
        ' Restored after the dialog closes, so a later PrintApplication uses the saved controller.
        pd.PrintController = Controller
    End Sub

    ''' <summary>
    ''' Prints to the default printer.
    ''' </summary>
    Friend Sub PrintApplication()
        pd.DocumentName = PRINT_TITLE
        pd.Print()
    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pd.BeginPrint
        ' Without this reset, a print after a preview would start past the last entry and print
        ' only the instructions page.
        PrintNext = 0
        PrintPageNo = 0
        PrintInstructionsDone = False
    End Sub

    ''' <summary>
    ''' The application's fields by category and sub-category, as many pages as they need, then the
    ''' instructions page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        Dim G As Graphics = e.Graphics
        ' Drawn in points (the margins come in hundredths of an inch), line by line from a point:
        ' Mono's printing lays out text right only so.
        G.PageUnit = GraphicsUnit.Point
        ' Margins are in hundredths of an inch and a point is 1/72 inch, so the factor is 0.72,
        ' e.g. a 100 margin becomes 72 points.
        Dim R As New RectangleF(e.MarginBounds.Left * 0.72!, e.MarginBounds.Top * 0.72!, _
                                e.MarginBounds.Width * 0.72!, e.MarginBounds.Height * 0.72!)
        Dim fTitle As New Font("Verdana", 14.0!, FontStyle.Bold)
        Dim fCat As New Font("Verdana", 11.0!, FontStyle.Bold)
        Dim fSubCat As New Font("Verdana", 9.0!, FontStyle.Bold Or FontStyle.Italic)
        Dim fText As New Font("Verdana", 9.0!, FontStyle.Regular)
        Dim LineHeight As Single = fText.GetHeight(G) * 1.15!
        ' Titles take the left 40% of the width and values the rest, e.g. a 468-point width puts
        ' values at 187.2 points.
        Dim TitleWidth As Single = R.Width * 0.4!
        Dim Y As Single = R.Top

        PrintPageNo += 1
        ' Field pages come while entries remain. If there are no entries at all, the first page is
        ' the instructions page.
        If PrintNext < PrintFieldCount Then
            G.DrawString(PRINT_TITLE, fTitle, Brushes.Black, R.Left, Y)
            Y += fTitle.GetHeight(G) * 1.5!
            Dim PageTop As Single = Y
            Do While PrintNext < PrintFieldCount
                Dim i As Integer = PrintNext
                ' A page starts with its category and sub-category headings again.
                Dim bNewCat As Boolean = (Y = PageTop) OrElse PrintFields.FieldCat(i) <> PrintFields.FieldCat(i - 1)
                Dim bNewSubCat As Boolean = bNewCat OrElse PrintFields.FieldSubCat(i) <> PrintFields.FieldSubCat(i - 1)
                ' Titles are indented 20 points, and the extra 10 leaves a gap before the value
                ' column.
                Dim TitleLines() As String = WrapText(G, PrintFields.FieldTitle(i) & ":", fText, TitleWidth - 30)
                Dim Lines() As String = WrapText(G, PrintFields.FieldValue(i), fText, R.Width - TitleWidth)
                ' An entry is as tall as its longer column, e.g. 2 title lines and 3 value lines
                ' take 3 lines.
                Dim Needed As Single = Math.Max(TitleLines.Length, Lines.Length) * LineHeight
                If bNewCat Then Needed += fCat.GetHeight(G) * 1.5!
                If bNewSubCat Then Needed += fSubCat.GetHeight(G) * 1.3!
                ' An entry that does not fit waits for the next page, unless the page is still
                ' empty. There it is drawn anyway, so an oversized entry cannot hold printing back
                ' forever.
                If Y + Needed > R.Bottom AndAlso Y > PageTop Then
                    Exit Do
                End If
                If bNewCat Then
                    ' Half a heading of space above plus the heading itself makes the 1.5 heights
                    ' counted in Needed.
                    Y += fCat.GetHeight(G) * 0.5!
                    G.DrawString(PrintFields.FieldCat(i), fCat, Brushes.Black, R.Left, Y)
                    Y += fCat.GetHeight(G)
                End If
                If bNewSubCat Then
                    G.DrawString(PrintFields.FieldSubCat(i), fSubCat, Brushes.Black, R.Left + 10, Y)
                    Y += fSubCat.GetHeight(G) * 1.3!
                End If
                Dim iLine As Integer
                For iLine = 0 To Math.Max(TitleLines.Length, Lines.Length) - 1
                    If iLine < TitleLines.Length Then G.DrawString(TitleLines(iLine), fText, Brushes.Black, R.Left + 20, Y)
                    If iLine < Lines.Length Then G.DrawString(Lines(iLine), fText, Brushes.Black, R.Left + TitleWidth, Y)
                    Y += LineHeight
                Next iLine
                ' Advances only after drawing, so a deferred entry is drawn on the next page with
                ' its headings.
                PrintNext += 1
            Loop
        Else
            PrintInstructions(G, R, fTitle, fText)
            PrintInstructionsDone = True
        End If
        ' The page number sits one line below the bottom margin.
        G.DrawString("Page " & PrintPageNo, fText, Brushes.Black, R.Left, R.Bottom + LineHeight)
        ' The instructions page is the last page.
        e.HasMorePages = Not PrintInstructionsDone

        ' The fonts are created for each page, so they are released here at its end.
        fTitle.Dispose() : fCat.Dispose() : fSubCat.Dispose() : fText.Dispose()
    End Sub

    ''' <summary>
    ''' What the merchant does with the print-out, from what the wizard's pages ask for.
    ''' </summary>
    Private Sub PrintInstructions(ByVal G As Graphics, ByVal R As RectangleF, ByVal fTitle As Font, ByVal fText As Font)
        ' The empty step prints as a blank gap before the signature line.
        Dim Steps() As String = { _
            "1. Check every entry on the preceding pages of this print-out. To correct one, run the application wizard again, change the page and print the application again.", _
            "2. The individual named under ""Owner Information"" signs and dates the application below.", _
            "3. Attach an imprinted, encoded voided check or a Verification of Account letter from the bank named under ""Company Bank Account Information"".", _
            "4. Send the signed application with its attachment to SOLDAVIK.", _
            "", _
            "Signature: _______________________________        Date: ______________"}
        Dim Y As Single = R.Top
        Dim LineHeight As Single = fText.GetHeight(G) * 1.15!
        Dim S, Line As String

        G.DrawString(INSTRUCTIONS_TITLE, fTitle, Brushes.Black, R.Left, Y)
        Y += fTitle.GetHeight(G) * 2
        For Each S In Steps
            For Each Line In WrapText(G, S, fText, R.Width)
                G.DrawString(Line, fText, Brushes.Black, R.Left, Y)
                Y += LineHeight
            Next
            ' An extra blank line separates the steps.
            Y += LineHeight
        Next
    End Sub

    ''' <summary>
    ''' The text broken at spaces into lines no wider than Width; a longer word keeps a line of its own.
    ''' </summary>
    Private Function WrapText(ByVal G As Graphics, ByVal Text As String, ByVal F As Font, ByVal Width As Single) As String()
        Dim Lines As New List(Of String)
        Dim Line As String = ""
        Dim Word As String
        ' Splitting on single spaces turns runs of spaces into empty words, which are joined back
        ' with their spaces.
        For Each Word In Text.Split(" "c)
            ' A break is made only when the line already holds text, so a word wider than Width
            ' still takes a line of its own.
            If Line <> "" AndAlso G.MeasureString(Line & " " & Word, F).Width > Width Then
                Lines.Add(Line)
                Line = Word
            ElseIf Line = "" Then
                Line = Word
            Else
                Line &= " " & Word
            End If
        Next
        ' The last line is always added, so empty text yields one empty line and the result is
        ' never empty.
        Lines.Add(Line)
        Return Lines.ToArray()
    End Function

#End Region

End Class
End Namespace
