''' <summary>
''' Unit tests for the formatted text boxes. One test takes a FormattedTextBox through its
''' required-field and minimum-length rules, then sets each format type in turn and checks one text
''' that passes IsValid and one that fails. The other test feeds SecureTextBox empty-like values,
''' then shows that setting CypherKey turns DBCDataValue into a triple-DES ciphertext, and that
''' writing that ciphertext back restores the plain text.
''' </summary>
Public Class FormattedControlTests

    <Fact>
    Public Sub FormattedTextBox_ChecksRequiredLengthAndEachFormat()
        Dim L As New Label
        Dim T As New FormattedTextBox With {.BuddyLabel = L, .BuddyLabelText = "Login Name", .Required = True, .MinimumLength = 4}
        Assert.Equal("* Login Name", L.Text)
        Assert.Equal("This is a required field. It cannot be left blank.", T.FormatErrorText)
        ' "abc" has three characters, so it fails the minimum length of 4 even before any format
        ' check.
        T.Text = "abc"
        Assert.False(T.IsValid)
        T.Required = False
        ' With Required off, empty text passes even though MinimumLength is still 4, and the label
        ' loses its "* " mark.
        T.Text = ""
        Assert.Equal("Login Name", L.Text)
        Assert.True(T.IsValid)
        ' Zero length lets the short failing samples such as "I1" fail on their format alone
        ' rather than on length.
        T.MinimumLength = 0
        ' Each tuple holds a format, a text it accepts and a text it rejects; for DateValue,
        ' 2024-02-29 is a real leap day and 2023-02-29 is not.
        For Each C In {Tuple.Create(FormatTypes.PhoneNumber, "(217) 555-0100", "555-0100"),
                       Tuple.Create(FormatTypes.SocialSecurityNumber, "123-45-6789", "123456789"),
                       Tuple.Create(FormatTypes.ZipCode, "62701-1234", "6270"),
                       Tuple.Create(FormatTypes.EmailAddress, "dr@example.com", "dr.example.com"),
                       Tuple.Create(FormatTypes.URL, "www.example.com", "example"),
                       Tuple.Create(FormatTypes.State, "IL", "I1"),
                       Tuple.Create(FormatTypes.IntegerValue, "1,200", "12.5"),
                       Tuple.Create(FormatTypes.CurrencyValue, "1,200.50", "12a"),
                       Tuple.Create(FormatTypes.NumericAccountNumber, "0012345", "0012-345"),
                       Tuple.Create(FormatTypes.DateValue, "2024-02-29", "2023-02-29")}
            T.Format = C.Item1
            T.Text = C.Item2
            Assert.True(T.IsValid, C.Item2)
            T.Text = C.Item3
            Assert.False(T.IsValid, C.Item3)
        Next
    End Sub

    <Fact>
    Public Sub SecureTextBox_StoresCipherTextWithAKey_TypedPlainWithout()
        Dim T As New SecureTextBox With {.Format = FormatTypes.IntegerValue}
        ' An empty string, zero and DBNull each leave Text empty and read back as DBNull, as the
        ' two asserts after the loop check.
        For Each V In {CObj(""), CObj(0), DBNull.Value}
            T.DBCDataValue = V
        Next
        Assert.Equal("", T.Text)
        Assert.Equal(DBNull.Value, T.DBCDataValue)
        T.Text = "12"
        ' Without a key the IntegerValue format gives back a typed integer rather than the text.
        Assert.Equal(12, T.DBCDataValue)
        T.CypherKey = "molar42"
        ' Once a key is set, the same field reads back as a ciphertext string.
        Dim Cipher As String = CStr(T.DBCDataValue)
        Assert.Equal("12", Romulan.DecryptTripleDES(Cipher, "molar42"))
        T.Text = ""
        ' Writing the ciphertext back is decrypted with the key into the plain text.
        T.DBCDataValue = Cipher
        Assert.Equal("12", T.Text)
    End Sub

End Class
