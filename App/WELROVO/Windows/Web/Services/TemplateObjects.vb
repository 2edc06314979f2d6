Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELROVO.Windows.Web.Services
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(TemplateObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseTypeObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(QuestionObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AnswerObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CategoryObject)),  _
     System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public MustInherit Class BaseTemplateObject
        
        '''<remarks/>
        Public RecordID As Integer
        
        '''<remarks/>
        Public OriginalID As Integer
        
        '''<remarks/>
        Public CategoryID As Integer
        
        '''<remarks/>
        Public Title As String
        
        '''<remarks/>
        Public Description As String
        
        '''<remarks/>
        Public CodePage As Integer
    End Class
    
    '''<remarks/>
    <System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class CategoryObject
        Inherits WELROVO.Windows.Web.Services.BaseTemplateObject
        
        '''<remarks/>
        Public ParentID As Integer
        
        '''<remarks/>
        Public OfficeID As Integer
        
        '''<remarks/>
        Public CategoryType As WELROVO.Windows.Web.Services.CategoryTypes
        
        '''<remarks/>
        Public CategoryFlag As WELROVO.Windows.Web.Services.CategoryFlags
    End Class
    
    '''<remarks/>
    <System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class AnswerObject
        Inherits WELROVO.Windows.Web.Services.BaseTemplateObject
        
        '''<remarks/>
        Public SingleSelect As Boolean
        
        '''<remarks/>
        Public Separator As String
        
        '''<remarks/>
        Public LastSeparator As String
        
        '''<remarks/>
        Public Terminator As String
    End Class
    
    '''<remarks/>
    <System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class QuestionObject
        Inherits WELROVO.Windows.Web.Services.BaseTemplateObject
        
        '''<remarks/>
        Public PassingInteger As Integer
        
        '''<remarks/>
        Public PassingString As String
        
        '''<remarks/>
        Public SingleSelect As Boolean
        
        '''<remarks/>
        Public ResponseTypeID As Integer
    End Class
    
    '''<remarks/>
    <System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class ResponseTypeObject
        Inherits WELROVO.Windows.Web.Services.BaseTemplateObject
        
        '''<remarks/>
        Public Type As WELROVO.Windows.Web.Services.ResponseTypes
    End Class
    
    '''<remarks/>
    <System.Runtime.InteropServices.ComVisibleAttribute(false), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://welrovo.net/WebServices/")>  _
    Public Class TemplateObject
        Inherits WELROVO.Windows.Web.Services.BaseTemplateObject
        
        '''<remarks/>
        Public Text As String
        
        '''<remarks/>
        Public ModifiedDate As Date
    End Class
    
End Namespace
