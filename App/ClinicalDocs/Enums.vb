Option Strict On
Option Explicit On
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Web
Imports System.Security.Cryptography.X509Certificates

Namespace ClinicalDocs
''' <summary>
''' Flag bits are 1, 2 and 4, so 6 means ApplicationDefined Or Hidden. These numbers differ from
''' CategoryFlags in WELROVO.Windows.Web.Services, so the two cannot be converted by value.
''' </summary>
<Flags(), _
System.Runtime.InteropServices.ComVisible(False), _
XmlType(Namespace:="http://welrovo.net/WebServices/")> _
Public Enum CategoryFlags
    None = 1
    ApplicationDefined = 2
    Hidden = 4
End Enum

<XmlType(Namespace:="http://welrovo.net/WebServices/"), _
System.Runtime.InteropServices.ComVisible(False)> _
Public Enum CategoryTypes
    TemplateFolders = 0
    QuestionFolders = 1
    SelectionFolders = 2
End Enum

<System.Runtime.InteropServices.ComVisible(False), _
XmlType(Namespace:="http://welrovo.net/WebServices/")> _
Public Enum ResponseTypes
    EndUserSelection = 0
    AppDefinedSelection = 1
    DataMerge = 2
    VariableInsert = 3
    MergeTemplate = 4
End Enum
End Namespace
