Option Strict On
Option Explicit On
Imports System.Text.RegularExpressions


Namespace CodeModules
Public Module InputValidation
    ' regular expressions used for text input validation
    ' regexr.com is a great debugger when you are creating new regexpressions
    ' some of these are stolen from ASP.Net's validator
    Public Const SSN_MATCH As String = "^\d{3}-\d{2}-\d{4}$"
    Public Const US_PHONE_MATCH As String = "^\D?(\d{3})\D?\D?(\d{3})\D?(\d{4})$"
    ''' <summary>
    ''' Accepts 12345, 12345-6789, 123456789, or six alternating letters and digits with no space,
    ''' such as A1B2C3.
    ''' </summary>
    Public Const US_ZIP_MATCH As String = "^(\d{5}-\d{4}|\d{5}|\d{9})$|^([a-zA-Z]\d[a-zA-Z]\d[a-zA-Z]\d)$"
    ' I'm using this email regexp but framework's Validator control uses:
    ' "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
    Public Const EMAIL_MATCH As String = "^\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$"
    ' FULL_URL_MATCH is if there is some http stuff required...
    Public Const FULL_URL_MATCH As String = "^(http|https|ftp)\://[a-zA-Z0-9\-\.]+\.[a-zA-Z]{2,3}(:[a-zA-Z0-9]*)?/?([a-zA-Z0-9\-\._\?\,\'/\\\+&%\$#\=~])*$"
    ' URL_MATCH needs custom validator checking pre-pend of http:// if not given by user...
    Public Const URL_MATCH As String = "[a-zA-Z0-9\-\.]+\.[a-zA-Z]{2,3}(:[a-zA-Z0-9]*)?/?([a-zA-Z0-9\-\._\?\,\'/\\\+&%\$#\=~])*$"

    ' validate Email address
    Public Function CheckEmailAddress(ByVal EmailAddress As String) As Boolean
        Return CheckEmailAddress(EmailAddress, False)
    End Function
    ' validate Email address
    Public Function CheckEmailAddress(ByVal EmailAddress As String, ByVal bAllowBlank As Boolean) As Boolean
        ' regex: match word characters followed by the at symbol,
        ' followed by word characters, a literal dot
        ' and more word characters.
        Dim bIsValid As Boolean = False
        ' With bAllowBlank, blank text (Nothing, "" or whitespace) passes as valid.
        If StringIsValid(EmailAddress, bAllowBlank) Then
            ' EMAIL_MATCH is anchored, so the whole text must be the address.
            bIsValid = Trim(EmailAddress) = "" OrElse Regex.IsMatch(EmailAddress, EMAIL_MATCH)
        End If
        Return bIsValid
    End Function
    Public Function CheckSSN(ByVal SSN As String) As Boolean
        Return CheckSSN(SSN, False)
    End Function
    ' validate SSN as ###-##-####
    Public Function CheckSSN(ByVal SSN As String, ByVal bAllowBlank As Boolean) As Boolean
        Dim bIsValid As Boolean = False
        If StringIsValid(SSN, bAllowBlank) Then
            ' SSN_MATCH is anchored, so "ID 123-45-6789 x" does not match.
            bIsValid = Trim(SSN) = "" OrElse Regex.IsMatch(SSN, SSN_MATCH)
        End If
        Return bIsValid
    End Function
    Public Function CheckDate(ByVal D As Date) As Boolean
        Return DateIsValid(D, False)
    End Function
    Public Function CheckDate(ByVal D As Date, ByVal bAllowFutureDates As Boolean) As Boolean
        Return DateIsValid(D, bAllowFutureDates)
    End Function
    ''' <summary>
    ''' Future birth dates are rejected.
    ''' </summary>
    Public Function CheckBirthDate(ByVal BirthDate As Date) As Boolean
        Return DateIsValid(BirthDate, False)
    End Function
    Public Function FormatSSN(ByVal SSN As String) As String
        ' returns SSN with format ###-##-####
        ' in case are missing three leading zeroes...
        Dim OriginalSSN As String = SSN
        ' Strips spaces and punctuation, but not letters. For example, "123 45 6789" becomes
        ' "123456789".
        Dim CleanSSN As String = StringCleanup(SSN, "- /\"".,<>{}[];:'!@#$%^&*()_+=|~`")
        Dim FormattedSSN As String
        ' Any other length comes back unchanged, including 8 digits that have lost a leading zero.
        If CleanSSN.Length = 9 Then
            ' only run it through the formattor if we have 9 digits in string...
            FormattedSSN = CleanSSN.Substring(0, 3) & "-" & CleanSSN.Substring(3, 2) & "-" & CleanSSN.Substring(5, 4)
            ' Nine characters that include a letter fail here, and the input is returned as given.
            If CheckSSN(FormattedSSN) Then
                ' and only accept the change if it is a valid SSN number
                OriginalSSN = FormattedSSN
            End If
        End If
        Return OriginalSSN
    End Function
    Public Function String2Integer(ByVal sNumericString As String) As Integer
        ' EX: Dim iAge as Integer = String2Integer(TxtAge.Text)
        ' Returns whole integer from string, else zero
        Dim iNum As Integer
        Try
            ' Decimals, thousands separators and out-of-range numbers all give 0. Because of that,
            ' 0 cannot be told apart from a failure.
            iNum = Integer.Parse(sNumericString)
        Catch ex As Exception
            iNum = 0
        End Try
        Return iNum
    End Function
    Public Function String2Date(ByVal sDateString As String) As Date
        ' EX: Dim d as Date = String2Date(TxtDateBox.Text)
        ' Returns Date, else a null date
        Dim D As Date
        Try
            ' Parsing follows the current culture. A failure gives CDate(Nothing), which is
            ' Date.MinValue, and DateIsValid rejects it.
            D = Date.Parse(sDateString)
        Catch ex As Exception
            D = CDate(Nothing)
        End Try
        Return D
    End Function
    Public Function StringCleanup(ByVal DirtyString As String) As String
        ' result is string with bad characters removed
        ' this is a basic filter that works with the encoded HTML output
        Return StringCleanup(DirtyString, "<>""'%;()&")
    End Function
    Public Function StringCleanup(ByVal DirtyString As String, ByVal BadCharacters As String) As String
        ' characters with a meaning inside a character class are escaped so each one is taken literally
        Dim ClassCharacters As String = Replace(Replace(Replace(Replace(BadCharacters, "\", "\\"), "]", "\]"), "-", "\-"), "^", "\^")
        ' With "-" as the bad character, the pattern is ([\-]), so only literal hyphens are
        ' removed.
        Dim r As New Regex("([" & ClassCharacters & "])")
        Return r.Replace(DirtyString, "")
    End Function
    Private Function StringIsValid(ByVal S As String) As Boolean
        ' In VB, comparing a String with Nothing is also true for "", so the empty string counts
        ' as invalid here.
        If S = Nothing Then
            Return False
        End If
        Return True
    End Function
    Private Function StringIsValid(ByVal S As String, ByVal bAllowBlank As Boolean) As Boolean
        Dim isValid As Boolean = bAllowBlank OrElse StringIsValid(S)
        If isValid AndAlso Not bAllowBlank AndAlso S.Trim = "" Then
            isValid = False
        End If
        Return isValid
    End Function
    Private Function DateIsValid(ByVal D As Date) As Boolean
        ' CDate(Nothing) is Date.MinValue, so both branches test the same value.
        If D = CDate(Nothing) Then
            Return False
        ElseIf D = Date.MinValue Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Function DateIsValid(ByVal D As Date, ByVal bAllowFutureDates As Boolean) As Boolean
        Dim isValid As Boolean = DateIsValid(D)
        ' Only the date part is compared, so any time today passes.
        If isValid AndAlso Not bAllowFutureDates AndAlso D.Date > Date.Today Then
            isValid = False
        End If
        Return isValid
    End Function
End Module
End Namespace
