Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace UI.Controls
''' <summary>
''' A bound text box that checks its text against Required, MinimumLength and Format, and marks
''' its buddy label with "* " while it is required.
''' </summary>
Friend Class FormattedTextBox
    Inherits DataBoundTextBox
    Implements IFormattedControl

    ''' <summary>
    ''' The label beside the box. Its text is rebuilt from _BuddyLabelText with a "* " prefix while
    ''' _Required is set.
    ''' </summary>
    Private _BuddyLabel As Label
    Private _BuddyLabelText As String = ""
    Private _Format As FormatTypes = FormatTypes.None
    Private _Required As Boolean
    Private _MinimumLength As Integer

    <Category("Formatting"), DefaultValue(GetType(Label), Nothing)> _
    Public Property BuddyLabel() As Label Implements IFormattedControl.BuddyLabel
        Get
            Return _BuddyLabel
        End Get
        Set(ByVal Value As Label)
            ' Each setter that affects the label redraws it, so the designer's order of setting
            ' BuddyLabel, BuddyLabelText and Required does not matter and the label shows their
            ' final combination.
            _BuddyLabel = Value
            ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    <Category("Formatting"), DefaultValue("")> _
    Public Property BuddyLabelText() As String Implements IFormattedControl.BuddyLabelText
        Get
            Return _BuddyLabelText
        End Get
        Set(ByVal Value As String)
            _BuddyLabelText = Value
            ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    <Category("Formatting"), DefaultValue(GetType(FormatTypes), "None")> _
    Public Property Format() As FormatTypes Implements IFormattedControl.Format
        Get
            Return _Format
        End Get
        Set(ByVal Value As FormatTypes)
            ' Format leaves the label alone; it only changes what CheckText accepts and what
            ' DBCDataValue returns.
            _Format = Value
        End Set
    End Property

    <Category("Formatting"), DefaultValue(False)> _
    Public Property Required() As Boolean Implements IFormattedControl.Required
        Get
            Return _Required
        End Get
        Set(ByVal Value As Boolean)
            _Required = Value
            ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    <Category("Formatting"), DefaultValue(0)> _
    Public Property MinimumLength() As Integer Implements IFormattedControl.MinimumLength
        Get
            Return _MinimumLength
        End Get
        Set(ByVal Value As Integer)
            ' MinimumLength is measured on the trimmed text, and only when that text is not empty.
            _MinimumLength = Value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property IsValid() As Boolean Implements IFormattedControl.IsValid
        Get
            ' Re-checked on every read; nothing is cached, so a text change shows at once.
            Return FormatErrorText = ""
        End Get
    End Property

    ''' <summary>
    ''' Why the text does not pass, or "" when it does.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property FormatErrorText() As String Implements IFormattedControl.FormatErrorText
        Get
            Return CheckText(Me.Text, _Format, _Required, _MinimumLength)
        End Get
    End Property

    ''' <summary>
    ''' Explicit interface members map IFormattedControl's Visible and Enabled onto the control's
    ''' own properties. Being Private, they leave Control.Visible and Control.Enabled as the public
    ''' ones.
    ''' </summary>
    Private Property IFC_Visible() As Boolean Implements IFormattedControl.Visible
        Get
            Return Me.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.Visible = Value
        End Set
    End Property

    Private Property IFC_Enabled() As Boolean Implements IFormattedControl.Enabled
        Get
            Return Me.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' The text as the column takes it: Integer, Decimal or Date for those formats (DBNull when
    ''' empty or not a number / date), else the text.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property DBCDataValue() As Object
        Get
            ' Parsing uses the current culture. With the Integer format "1,234" gives 1234 because
            ' thousands separators are allowed, while "12.5" gives DBNull. In en-US the Currency
            ' format turns "$1,234.50" into 1234.50.
            Dim S As String = Me.Text.Trim
            Select Case _Format
                Case FormatTypes.IntegerValue
                    Dim I As Integer
                    If Integer.TryParse(S, NumberStyles.Integer Or NumberStyles.AllowThousands, Nothing, I) Then Return I
                    Return DBNull.Value
                Case FormatTypes.DecimalValue, FormatTypes.CurrencyValue
                    Dim D As Decimal
                    If Decimal.TryParse(S, NumberStyles.Currency, Nothing, D) Then Return D
                    Return DBNull.Value
                Case FormatTypes.DateValue
                    If IsDate(S) Then Return CDate(S)
                    Return DBNull.Value
            End Select
            ' Phone, SSN and the other text formats return the untrimmed text, not S.
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            ' Nothing and DBNull clear the box. Other values go through CStr, so a stored Decimal
            ' 1234.5 shows as "1234.5" without any symbol or grouping the user typed.
            If Value Is Nothing OrElse IsDBNull(Value) Then
                Me.Text = ""
            Else
                Me.Text = CStr(Value)
            End If
        End Set
    End Property

    Friend Shared Sub ShowBuddyLabel(ByVal BuddyLabel As Label, ByVal BuddyLabelText As String, ByVal Required As Boolean)
        ' Required True with text "Name:" gives "* Name:". Being Shared, it lets FormattedComboBox
        ' mark its label the same way.
        If BuddyLabel IsNot Nothing Then BuddyLabel.Text = IIf(Required, "* ", "") & BuddyLabelText
    End Sub

    ''' <summary>
    ''' Phone, SSN, zip, e-mail and URL use InputValidation's patterns; the other formats get
    ''' plain checks. An empty text passes unless it is required.
    ''' </summary>
    Friend Shared Function CheckText(ByVal Text As String, ByVal Format As FormatTypes, _
      ByVal Required As Boolean, ByVal MinimumLength As Integer) As String
        ' The empty check runs first, so a blank required field gets the required message whatever
        ' its format. With MinimumLength 5, "abc" gets the length message before the format is
        ' looked at.
        Dim S As String = Text.Trim
        If S = "" Then Return IIf(Required, "This is a required field. It cannot be left blank.", "")
        If S.Length < MinimumLength Then Return "This field must be at least " & MinimumLength & " characters long."
        Dim bOK As Boolean = True
        Select Case Format
            Case FormatTypes.PhoneNumber : bOK = Regex.IsMatch(S, US_PHONE_MATCH)
            Case FormatTypes.SocialSecurityNumber : bOK = CheckSSN(S)
            Case FormatTypes.EmailAddress : bOK = CheckEmailAddress(S)
            Case FormatTypes.ZipCode : bOK = Regex.IsMatch(S, US_ZIP_MATCH)
            Case FormatTypes.URL : bOK = Regex.IsMatch(S, URL_MATCH)
            Case FormatTypes.DecimalValue, FormatTypes.CurrencyValue
                ' The parse result is thrown away. The styles match DBCDataValue, so text that
                ' passes here also converts there instead of becoming DBNull.
                bOK = Decimal.TryParse(S, NumberStyles.Currency, Nothing, Nothing)
            Case FormatTypes.IntegerValue
                bOK = Integer.TryParse(S, NumberStyles.Integer Or NumberStyles.AllowThousands, Nothing, Nothing)
            ' Digits only: "00123" passes and "12-34" fails.
            Case FormatTypes.NumericAccountNumber : bOK = Regex.IsMatch(S, "^\d+$")
            Case FormatTypes.DateValue : bOK = IsDate(S)
            ' Any two letters pass, including "ZZ" or "ny". Formats with no case here, such as
            ' None, leave bOK True.
            Case FormatTypes.State : bOK = Regex.IsMatch(S, "^[A-Za-z]{2}$")
        End Select
        If bOK Then Return ""
        ' For example "Please enter a valid zip code.".
        Return "Please enter a valid " & Format_Name(Format) & "."
    End Function

    Private Shared Function Format_Name(ByVal Format As FormatTypes) As String
        Select Case Format
            Case FormatTypes.PhoneNumber : Return "phone number, e.g. (555) 555-1234"
            Case FormatTypes.SocialSecurityNumber : Return "social security number, e.g. 123-45-6789"
            Case FormatTypes.EmailAddress : Return "e-mail address"
            Case FormatTypes.ZipCode : Return "zip code"
            Case FormatTypes.URL : Return "web address"
            Case FormatTypes.DecimalValue : Return "number"
            Case FormatTypes.CurrencyValue : Return "amount"
            Case FormatTypes.IntegerValue : Return "whole number"
            Case FormatTypes.NumericAccountNumber : Return "account number (digits only)"
            Case FormatTypes.DateValue : Return "date"
            ' Case Else covers State. Format_Name is only reached when a check failed, and None
            ' never fails.
            Case Else : Return "two-letter state code"
        End Select
    End Function

End Class

''' <summary>
''' A formatted text box whose column holds the value encrypted with CypherKey (the user's
''' password); the text stays plain while the key is empty.
''' </summary>
Friend Class SecureTextBox
    Inherits FormattedTextBox

    ''' <summary>
    ''' CypherKey must be set before the form loads. If it is not, the setter shows the stored
    ''' encrypted text as it is.
    ''' </summary>
    Private _CypherKey As String = ""
    <Browsable(False)> _
    Public Property CypherKey() As String
        Get
            Return _CypherKey
        End Get
        Set(ByVal Value As String)
            _CypherKey = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Overrides Property DBCDataValue() As Object
        Get
            ' Encryption runs on the base class's converted value. An Integer-format 5 becomes "5"
            ' and is then encrypted, so the column receives text. DBNull passes through
            ' unencrypted.
            Dim V As Object = MyBase.DBCDataValue
            If _CypherKey = "" OrElse IsDBNull(V) Then Return V
            Return Romulan.EncryptTripleDES(CStr(V), _CypherKey)
        End Get
        Set(ByVal Value As Object)
            ' Only strings are decrypted. When DecryptTripleDES returns Nothing, the stored string
            ' is shown as it is.
            If _CypherKey <> "" AndAlso TypeOf Value Is String Then
                Dim S As String = Romulan.DecryptTripleDES(CStr(Value), _CypherKey)
                If S IsNot Nothing Then Value = S
            End If
            MyBase.DBCDataValue = Value
        End Set
    End Property

End Class

''' <summary>
''' A bound combo box checked the way FormattedTextBox checks its text.
''' </summary>
Friend Class FormattedComboBox
    Inherits DataBoundComboBox
    Implements IFormattedControl

    ''' <summary>
    ''' The same fields and label rules as FormattedTextBox, kept separately because this class
    ''' derives from DataBoundComboBox.
    ''' </summary>
    Private _BuddyLabel As Label
    Private _BuddyLabelText As String = ""
    Private _Format As FormatTypes = FormatTypes.None
    Private _Required As Boolean
    Private _MinimumLength As Integer

    <Category("Formatting"), DefaultValue(GetType(Label), Nothing)> _
    Public Property BuddyLabel() As Label Implements IFormattedControl.BuddyLabel
        Get
            Return _BuddyLabel
        End Get
        Set(ByVal Value As Label)
            _BuddyLabel = Value
            FormattedTextBox.ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    <Category("Formatting"), DefaultValue("")> _
    Public Property BuddyLabelText() As String Implements IFormattedControl.BuddyLabelText
        Get
            Return _BuddyLabelText
        End Get
        Set(ByVal Value As String)
            _BuddyLabelText = Value
            FormattedTextBox.ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the inherited member named Format, an event that ListControl declares.
    ''' </summary>
    <Category("Formatting"), DefaultValue(GetType(FormatTypes), "None")> _
    Public Shadows Property Format() As FormatTypes Implements IFormattedControl.Format
        Get
            Return _Format
        End Get
        Set(ByVal Value As FormatTypes)
            _Format = Value
        End Set
    End Property

    <Category("Formatting"), DefaultValue(False)> _
    Public Property Required() As Boolean Implements IFormattedControl.Required
        Get
            Return _Required
        End Get
        Set(ByVal Value As Boolean)
            _Required = Value
            FormattedTextBox.ShowBuddyLabel(_BuddyLabel, _BuddyLabelText, _Required)
        End Set
    End Property

    <Category("Formatting"), DefaultValue(0)> _
    Public Property MinimumLength() As Integer Implements IFormattedControl.MinimumLength
        Get
            Return _MinimumLength
        End Get
        Set(ByVal Value As Integer)
            _MinimumLength = Value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property IsValid() As Boolean Implements IFormattedControl.IsValid
        Get
            Return FormatErrorText = ""
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property FormatErrorText() As String Implements IFormattedControl.FormatErrorText
        Get
            ' Checks the combo's Text, that is, the typed or displayed item text, not a selected
            ' value.
            Return FormattedTextBox.CheckText(Me.Text, _Format, _Required, _MinimumLength)
        End Get
    End Property

    ''' <summary>
    ''' The same explicit bridge to Visible and Enabled as in FormattedTextBox.
    ''' </summary>
    Private Property IFC_Visible() As Boolean Implements IFormattedControl.Visible
        Get
            Return Me.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.Visible = Value
        End Set
    End Property

    Private Property IFC_Enabled() As Boolean Implements IFormattedControl.Enabled
        Get
            Return Me.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.Enabled = Value
        End Set
    End Property

End Class
End Namespace
