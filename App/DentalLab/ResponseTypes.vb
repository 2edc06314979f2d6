' Response kinds numbered 0 to 4, with the same names and numbers as the ClinicalDocs and
' web-service copies.
Option Strict On
Option Explicit On
Imports System.Xml.Serialization

Namespace DentalLab
<XmlType(Namespace:="http://welrovo.net/WebServices/")> _
Public Enum ResponseTypes
    EndUserSelection = 0
    AppDefinedSelection = 1
    DataMerge = 2
    VariableInsert = 3
    MergeTemplate = 4
End Enum
End Namespace
