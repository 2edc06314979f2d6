Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports WELROVO.CodeModules

Namespace UI.Controls

''' <summary>
''' A data-bound text box checked against a FormatTypes value with the rules of
''' InputValidation. Number formats (Currency, DecimalValue, IntegerValue) carry a number as their
''' data value and a date format a Date; an empty box gives Nothing.
''' </summary>
Public Class FormattedTextBox
    Inherits DataBoundTextBox
    Implements IFormattedControl

    ''' <summary>
    ''' Backing fields for the designer properties; _Format defaults to None, which skips every
    ''' format check.
    ''' </summary>
    Private _BuddyLabel As Label
    Private _BuddyLabelText As String = ""
    Private _Format As FormatTypes = FormatTypes.None
    Private _Required As Boolean
    Private _MinimumLength As Integer

    <Category("Validation"), DefaultValue(GetType(Label), Nothing), Description("The label that names this field")> _
    Public Property BuddyLabel() As Label Implements IFormattedControl.BuddyLabel
        Get
            Return _BuddyLabel
        End Get
        Set(ByVal Value As Label)
            _BuddyLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' The field's name in messages; also the buddy label's text.
    ''' </summary>
    <Category("Validation"), DefaultValue(""), Description("The name of this field")> _
    Public Property BuddyLabelText() As String Implements IFormattedControl.BuddyLabelText
        Get
            Return _BuddyLabelText
        End Get
        Set(ByVal Value As String)
            ' Nothing is stored as "", so the empty-string tests in FormatErrorText hold.
            If Value Is Nothing Then Value = ""
            _BuddyLabelText = Value
            ' The label's text changes only if a label is already assigned; assigning the label
            ' later does not copy the text over.
            If _BuddyLabel IsNot Nothing Then _BuddyLabel.Text = Value
        End Set
    End Property

    <Category("Validation"), DefaultValue(GetType(FormatTypes), "None")> _
    Public Property Format() As FormatTypes Implements IFormattedControl.Format
        Get
            Return _Format
        End Get
        Set(ByVal Value As FormatTypes)
            _Format = Value
        End Set
    End Property

    <Category("Validation"), DefaultValue(False)> _
    Public Property Required() As Boolean Implements IFormattedControl.Required
        Get
            Return _Required
        End Get
        Set(ByVal Value As Boolean)
            _Required = Value
        End Set
    End Property

    <Category("Validation"), DefaultValue(0)> _
    Public Property MinimumLength() As Integer Implements IFormattedControl.MinimumLength
        Get
            Return _MinimumLength
        End Get
        Set(ByVal Value As Integer)
            _MinimumLength = Value
        End Set
    End Property

    ''' <summary>
    ''' Private explicit implementation that maps the interface's Visible straight onto the
    ''' control's own property.
    ''' </summary>
    Private Property FieldVisible() As Boolean Implements IFormattedControl.Visible
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Same mapping for Enabled.
    ''' </summary>
    Private Property FieldEnabled() As Boolean Implements IFormattedControl.Enabled
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' The three formats whose data value is a number rather than text.
    ''' </summary>
    Private ReadOnly Property IsNumberFormat() As Boolean
        Get
            Return _Format = FormatTypes.CurrencyValue OrElse _Format = FormatTypes.DecimalValue OrElse _Format = FormatTypes.IntegerValue
        End Get
    End Property

    ''' <summary>
    ''' The text as a number for the number formats, as a Date for a date, else the text. An empty
    ''' box, or text that is not a number or date, gives Nothing for those formats.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property DBCDataValue() As Object
        Get
            Dim S As String = Me.Text.Trim
            If IsNumberFormat Then
                Dim D As Decimal
                ' NumberStyles.Currency accepts a currency symbol, thousands separators and
                ' parentheses, so "$1,234.50" under en-US gives 1234.50.
                If S = "" OrElse Not Decimal.TryParse(S, NumberStyles.Currency, CultureInfo.CurrentCulture, D) Then Return Nothing
                ' Math.Round rounds halves to even, so "12.5" gives 12 and "13.5" gives 14.
                If _Format = FormatTypes.IntegerValue Then Return CInt(Math.Round(D))
                Return D
            ElseIf _Format = FormatTypes.DateValue Then
                ' IsDate and CDate both read the text with the current culture.
                If S = "" OrElse Not IsDate(S) Then Return Nothing
                Return CDate(S)
            End If
            ' All other formats pass straight through to the base class.
            Return MyBase.DBCDataValue
        End Get
        Set(ByVal Value As Object)
            If Value Is Nothing OrElse IsDBNull(Value) Then
                Me.Text = ""
            ElseIf IsNumberFormat AndAlso IsNumeric(Value) AndAlso Not TypeOf Value Is String Then
                Me.Text = FormatNumberText(CDec(Value))
            ElseIf _Format = FormatTypes.DateValue AndAlso TypeOf Value Is Date Then
                Me.Text = CDate(Value).ToShortDateString()
            Else
                MyBase.DBCDataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Display text for a number under the current culture: Currency 1234.5 gives "$1,234.50" in
    ''' en-US, IntegerValue 2.5 gives "2" (round half to even), and DecimalValue uses the default
    ''' form.
    ''' </summary>
    Private Function FormatNumberText(ByVal D As Decimal) As String
        Select Case _Format
            Case FormatTypes.CurrencyValue
                Return D.ToString("C", CultureInfo.CurrentCulture)
            Case FormatTypes.IntegerValue
                Return Math.Round(D).ToString("0", CultureInfo.CurrentCulture)
            Case Else
                Return D.ToString(CultureInfo.CurrentCulture)
        End Select
    End Function

    ''' <summary>
    ''' True when the text suits Format, Required and MinimumLength. An empty box is valid unless
    ''' Required.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsValid() As Boolean Implements IFormattedControl.IsValid
        Get
            ' Recomputed on every read from the current text; nothing is cached.
            Return FormatErrorText = ""
        End Get
    End Property

    ''' <summary>
    ''' Why the text is not valid, naming the field; "" when it is.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property FormatErrorText() As String Implements IFormattedControl.FormatErrorText
        Get
            Dim S As String = Me.Text.Trim
            ' When no field name is set, the control's Name is used in messages.
            Dim Field As String = If(_BuddyLabelText = "", Me.Name, _BuddyLabelText)
            ' The empty case is checked first, so MinimumLength and the format rules never apply
            ' to an empty box.
            If S = "" Then Return If(_Required, Field & " is required.", "")
            ' The length is measured after trimming: "  ab " counts as 2.
            If S.Length < _MinimumLength Then Return Field & " needs at least " & _MinimumLength & " characters."
            Dim Expected As String = ""
            Select Case _Format
                Case FormatTypes.PhoneNumber
                    If Not Regex.IsMatch(S, US_PHONE_MATCH) Then Expected = "a phone number, e.g. 555-555-1234"
                Case FormatTypes.SocialSecurityNumber
                    ' The text is run through FormatSSN first, so digits typed without dashes pass
                    ' if they format correctly.
                    If Not CheckSSN(FormatSSN(S)) Then Expected = "a social security number, e.g. 123-45-6789"
                Case FormatTypes.EmailAddress
                    If Not CheckEmailAddress(S) Then Expected = "an e-mail address"
                Case FormatTypes.ZipCode
                    If Not Regex.IsMatch(S, US_ZIP_MATCH) Then Expected = "a zip code, e.g. 12345 or 12345-6789"
                Case FormatTypes.URL
                    If Not Regex.IsMatch(S, URL_MATCH) Then Expected = "a web address"
                Case FormatTypes.CurrencyValue, FormatTypes.DecimalValue
                    ' Uses the same parsing as DBCDataValue, so anything it accepts counts as
                    ' valid.
                    If DBCDataValue Is Nothing Then Expected = "an amount"
                Case FormatTypes.IntegerValue
                    ' This is stricter than DBCDataValue: "12.5" and "1,000" fail here, although
                    ' DBCDataValue would read them as 12 and 1000.
                    If Not Integer.TryParse(S, NumberStyles.Integer, CultureInfo.CurrentCulture, Nothing) Then Expected = "a whole number"
                Case FormatTypes.NumericAccountNumber
                    If Not Regex.IsMatch(S, "^\d+$") Then Expected = "digits only"
                Case FormatTypes.DateValue
                    If Not IsDate(S) OrElse Not CheckDate(CDate(S), True) Then Expected = "a date"
                Case FormatTypes.State
                    If Not Regex.IsMatch(S, "^[A-Za-z]{2}$") Then Expected = "a two-letter state code"
            End Select
            ' Formats not listed here, including None, are valid once the required and length
            ' checks pass.
            If Expected = "" Then Return ""
            Return Field & " must be " & Expected & "."
        End Get
    End Property

    ''' <summary>
    ''' On leaving the box, an SSN takes the ###-##-#### form and a number its display form.
    ''' </summary>
    Protected Overrides Sub OnValidated(ByVal e As EventArgs)
        ' The text is reassigned only when it differs, so an unchanged box raises no extra
        ' TextChanged.
        If _Format = FormatTypes.SocialSecurityNumber AndAlso Me.Text.Trim <> "" Then
            Dim Formatted As String = FormatSSN(Me.Text.Trim)
            If Formatted <> Me.Text Then Me.Text = Formatted
        ElseIf IsNumberFormat Then
            Dim Value As Object = DBCDataValue
            ' Text that does not parse is left as typed, for FormatErrorText to report.
            If Value IsNot Nothing Then
                Dim Formatted As String = FormatNumberText(CDec(Value))
                If Formatted <> Me.Text Then Me.Text = Formatted
            End If
        End If
        ' The base is called last, so Validated handlers see the reformatted text.
        MyBase.OnValidated(e)
    End Sub

End Class

End Namespace
