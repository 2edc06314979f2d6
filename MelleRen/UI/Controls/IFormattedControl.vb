' Declares the format kinds and what an input control must expose: a buddy label, a format, a
' required flag and a minimum length.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms

Namespace UI.Controls

    ''' <summary>
    ''' Each member has an explicit number, so reordering the list keeps each number the same.
    ''' </summary>
    Public Enum FormatTypes
        None = 0
        PhoneNumber = 1
        SocialSecurityNumber = 2
        EmailAddress = 3
        ZipCode = 4
        URL = 5
        DecimalValue = 6
        IntegerValue = 7
        NumericAccountNumber = 8
        CurrencyValue = 9
        DateValue = 10
        State = 11
    End Enum

    Friend Interface IFormattedControl

#Region " Public Properties "

        Property BuddyLabel() As Label
        Property BuddyLabelText() As String
        Property Format() As FormatTypes
        Property Required() As Boolean
        Property MinimumLength() As Integer
        ''' <summary>
        ''' These two are read-only through the interface, so callers can only query validation
        ''' results, and the implementing control supplies them.
        ''' </summary>
        ReadOnly Property IsValid() As Boolean
        ReadOnly Property FormatErrorText() As String
        Property Visible() As Boolean
        Property Enabled() As Boolean

#End Region

    End Interface

End Namespace
