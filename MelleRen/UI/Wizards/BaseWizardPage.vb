Imports System.ComponentModel

Namespace UI.Wizards
''' <summary>
''' One page of frmCCWizard. The wizard reads the titles, the layout and the Allow flags when it
''' shows the page, loads the page's data after placing it, and saves it before leaving it.
''' </summary>
Friend Class BaseWizardPage
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised when a field that decides CanClickNext / CanClickFinish has changed.
    ''' </summary>
    Public Event RequiredFieldsChanged()

    ''' <summary>
    ''' True while a page fills its controls from the database, so those changes do not count as edits.
    ''' </summary>
    Protected Friend bLoadingData As Boolean

    ''' <summary>
    ''' Set by an edit; the wizard clears it after the page has loaded and after it has saved.
    ''' </summary>
    Protected Friend NeedSave As Boolean

    Private _PageTitle As String = ""
    <Category("Wizard"), DefaultValue("")> _
    Public Property PageTitle() As String
        Get
            Return _PageTitle
        End Get
        Set(ByVal Value As String)
            _PageTitle = Value
        End Set
    End Property

    Private _PageSubTitle As String = ""
    <Category("Wizard"), DefaultValue("")> _
    Public Property PageSubTitle() As String
        Get
            Return _PageSubTitle
        End Get
        Set(ByVal Value As String)
            _PageSubTitle = Value
        End Set
    End Property

    Private _AllowBack As Boolean = True
    <Category("Wizard"), DefaultValue(True)> _
    Public Property AllowBack() As Boolean
        Get
            Return _AllowBack
        End Get
        Set(ByVal Value As Boolean)
            _AllowBack = Value
        End Set
    End Property

    Private _AllowNext As Boolean = True
    <Category("Wizard"), DefaultValue(True)> _
    Public Property AllowNext() As Boolean
        Get
            Return _AllowNext
        End Get
        Set(ByVal Value As Boolean)
            _AllowNext = Value
        End Set
    End Property

    Private _AllowCancel As Boolean = True
    <Category("Wizard"), DefaultValue(True)> _
    Public Property AllowCancel() As Boolean
        Get
            Return _AllowCancel
        End Get
        Set(ByVal Value As Boolean)
            _AllowCancel = Value
        End Set
    End Property

    Private _AllowFinish As Boolean = False
    <Category("Wizard"), DefaultValue(False)> _
    Public Property AllowFinish() As Boolean
        Get
            Return _AllowFinish
        End Get
        Set(ByVal Value As Boolean)
            _AllowFinish = Value
        End Set
    End Property

    Private _WizardLayout As WizardCode.WizardLayouts = WizardCode.WizardLayouts.Interior
    <Category("Wizard"), DefaultValue(GetType(WizardCode.WizardLayouts), "Interior")> _
    Public Property WizardLayout() As WizardCode.WizardLayouts
        Get
            Return _WizardLayout
        End Get
        Set(ByVal Value As WizardCode.WizardLayouts)
            _WizardLayout = Value
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable ReadOnly Property CanClickNext() As Boolean
        Get
            Return AllowNext
        End Get
    End Property

    <Browsable(False)> _
    Public Overridable ReadOnly Property CanClickFinish() As Boolean
        Get
            Return AllowFinish
        End Get
    End Property

    Public Overridable Function LoadPageData() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' bFromCancelButton is True for Cancel and Back; False keeps the wizard on this page.
    ''' </summary>
    Public Overridable Function SavePageData(ByRef bFromCancelButton As Boolean) As Boolean
        Return True
    End Function

    Protected Friend Sub FireRequiredFieldsChanged()
        RaiseEvent RequiredFieldsChanged()
    End Sub

End Class
End Namespace
