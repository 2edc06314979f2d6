' Exposes a dental-lab web-service proxy to COM clients through LabCase, which holds the proxy,
' its authorization header, the outgoing Order and Patient, and the attached document and image
' bytes. Most LabCase methods forward straight to the proxy. GetOrderStatus splits the proxy's
' pipe-separated status text, and GetOrder builds a fresh Order from that result. SendOrder drives
' a four-step upload (order, document, image, confirm), raising StartOrderProgress before each
' step and between repeats of a step, and it stops on Cancel. Patient, Contact and Order are plain
' data holders with Friend constructors, so code outside the assembly gets them only through
' LabCase's properties, GetOrder, or Patient.Home and Work.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Interop
#Region " BaseWeb "
''' <summary>
''' The three GUIDs give the COM identities of the class, its default interface and its event
''' interface, and they repeat ClassId, InterfaceId and EventsId below, so both places must change
''' together or not at all.
''' </summary>
<Microsoft.VisualBasic.ComClass("C0A00FD8-B528-48d7-A18E-FB08D41AD5E4", "612F5F69-ABF6-40ac-B4AF-9D7CE04BFE0A", "8BFB5F33-C7BF-4c0c-B108-2BA8211FECF4")> _
Public NotInheritable Class LabCase : Inherits BaseCOMObject : Implements IBaseCOMObject

#Region " Simple BackgroundWorker Pattern "
    ''' <summary>
    ''' SendOrder raises this at the start of each of its four steps and again after every round in
    ''' which a proxy step returns True; a handler sets Cancel to True to stop the upload. Args is a
    ''' structure passed by value, so a handler's changes to it never reach SendOrder.
    ''' </summary>
    Public Event StartOrderProgress(ByVal Args As SendOrderEventArgs, _
                                    ByRef Cancel As Boolean)

    'The days of using worker/delegate threading is probably DONE!!
    'Implementing pattern inspired by this code at codeproject.com
    'See original code and complimentary articles at
    '   http://www.codeproject.com/useritems/backgroundworkerpattern.asp
    '

    Public Structure SendOrderEventArgs

        ''' <summary>
        ''' SendOrder fills only CurrentStep, TotalSteps and StepDescription, counting steps 1 to 4
        ''' out of 4.
        ''' </summary>
        Public CurrentStep As Int32
        Public TotalSteps As Int32
        Public StepDescription As String
        ''' <summary>
        ''' CurrentNumber and TotalNumber are the inputs to ProgressPercent and are not set by
        ''' SendOrder itself.
        ''' </summary>
        Public CurrentNumber As Int32
        Public TotalNumber As Int32

        ''' <summary>
        ''' Returns CurrentNumber as a share of TotalNumber, scaled to 0..100 so it can drive a
        ''' progress bar directly; for example, 3 of 4 gives 75, and 5 of 4 is clamped to 100.
        ''' </summary>
        Public Function ProgressPercent() As Int32

            ' Without this guard, dividing by zero in Double would give Infinity or NaN instead of
            ' a usable percentage.
            If TotalNumber.Equals(0) Then Return 0

            Dim Value As Double
            ' In VB, / on two Int32 values yields a Double, so 1 of 3 gives 33.33 rather than
            ' truncating to 0.
            Value = 100 * (CurrentNumber / TotalNumber)
            'never return a number higher than 100 (max of progress bar)
            If Value.CompareTo(100) > 0 Then Value = 100.0#
            ' Negative counts, such as -1 of 4 (which gives -25), are clamped to 0.
            If Value.CompareTo(0) < 0 Then Value = 0.0#

            ' CInt rounds to the nearest integer with ties going to the even value, so 2 of 3
            ' (66.67) gives 67 and 1 of 8 (12.5) gives 12.
            Return CInt(Value)

        End Function
    End Structure
#End Region

#Region " ClassInterface Support "

#Region "Methods supporting ClassInterface None "
    ''' <summary>
    ''' Creates an Instance of this class
    ''' </summary>
    ''' <remarks>
    ''' Best practice is to use a construtor like this so that the class
    ''' instance is always ready to go as soon as it is instantiated
    ''' rather than an Initialize() call
    ''' </remarks>
    Public Sub New()
        ' The header is attached to the proxy before any call can be made, so every service method
        ' invoked through this instance carries the same _AuthHeader.
        _DentalLabService = New WELROVO.Windows.Web.Services.DentalLab
        _AuthHeader = New WELROVO.Windows.Web.Services.AuthorizationHeader
        _DentalLabService.AuthorizationHeaderValue = _AuthHeader
    End Sub

    ''' <summary>
    ''' Releases the resources used by this instance of BaseCom object, 
    ''' and optionally releases the managed resources
    ''' </summary>
    Public Overrides Sub Dispose()
        ' The disposal work is left to the base class's _Dispose; the proxy is released in Cleanup
        ' below.
        _Dispose()
    End Sub

    ''' <summary>
    ''' Release unmananged resources
    ''' Need to override this method so any managed objects instantiated inside
    ''' this class can be properly disposed
    ''' </summary>
    ''' <remarks>See VSNET Library application being automatically
    ''' generated as an example</remarks>
    Protected Overrides Sub Cleanup(ByVal Disposed As Boolean)
        ' Call the Dispose( ) method for each member variable 
        ' that implements the IDisposable interface.

        'Special handling of _DentalLabService
        _DentalLabService.Dispose()

        ' The proxy is disposed first and the base cleanup runs afterward, whatever the value of
        ' Disposed.
        MyBase.Cleanup(Disposed)
    End Sub

    ''' <summary>
    ''' These overrides let code in BaseCOMObject trigger the events that are declared in this
    ''' class.
    ''' </summary>
    Protected Overrides Sub FireInitializeEvent()
        'Can only raise events from within this class
        RaiseEvent Initialize()
    End Sub
    Protected Overrides Sub FireTerminateEvent()
        'Can only raise events from within this class
        RaiseEvent Terminate()
    End Sub
    ''' <summary>
    ''' Cancel is passed ByRef through to the Status event, so a handler's decision comes back to
    ''' whoever called FireStatusEvent.
    ''' </summary>
    Protected Overrides Sub FireStatusEvent(ByVal StatusType As StatusTypes, _
                                            ByVal StatusText As String, _
                                            ByRef Cancel As Boolean)
        RaiseEvent [Status](StatusType, StatusText, Cancel)
    End Sub

    ''' <summary>
    ''' The answer comes entirely from the base class's _ConnectedToInternet; no service call is
    ''' made here.
    ''' </summary>
    Public Overrides Function ConnectedToInternet() As Boolean Implements IBaseCOMObject.ConnectedToInternet
        Return _ConnectedToInternet()
    End Function

#End Region

#End Region

#Region "  Events "

    Public Event Initialize As InitializeDelegate
    Public Event Terminate As TerminateDelegate
    Public Event [Status] As StatusDelegate

#End Region

#Region "  Interface Implementation "
    ''' <summary>
    ''' These must equal the GUIDs in the ComClass attribute above; registered COM clients find the
    ''' class, its interface and its events by these values.
    ''' </summary>
    Public Const ClassId As String = "C0A00FD8-B528-48d7-A18E-FB08D41AD5E4"
    Public Const InterfaceId As String = "612F5F69-ABF6-40ac-B4AF-9D7CE04BFE0A"
    Public Const EventsId As String = "8BFB5F33-C7BF-4c0c-B108-2BA8211FECF4"


#End Region

#Region "  Private Variables "

    ''' <summary>
    ''' Created in New and disposed in Cleanup; every service call in this class goes through this
    ''' single proxy.
    ''' </summary>
    Private _DentalLabService As WELROVO.Windows.Web.Services.DentalLab
    Private _AuthHeader As WELROVO.Windows.Web.Services.AuthorizationHeader

    ''' <summary>
    ''' _Order and _Patient stay Nothing until the Order or Patient property is first read.
    ''' </summary>
    Private _Order As Order
    Private _Patient As Patient
    ''' <summary>
    ''' Byte arrays that SendOrder uploads: the document in step 2 and the image in step 3.
    ''' </summary>
    Private _AttachedImage() As Byte
    Private _AttachedDocument() As Byte

    Private _DataBaseName As String

#End Region

#Region "  Public Functions grabbed from xBase "
#End Region

#Region "  Shared Methods - may also need something to do with concurrency and scale "
    ''' <summary>
    ''' CheckLicense and SetLastConnection are thin pass-throughs to the proxy with no local state
    ''' or caching.
    ''' </summary>
    Function CheckLicense() As Boolean
        Return _DentalLabService.CheckLicense()
    End Function
    Sub SetLastConnection()
        _DentalLabService.SetLastConnection()
    End Sub
#End Region

#Region "  Properties "

    ''' <summary>
    ''' Reading this property creates an empty Order on first use. SendOrder does not read it; a
    ''' caller wanting this instance sent must pass it in as Ord.
    ''' </summary>
    Public ReadOnly Property Order() As order
        Get
            If IsNothing(_Order) Then _Order = New Order
            Return _Order
        End Get
    End Property

    ''' <summary>
    ''' Created lazily like Order; this is the only way for code outside the assembly to get a
    ''' Patient, since Patient's constructor is Friend.
    ''' </summary>
    Public ReadOnly Property Patient() As Patient
        Get
            If IsNothing(_Patient) Then _Patient = New Patient
            Return _Patient
        End Get
    End Property

    ''' <summary>
    ''' Current outgoing xray image (byte array)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AttachedImage() As Byte()
        Get
            ' Returns the stored array itself, not a copy, so changes to its contents affect what
            ' SendOrder's image step sends.
            Return _AttachedImage
        End Get
        Set(ByVal Value As Byte())
            _AttachedImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Current outgoing document (PDF)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AttachedDocument() As Byte()
        Get
            ' SendOrder passes this value, Nothing included, to the proxy's AddDocument in step 2.
            Return _AttachedDocument
        End Get
        Set(ByVal Value As Byte())
            _AttachedDocument = Value
        End Set
    End Property

    ''' <summary>
    ''' The name of the target database (currently ignored)
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property DataBaseName() As String
        Set(ByVal Value As String)
        End Set
    End Property

#End Region

#Region "  Public Function grabbed From XDentalLabService "
    ''' <summary>
    ''' Returns the proxy's raw status text; GetOrderStatus is the method that splits it into
    ''' status, description and date.
    ''' </summary>
    Function CheckStatus(ByVal CaseID As Int32) As String
        Return _DentalLabService.CheckStatus(CaseID)
    End Function
    ''' <summary>
    ''' Create, and the Link and Save methods below, return the proxy's Int32 result unchanged.
    ''' </summary>
    Function Create(ByVal LabID As Int32) As Int32
        Return _DentalLabService.Create(LabID)
    End Function
    Function LinkImage() As Int32
        Return _DentalLabService.LinkImage
    End Function
    Function LinkNote() As Int32
        Return _DentalLabService.LinkNote
    End Function
    Function LinkPatient() As Int32
        Return _DentalLabService.LinkPatient
    End Function
    Function SaveImage() As Int32
        Return _DentalLabService.SaveImage
    End Function
    Function SaveNote() As Int32
        Return _DentalLabService.SaveNote
    End Function
    Function SavePatient() As Int32
        Return _DentalLabService.SavePatient
    End Function

#End Region

#Region "  Properties From xDentalLabService.vb "

    ''' <summary>
    ''' Builds a fresh Order from the server status; it never touches the cached Order property.
    ''' </summary>
    Public Function GetOrder(ByVal OrderNum As String) As Order
        Dim Description As String = Nothing
        Dim StatusDate As DateTime
        ' Description is initialised to Nothing and can only stay Nothing if CheckStatus returned
        ' Nothing, because otherwise GetOrderStatus always assigns Parts(1), at least an empty
        ' string.
        Dim Status As LabCaseStatus = GetOrderStatus(OrderNum, Description, StatusDate)
        ' So an order the service knows nothing about yields Nothing instead of an Order that
        ' reads Unspecified.
        If Description Is Nothing Then Return Nothing
        Dim Ret As New Order
        Ret.ServerID = OrderNum
        ' Status is stored as the enum member's name, such as "SendToLab", not as its number.
        Ret.Status = Status.ToString()
        ' For any status other than SendToLab, DateSubmitted keeps its default DateTime.MinValue.
        If Status = LabCaseStatus.SendToLab Then Ret.DateSubmitted = StatusDate
        Return Ret
    End Function

    ''' <summary>
    ''' From CheckStatus's text "Status|description|date": an unknown order gives Unspecified and
    ''' leaves StatusDescription and StatusDate as they are.
    ''' </summary>
    Public Function GetOrderStatus(ByVal OrderNum As String, _
                                   ByRef StatusDescription As String, _
                                   ByRef StatusDate As DateTime) As LabCaseStatus

        ' OrderNum must be numeric text; CInt throws for text such as "A12" before the service is
        ' ever called.
        Dim Text As String = _DentalLabService.CheckStatus(CInt(OrderNum))
        Dim Ret As LabCaseStatus = LabCaseStatus.Unspecified
        If Text Is Nothing Then Return Ret
        ' Appending "||" guarantees at least three parts. For example, "Received" becomes
        ' "Received||", which splits into "Received", "" and "", and a fourth or later field is
        ' ignored.
        Dim Parts() As String = (Text & "||").Split("|"c)
        ' A name that is not a LabCaseStatus member makes TryParse set Ret to its default,
        ' Unspecified; numeric text such as "2" parses as SendToLab.
        [Enum].TryParse(Parts(0), Ret)
        ' A description containing a pipe character is cut at that pipe, because everything from
        ' there on goes into later parts.
        StatusDescription = Parts(1)
        ' The date must be in XML date-time format, or XmlConvert throws; RoundtripKind keeps a
        ' "Z" or an offset as the DateTime's Kind. An empty date field leaves StatusDate
        ' untouched.
        If Parts(2) <> "" Then StatusDate = System.Xml.XmlConvert.ToDateTime(Parts(2), System.Xml.XmlDateTimeSerializationMode.RoundtripKind)
        Return Ret
    End Function

    ''' <summary>
    ''' Runs four steps in order (StartOrder, AddDocument, AddImage, SubmitOrder) and returns True
    ''' only if SubmitOrder does. Each of the first three proxy calls is repeated for as long as it
    ''' returns True, with a Cancel check and a progress event between rounds.
    ''' </summary>
    Public Function SendOrder(ByVal Ord As Order, ByVal Pat As Patient) As Boolean

        ' Ret stays False on every early exit; only SubmitOrder's result can make it True.
        Dim Args As SendOrderEventArgs
        Dim Ret As Boolean = False
        Dim Cancel As Boolean = False

        With Args
            .TotalSteps = 4
            .CurrentStep = 1
            .StepDescription = " Sending Order Information "
        End With
        ' Cancelling at the start of a step returns before any service call for that step, so
        ' Abort is not called there.
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then Return Ret
        ' Jumps past the check block so that the first StartOrder call follows the step-start
        ' event directly.
        GoTo AddOrder
        ' Reached only when the last StartOrder returned True. A cancel set during that call, or
        ' by a handler of the progress event, makes the method call Abort and return False;
        ' otherwise control falls back to AddOrder for another round.
        CheckWork:
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        AddOrder:
        ' Returning True means the step should run again; returning False moves on to step 2.
        If _DentalLabService.StartOrder(Ord, Pat, Args, Cancel) Then GoTo CheckWork
        With Args
            .CurrentStep = 2
            .StepDescription = " Sending Attached Documents "
        End With
        ' Args is reused, so the step fields are updated before each step's first event.
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then Return Ret
        GoTo SendAttachments
        CheckWork2:
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        SendAttachments:
        ' The document comes from the AttachedDocument property, not from Ord, so it must be set
        ' before SendOrder is called.
        If _DentalLabService.AddDocument(Ord, AttachedDocument, Args, Cancel) Then GoTo CheckWork2

        With Args
            .CurrentStep = 3
            .StepDescription = " Sending Attached Image "
        End With
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then Return Ret
        GoTo SendImage
        CheckWork3:
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then
            _DentalLabService.Abort()
            Return Ret
        End If
        SendImage:
        ' Step 3 sends the image against Pat rather than Ord, taking the bytes from the
        ' AttachedImage property.
        If _DentalLabService.AddImage(Pat, AttachedImage, Args, Cancel) Then GoTo CheckWork3
        With Args
            .CurrentStep = 4
            .StepDescription = " Confirm Order "
        End With
        ' A cancel at the confirm step returns False before SubmitOrder runs; unlike the earlier
        ' steps, this step is not looped.
        RaiseEvent StartOrderProgress(Args, Cancel)
        If Cancel Then Return Ret
        ConfirmRequest:
        ' SubmitOrder runs once, and its Boolean result becomes the method's result.
        Ret = _DentalLabService.SubmitOrder(Ord, Args, Cancel)
        Return Ret
    End Function

#End Region

End Class
#End Region

#Region " Supporting Classes "
''' <summary>
''' Plain patient record exposed to COM; nothing in it calls the service.
''' </summary>
<Microsoft.VisualBasic.ComClass("99C3E743-3096-4CF2-A337-D4C9CEABE54E", "2DB5301C-80A0-4345-894A-D8D266D72C75", "3B00A480-4094-4E7C-86B8-8378AB2435EE")> _
Public Class Patient

#Region " Simple BackgroundWorker Pattern "
#End Region

#Region "  Interface Implementation "
    Public Const ClassId As String = "99C3E743-3096-4CF2-A337-D4C9CEABE54E"
    Public Const InterfaceId As String = "2DB5301C-80A0-4345-894A-D8D266D72C75"
    Public Const EventsId As String = "3B00A480-4094-4E7C-86B8-8378AB2435EE"
#End Region


#Region "  Public Class Variables and Enumerations "

#End Region

#Region "  Private Variables "

    Private _ServerID As String
    Private _ClientID As String
    Private _LastName As String
    Private _FirstName As String
    Private _BirthDay As DateTime
    Private _Gender As GenderValues
    Private _Home As Contact
    Private _Work As Contact


#End Region

    ''' <summary>
    ''' Friend, so code outside the assembly obtains a Patient only through LabCase.Patient.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region "  Public Properties "
    Public Property ServerID() As String
        Get
            Return _ServerID
        End Get
        Set(ByVal Value As String)
            _ServerID = Value
        End Set
    End Property
    Public Property ClientID() As String
        Get
            Return _ClientID
        End Get
        Set(ByVal Value As String)
            _ClientID = Value
        End Set
    End Property
    Public Property LastName() As String
        Get
            Return _LastName
        End Get
        Set(ByVal Value As String)
            _LastName = Value
        End Set
    End Property
    Public Property FirstName() As String
        Get
            Return _FirstName
        End Get
        Set(ByVal Value As String)
            _FirstName = Value
        End Set
    End Property

    ''' <summary>
    ''' The name of the object represented by the form FirstName LastName
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Name() As String
        Get
            ' Joins the names with a single space even when one is missing: "Ann" and "Lee" give
            ' "Ann Lee", and two Nothing values give " ".
            Return _FirstName & " " & _LastName
        End Get
    End Property
    ''' <summary>
    ''' An unset BirthDay reads as DateTime.MinValue, and an unset Gender reads as
    ''' GenderValues.unspecified.
    ''' </summary>
    Public Property BirthDay() As DateTime
        Get
            Return _BirthDay
        End Get
        Set(ByVal Value As DateTime)
            _BirthDay = Value
        End Set
    End Property
    Public Property Gender() As GenderValues
        Get
            Return _Gender
        End Get
        Set(ByVal Value As GenderValues)
            _Gender = Value
        End Set
    End Property
    Public Property Home() As Contact
        Get
            ' An empty Contact is created on first read, so Home never returns Nothing.
            If IsNothing(_Home) Then
                _Home = New Contact
            End If
            Return _Home
        End Get
        Set(ByVal Value As Contact)
            ' Assigning Nothing is allowed; the next read then supplies a new empty Contact.
            _Home = Value
        End Set
    End Property
    Public Property Work() As Contact
        Get
            If IsNothing(_Work) Then
                ' Created lazily in the same way as Home.
                _Work = New Contact
            End If
            Return _Work
        End Get
        Set(ByVal Value As Contact)
            _Work = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Address and phone holder that Patient uses for its Home and Work contacts.
''' </summary>
<Microsoft.VisualBasic.ComClass("82E8D539-3438-44d4-845A-42AF55D33072", "44FB6E31-5709-4c55-9F75-229DA73D974B", "D397DB7D-6777-46e5-BB14-3D4F46984D93")> _
Public Class Contact

#Region " Simple BackgroundWorker Pattern "
#End Region

#Region "  Interface Implementation "
    Public Const ClassId As String = "82E8D539-3438-44d4-845A-42AF55D33072"
    Public Const InterfaceId As String = "44FB6E31-5709-4c55-9F75-229DA73D974B"
    Public Const EventsId As String = "D397DB7D-6777-46e5-BB14-3D4F46984D93"
#End Region


#Region "  Private Variables "

    Private _Address1 As String
    Private _Address2 As String
    Private _City As String
    Private _State As String
    Private _Zip As String
    Private _Phone As String
    Private _CellPhone As String
    Private _Email As String

#End Region

    ''' <summary>
    ''' Friend, so code outside the assembly gets a Contact only through Patient.Home or
    ''' Patient.Work.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region "  Public Properties "
    Public Property Address1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal Value As String)
            _Address1 = Value
        End Set
    End Property
    Public Property Address2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal Value As String)
            _Address2 = Value
        End Set
    End Property
    Public Property City() As String
        Get
            Return _City
        End Get
        Set(ByVal Value As String)
            _City = Value
        End Set
    End Property
    Public Property State() As String
        Get
            Return _State
        End Get
        Set(ByVal Value As String)
            _State = Value
        End Set
    End Property
    Public Property Zip() As String
        Get
            Return _Zip
        End Get
        Set(ByVal Value As String)
            _Zip = Value
        End Set
    End Property
    Public Property Phone() As String
        Get
            Return _Phone
        End Get
        Set(ByVal Value As String)
            _Phone = Value
        End Set
    End Property
    Public Property CellPhone() As String
        Get
            Return _CellPhone
        End Get
        Set(ByVal Value As String)
            _CellPhone = Value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal Value As String)
            _Email = Value
        End Set
    End Property
#End Region

End Class

''' <summary>
''' Order data exposed to COM; GetOrder fills only ServerID, Status and, for SendToLab,
''' DateSubmitted.
''' </summary>
<Microsoft.VisualBasic.ComClass("A8A025A7-67C7-4c69-8364-176BC3E7D509", "14C2C954-8BE7-472a-9FD1-9E83A971BEE6", "31725F13-1365-4b76-9126-39489B1B8E12")> _
Public Class Order

#Region " Simple BackgroundWorker Pattern "

#End Region

#Region "  Interface Implementation "
    Public Const ClassId As String = "A8A025A7-67C7-4c69-8364-176BC3E7D509"
    Public Const InterfaceId As String = "14C2C954-8BE7-472a-9FD1-9E83A971BEE6"
    Public Const EventsId As String = "31725F13-1365-4b76-9126-39489B1B8E12"
#End Region


#Region "  Private Variables "

    Private _ServerID As String
    Private _ClientID As String
    Private _Number As String

    ''' <summary>
    ''' The date fields default to DateTime.MinValue until they are set.
    ''' </summary>
    Private _DateSubmitted As DateTime
    ''' <summary>
    ''' Holds a LabCaseStatus member name as text, as written by GetOrder.
    ''' </summary>
    Private _Status As String
    Private _DateToLab As DateTime
    Private _DateShipFromLab As DateTime
    Private _DateReceivedFromLab As DateTime
    Private _DateShipToDentist As DateTime
    Private _ShppingCarrierFromLab As String
    Private _TrackingNumberFromLab As String
    Private _ShppingCarrierToDentist As String
    Private _TrackingNumberToDentist As String

#End Region

    ''' <summary>
    ''' Friend, so code outside the assembly gets an Order only through LabCase.Order or GetOrder.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region "  Public Properties "
    Public Property ServerID() As String
        Get
            Return _ServerID
        End Get
        Set(ByVal Value As String)
            _ServerID = Value
        End Set
    End Property
    Public Property ClientID() As String
        Get
            Return _ClientID
        End Get
        Set(ByVal Value As String)
            _ClientID = Value
        End Set
    End Property
    Public Property Number() As String
        Get
            Return _Number
        End Get
        Set(ByVal Value As String)
            _Number = Value
        End Set
    End Property
    Public Property DateSubmitted() As DateTime
        Get
            Return _DateSubmitted
        End Get
        Set(ByVal value As DateTime)
            _DateSubmitted = value
        End Set
    End Property
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property
    Public Property DateToLab() As DateTime
        Get
            Return _DateToLab
        End Get
        Set(ByVal Value As DateTime)
            _DateToLab = Value
        End Set
    End Property
    Public Property DateShipFromLab() As DateTime
        Get
            Return _DateShipFromLab
        End Get
        Set(ByVal Value As DateTime)
            _DateShipFromLab = Value
        End Set
    End Property
    Public Property DateReceivedFromLab() As DateTime
        Get
            Return _DateReceivedFromLab
        End Get
        Set(ByVal Value As DateTime)
            _DateReceivedFromLab = Value
        End Set
    End Property
    Public Property DateShipToDentist() As DateTime
        Get
            Return _DateShipToDentist
        End Get
        Set(ByVal Value As DateTime)
            _DateShipToDentist = Value
        End Set
    End Property
    Public Property ShppingCarrierFromLab() As String
        Get
            Return _ShppingCarrierFromLab
        End Get
        Set(ByVal Value As String)
            _ShppingCarrierFromLab = Value
        End Set
    End Property
    Public Property TrackingNumberFromLab() As String
        Get
            Return _TrackingNumberFromLab
        End Get
        Set(ByVal Value As String)
            _TrackingNumberFromLab = Value
        End Set
    End Property
    Public Property ShppingCarrierToDentist() As String
        Get
            Return _ShppingCarrierToDentist
        End Get
        Set(ByVal Value As String)
            _ShppingCarrierToDentist = Value
        End Set
    End Property
    Public Property TrackingNumberToDentist() As String
        Get
            Return _TrackingNumberToDentist
        End Get
        Set(ByVal Value As String)
            _TrackingNumberToDentist = Value
        End Set
    End Property

#End Region

End Class
#End Region
End Namespace
