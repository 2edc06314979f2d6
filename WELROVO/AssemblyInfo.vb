Option Explicit On
Option Strict On
Imports System.Text.RegularExpressions
Public Class AssemblyInfo
    ' add assemblyinfo to Context Menu:
    Private myType As Type
    Public Sub New(ByVal GetType_MainForm As Type)
        myType = GetType_MainForm
    End Sub
    Public ReadOnly Property AsmName() As String
        Get
            Return myType.Assembly.GetName.Name
        End Get
    End Property
    Public ReadOnly Property AsmFQName() As String
        Get
            Return myType.Assembly.GetName.FullName
        End Get
    End Property
    Public ReadOnly Property CodeBase() As String
        Get
            Return myType.Assembly.CodeBase
        End Get
    End Property
    Public ReadOnly Property Copyright() As String
        Get
            Dim at As Type = GetType(System.Reflection.AssemblyCopyrightAttribute)
            Dim myAttributes As Object()
            myAttributes = myType.Assembly.GetCustomAttributes(at, False)
            Dim asmAttribute As System.Reflection.AssemblyCopyrightAttribute = _
                          CType(myAttributes(0), System.Reflection.AssemblyCopyrightAttribute)
            Return asmAttribute.Copyright
        End Get
    End Property
    Public ReadOnly Property Company() As String
        Get
            Dim at As Type = GetType(System.Reflection.AssemblyCompanyAttribute)
            Dim myAttributes As Object()
            myAttributes = myType.Assembly.GetCustomAttributes(at, False)
            Dim asmAttribute As System.Reflection.AssemblyCompanyAttribute = _
                          CType(myAttributes(0), System.Reflection.AssemblyCompanyAttribute)
            Return asmAttribute.Company
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Dim at As Type = GetType(System.Reflection.AssemblyDescriptionAttribute)
            Dim myAttributes As Object()
            myAttributes = myType.Assembly.GetCustomAttributes(at, False)
            Dim asmAttribute As System.Reflection.AssemblyDescriptionAttribute = _
                          CType(myAttributes(0), System.Reflection.AssemblyDescriptionAttribute)
            Return asmAttribute.Description
        End Get
    End Property
    Public ReadOnly Property Product() As String
        Get
            Dim at As Type = GetType(System.Reflection.AssemblyProductAttribute)
            Dim myAttributes As Object()
            myAttributes = myType.Assembly.GetCustomAttributes(at, False)
            Dim asmAttribute As System.Reflection.AssemblyProductAttribute = _
                          CType(myAttributes(0), System.Reflection.AssemblyProductAttribute)
            Return asmAttribute.Product
        End Get
    End Property
    Public ReadOnly Property Title() As String
        Get
            Dim at As Type = GetType(System.Reflection.AssemblyTitleAttribute)
            Dim myAttributes As Object()
            myAttributes = myType.Assembly.GetCustomAttributes(at, False)
            Dim asmAttribute As System.Reflection.AssemblyTitleAttribute = _
                          CType(myAttributes(0), System.Reflection.AssemblyTitleAttribute)
            Return asmAttribute.Title
        End Get
    End Property
    Public ReadOnly Property Version() As String
        Get
            Version = myType.Assembly.GetName.Version.ToString
        End Get
    End Property
    Public ReadOnly Property PublicKey() As Byte()
        Get
            Dim FQLocation As String = Regex.Replace(myType.Assembly.Location, "file:///", "")
            Dim SN As System.Reflection.AssemblyName = System.Reflection.AssemblyName.GetAssemblyName(FQLocation)
            PublicKey = SN.GetPublicKey()
        End Get
    End Property
    Public ReadOnly Property FileName() As String
        Get
            Return myType.Assembly.Location
        End Get
    End Property
    Public ReadOnly Property FrameworkPath() As String
        Get
            Dim S As String = Regex.Replace(GetType(Object).Assembly.CodeBase, "mscorlib.dll", "")
            S = Regex.Replace(S, "file:///", "")
            Return S
        End Get
    End Property
End Class
