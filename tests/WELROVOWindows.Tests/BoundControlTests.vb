''' <summary>
''' Sets DBCDataValue on each data-bound control and checks what the control then shows and hands
''' back. Text boxes clip to MaxLength both ways and show DBNull as empty text. Labels and link
''' labels show the value as text, and the rich text box takes RTF in and gives RTF back. The check
''' box and radio button accept string and numeric true values. The combo and list boxes select the
''' item whose value or text matches.
''' </summary>
Public Class BoundControlTests

    <Fact>
    Public Sub ControlsCarryColumnValuesAsTheirCommentsSay()
        Dim Txt As New DataBoundTextBox With {.MaxLength = 5}
        Txt.DBCDataValue = "Abcdefgh"
        Assert.Equal("Abcde", Txt.Text)
        Txt.DBCDataValue = DBNull.Value
        Assert.Equal("", Txt.Text)
        Txt.Text = "123456789"
        Assert.Equal("12345", Txt.DBCDataValue)

        Dim Lbl As New DataBoundLabel
        Lbl.DBCDataValue = 12
        Assert.Equal("12", Lbl.DBCDisplayValue)
        Dim Lnk As New DataBoundLinkLabel
        Lnk.DBCDataValue = "www.example.com"
        Assert.Equal("www.example.com", Lnk.DBCDisplayValue)

        Dim Rtf As New DataBoundRichTextBox
        Rtf.DBCDataValue = "{\rtf1\ansi Hello}"
        Assert.Equal("Hello", Rtf.Text.Trim())
        Assert.StartsWith("{\rtf", CStr(Rtf.DBCDataValue))

        Dim Chk As New DataBoundCheckBox
        Chk.DBCDataValue = "True"
        Assert.True(Chk.Checked)
        Dim Opt As New DataBoundRadioButton
        Opt.DBCDataValue = 1
        Assert.True(CBool(Opt.DBCDataValue))

        Dim Cbo As New DataBoundComboBox
        For Each Item As WELROVOListItem In {New WELROVOListItem("01 - Self", 1), New WELROVOListItem("02 - Spouse", 2)}
            ' Each item records the position Items.Add returned.
            Item.ListIndex = Cbo.Items.Add(Item)
        Next
        Cbo.DBCDataValue = 2
        Assert.Equal(1, Cbo.SelectedIndex)
        Assert.Equal(2, Cbo.DBCDataValue)
        Assert.Equal("02 - Spouse", Cbo.DBCDisplayValue)
        ' Setting the display text selects the matching item, so its value 1 comes back.
        Cbo.DBCDisplayValue = "01 - Self"
        Assert.Equal(1, Cbo.DBCDataValue)
        ' A value that matches no item clears the selection to -1.
        Cbo.DBCDataValue = 99
        Assert.Equal(-1, Cbo.SelectedIndex)

        Dim Lst As New DataBoundListBox
        Lst.Items.Add("Cash") : Lst.Items.Add("Check")
        Lst.DBCDataValue = "Check"
        Assert.Equal(1, Lst.SelectedIndex)
        Assert.Equal("Check", Lst.DBCDataValue)
    End Sub

End Class
