Imports System.ComponentModel

Namespace UI.Wizards
''' <summary>
''' One page of a BaseWizard. The wizard reads the navigation settings when it shows the page,
''' calls LoadPageData before showing it and SavePageData when leaving it, and re-reads
''' CanClickNext and CanClickFinish whenever the page raises RequiredFieldsChanged.
''' </summary>
Public Class BaseWizardPage
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised by the page when the fields that decide Next and Finish have changed.
    ''' </summary>
    Public Event RequiredFieldsChanged()

    Protected Sub FireRequiredFieldsChanged()
        RaiseEvent RequiredFieldsChanged()
    End Sub

    Private _WizardLayout As WizardLayouts = WizardLayouts.Interior
    <Category("Appearance"), _
     Description("Interior pages show the title bar; exterior pages fill the wizard beside its side bar"), _
     DefaultValue(GetType(WizardLayouts), "Interior")> _
    Public Overridable Property WizardLayout() As WizardLayouts
        Get
            Return _WizardLayout
        End Get
        Set(ByVal Value As WizardLayouts)
            _WizardLayout = Value
        End Set
    End Property

    Private _PageTitle As String = ""
    <Category("Appearance"), _
     Description("Sets or returns the title of the current page"), _
     DefaultValue("")> _
    Public Overridable Property PageTitle() As String
        Get
            Return _PageTitle
        End Get
        Set(ByVal Value As String)
            _PageTitle = Value
        End Set
    End Property

    Private _PageSubTitle As String = ""
    <Category("Appearance"), _
     Description("Sets or returns the sub-title of the current page"), _
     DefaultValue("")> _
    Public Overridable Property PageSubTitle() As String
        Get
            Return _PageSubTitle
        End Get
        Set(ByVal Value As String)
            _PageSubTitle = Value
        End Set
    End Property

#Region "Navigation Properties"
    Private _AllowCancel As Boolean = True
    <Category("Navigation Setup"), _
     Description("Determins if the Cancel button is available to the end user"), _
     DefaultValue(True)> _
    Public Overridable Property AllowCancel() As Boolean
        Get
            Return _AllowCancel
        End Get
        Set(ByVal Value As Boolean)
            _AllowCancel = Value
        End Set
    End Property

    Private _AllowBack As Boolean = True
    <Category("Navigation Setup"), _
     Description("Determins if the Back button is available to the end user"), _
     DefaultValue(True)> _
    Public Overridable Property AllowBack() As Boolean
        Get
            Return _AllowBack
        End Get
        Set(ByVal Value As Boolean)
            _AllowBack = Value
        End Set
    End Property

    Private _AllowNext As Boolean = True
    <Category("Navigation Setup"), _
     Description("Determins if the Next button is available to the end user"), _
     DefaultValue(True)> _
    Public Overridable Property AllowNext() As Boolean
        Get
            Return _AllowNext
        End Get
        Set(ByVal Value As Boolean)
            _AllowNext = Value
        End Set
    End Property

    Private _AllowFinish As Boolean = True
    <Category("Navigation Setup"), _
     Description("Determins if the Finish button is available to the end user"), _
     DefaultValue(True)> _
    Public Overridable Property AllowFinish() As Boolean
        Get
            Return _AllowFinish
        End Get
        Set(ByVal Value As Boolean)
            _AllowFinish = Value
        End Set
    End Property

    ''' <summary>
    ''' Derived pages override it to add their own checks, e.g. required fields filled in.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable ReadOnly Property CanClickNext() As Boolean
        Get
            Return Me.AllowNext
        End Get
    End Property

    <Browsable(False)> _
    Public Overridable ReadOnly Property CanClickFinish() As Boolean
        Get
            Return Me.AllowFinish
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Called after the page is placed in the wizard and before it is shown.
    ''' </summary>
    Public Overridable Function LoadPageData() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Called when the page is left; bFromCancelButton is True for Back and Cancel. Returning False
    ''' keeps the page.
    ''' </summary>
    Public Overridable Function SavePageData(ByRef bFromCancelButton As Boolean) As Boolean
        Return True
    End Function

End Class
End Namespace
