' Lists the input formats a formatted control can apply and declares the contract such controls
' share. That covers a companion label and its caption, the format, a required flag, a minimum
' length, the validity state and its error text, and visibility and enablement.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace UI.Controls
Public Enum FormatTypes
    None
    PhoneNumber
    SocialSecurityNumber
    EmailAddress
    ZipCode
    URL
    DecimalValue
    IntegerValue
    NumericAccountNumber
    CurrencyValue
    DateValue
    State
    Name
    ' The check-out designers' names for the formats above
    Phone = PhoneNumber
    SSN = SocialSecurityNumber
    Email = EmailAddress
    Zip = ZipCode
    [Date] = DateValue
    ''' <summary>
    ''' State_TX equals State, value 11.
    ''' </summary>
    State_TX = State
    Currency = CurrencyValue
End Enum

Public Interface IFormattedControl

    Property BuddyLabel() As Label
    Property BuddyLabelText() As String
    Property Format() As FormatTypes
    Property Required() As Boolean
    Property MinimumLength() As Integer
    ReadOnly Property IsValid() As Boolean
    ReadOnly Property FormatErrorText() As String
    Property Visible() As Boolean
    Property Enabled() As Boolean

End Interface
End Namespace
