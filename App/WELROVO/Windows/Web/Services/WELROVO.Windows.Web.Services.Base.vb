' Web-service copies of the category and response enums, in the same XML namespace as the
' ClinicalDocs copies. Their numbering starts at 0, and CategoryFlags here has no Flags attribute.
Option Strict On
Option Explicit On
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Web
Imports System.Security.Cryptography.X509Certificates

Namespace WELROVO.Windows.Web.Services
#Region " From WebClientProtocl "
<XmlType(Namespace:="http://welrovo.net/WebServices/"), _
System.Runtime.InteropServices.ComVisible(False)> _
Public Enum CategoryTypes
    TemplateFolders
    QuestionFolders
    SelectionFolders
End Enum

''' <summary>
''' None, ApplicationDefined and Hidden are 0, 1 and 2 here; because XmlSerializer writes enum
''' values by name, the copies still match when serialised.
''' </summary>
<XmlType(Namespace:="http://welrovo.net/WebServices/"), _
System.Runtime.InteropServices.ComVisible(False)> _
Public Enum CategoryFlags
    None = 0
    ApplicationDefined = 1
    Hidden = 2
End Enum

<XmlType(Namespace:="http://welrovo.net/WebServices/"), _
System.Runtime.InteropServices.ComVisible(False)> _
Public Enum ResponseTypes
    EndUserSelection = 0
    AppDefinedSelection = 1
    [DataMerge] = 2
    VariableInsert = 3
    [MergeTemplate] = 4
End Enum
#End Region
End Namespace
