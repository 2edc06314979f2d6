Option Strict On
Option Explicit On

Imports Microsoft.Win32
Namespace CodeModules
''' <summary>
''' Registry helpers. Values are kept under HKCU or HKLM below SW_ROOT unless a caller passes
''' another root. Reads that find nothing usable write the default back.
''' </summary>
Public Module Registry_Code

    ' Constants for Registry_Code
    Public Enum RegHive
        CurrentUser
        LocalMachine
    End Enum
    Public Const SW_ROOT As String = "Software\WELROVO, Inc.\"

    ''' <summary>
    ''' rktString and rktNumber carry the registry value kind codes REG_SZ (1) and REG_DWORD (4).
    ''' rktUnknown is 0.
    ''' </summary>
    Public Enum RegKeyTypes
        rktUnknown
        rktString = REG_SZ
        rktNumber = REG_DWORD
    End Enum

    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    ''' <summary>
    ''' All public SetKeyValue overloads end here. The key is opened for writing and created if it
    ''' is missing. There is no Try, so a failure to open or write reaches the caller.
    ''' </summary>
    Private Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Object)
        Dim rk As RegistryKey
        Dim BaseKey As RegistryKey = Nothing

        ' An empty root means SW_ROOT.
        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = AddBackslash(sRoot)
        Select Case Hive
            Case RegHive.CurrentUser
                BaseKey = Registry.CurrentUser
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, True)
            Case RegHive.LocalMachine
                BaseKey = Registry.LocalMachine
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, True)
        End Select
        ' CreateSubKey also creates any missing parent keys in the path.
        If rk Is Nothing Then
            Select Case Hive
                Case RegHive.CurrentUser
                    rk = BaseKey.CreateSubKey(sRoot & sKeyName)
                Case RegHive.LocalMachine
                    rk = BaseKey.CreateSubKey(sRoot & sKeyName)
            End Select
        End If
        ' SetValue picks the value kind from the runtime type. An Integer is stored as REG_DWORD
        ' and a String as REG_SZ.
        rk.SetValue(sValueName, ValueSetting)
        rk.Close()
        rk = Nothing
    End Sub
    Public Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Integer)
        SetKeyValue(Hive, sRoot, sKeyName, sValueName, CType(ValueSetting, Object))
    End Sub
    Public Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As String)
        SetKeyValue(Hive, sRoot, sKeyName, sValueName, CType(ValueSetting, Object))
    End Sub

    ''' <summary>
    ''' These short forms always write to HKEY_CURRENT_USER below SW_ROOT.
    ''' </summary>
    Public Sub SetKeyValue(ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Integer)
        SetKeyValue(RegHive.CurrentUser, "", sKeyName, sValueName, ValueSetting)
    End Sub
    Public Sub SetKeyValue(ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As String)
        SetKeyValue(RegHive.CurrentUser, "", sKeyName, sValueName, ValueSetting)
    End Sub

    Public Function GetKeyValueFromRoot(ByVal KeyName As String, ByVal ValueName As String, ByVal DefaultValue As String) As String
        ' Get a Registry Value from a key directly below HKEY_CURRENT_USER
        ' (a default that is saved goes to that same key):
        '
        'Parameters:
        'KeyName         Holds Name of the  sub key node name as string
        'ValueName      Holds Name of the value as string
        '
        ' Returns:
        '         The Key Value
        '   or    DefaultValue (and saves that value as new value)
        '
        Dim rk As RegistryKey

        ' try to open the RO key
        rk = Registry.CurrentUser.OpenSubKey(KeyName, False)
        If rk Is Nothing Then
            ' create the key...
            rk = Registry.CurrentUser.CreateSubKey(KeyName)
        End If

        GetKeyValueFromRoot = ""
        Try
            ' try to read the value
            GetKeyValueFromRoot = CType(rk.GetValue(ValueName), String)
            ' GetValue returns Nothing for a value that does not exist. The default is then
            ' stored, so later reads find it.
            If GetKeyValueFromRoot Is Nothing Then
                ' add the value...
                GetKeyValueFromRoot = DefaultValue
                SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
            End If
            ' A whitespace-only value is replaced, unless it equals the default. This keeps a
            ' blank default from being rewritten on every call.
            If GetKeyValueFromRoot.Trim = "" And GetKeyValueFromRoot <> DefaultValue Then
                ' replace bad registry value with sent-in default
                GetKeyValueFromRoot = DefaultValue
                SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
            End If

        Catch
            ' some error, set key to default
            GetKeyValueFromRoot = DefaultValue
            SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
        End Try
        ' Clean up
        rk.Close()
        rk = Nothing

    End Function
    ''' <summary>
    ''' The key is opened read-only here. Any write goes through SetKeyValue, which opens its own
    ''' writable handle.
    ''' </summary>
    Public Function GetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, ByVal sKeyName As String, ByVal ValueName As String, ByVal DefaultValue As String) As String
        ' Get a Registry Value from a WELROVO Root:
        '
        'Parameters:
        'KeyName         Holds Name of the  sub key node name as string
        'ValueName      Holds Name of the value as string
        '
        ' Returns:
        '         The Key Value
        '   or    DefaultValue (and saves that value as new value)
        '
        Dim rk As RegistryKey
        Dim BaseKey As RegistryKey = Nothing

        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = AddBackslash(sRoot)

        Select Case Hive
            Case RegHive.CurrentUser
                BaseKey = Registry.CurrentUser
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, False)
            Case RegHive.LocalMachine
                BaseKey = Registry.LocalMachine
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, False)
        End Select
        GetKeyValue = ""

        ' A stored value that cannot become a String, such as binary data, lands in Catch and is
        ' overwritten with the default. So does a key that cannot be created (no write access).
        Try
            If rk Is Nothing Then
                Select Case Hive
                    Case RegHive.CurrentUser
                        rk = BaseKey.CreateSubKey(sRoot & sKeyName)
                    Case RegHive.LocalMachine
                        rk = BaseKey.CreateSubKey(sRoot & sKeyName)
                End Select
            End If
            ' try to read the value
            GetKeyValue = CType(rk.GetValue(ValueName), String)
            If GetKeyValue Is Nothing Then
                ' add the value...
                GetKeyValue = DefaultValue
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            End If
            If GetKeyValue.Trim = "" And GetKeyValue <> DefaultValue Then
                ' replace bad registry value with sent-in default
                GetKeyValue = DefaultValue
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            End If

        Catch
            ' some error, set key to default
            GetKeyValue = DefaultValue
            Try
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Catch
                ' no write access: the default is returned unsaved
            End Try
        End Try

        ' Clean up

        If rk IsNot Nothing Then rk.Close()
        rk = Nothing
    End Function

    ''' <summary>
    ''' A missing value gives DefaultValue, which is then stored. A value that fails the Integer
    ''' conversion is replaced, such as the text "abc". Numeric text such as "12" reads as 12.
    ''' </summary>
    Public Function GetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, ByVal sKeyName As String, ByVal ValueName As String, ByVal DefaultValue As Integer) As Integer
        ' Get a Registry Value from the WELROVO root:
        '
        'Parameters:
        'KeyName         Holds Name of the  sub key node name as string
        'ValueName      Holds Name of the value as string
        '
        ' Returns:
        '         The Key Value
        '   or    DefaultValue (and saves that value as new value)
        '
        Dim rk As RegistryKey
        Dim BaseKey As RegistryKey = Nothing

        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = AddBackslash(sRoot)
        Select Case Hive
            Case RegHive.CurrentUser
                BaseKey = Registry.CurrentUser
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, False)
            Case RegHive.LocalMachine
                BaseKey = Registry.LocalMachine
                ' try to open the RO key
                rk = BaseKey.OpenSubKey(sRoot & sKeyName, False)
        End Select
        ' This is kept if the value is missing or the read below throws.
        GetKeyValue = DefaultValue

        Try
            If rk Is Nothing Then
                Select Case Hive
                    Case RegHive.CurrentUser
                        rk = BaseKey.CreateSubKey(sRoot & sKeyName)
                    Case RegHive.LocalMachine
                        rk = BaseKey.CreateSubKey(sRoot & sKeyName)
                End Select
            End If
            ' try to read the value
            If rk.GetValue(ValueName) Is Nothing Then
                ' add the value...
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Else
                GetKeyValue = CType(rk.GetValue(ValueName), Integer)
            End If

        Catch
            ' some error, set key to default
            GetKeyValue = DefaultValue
            Try
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Catch
                ' no write access: the default is returned unsaved
            End Try
        End Try

        ' Clean up

        If rk IsNot Nothing Then rk.Close()
        rk = Nothing
    End Function
    ''' <summary>
    ''' Shortcuts for HKEY_CURRENT_USER below SW_ROOT.
    ''' </summary>
    Public Function GetKeyValue(ByVal sKeyName As String, ByVal ValueName As String, ByVal DefaultValue As String) As String
        GetKeyValue = GetKeyValue(RegHive.CurrentUser, "", sKeyName, ValueName, DefaultValue)
    End Function
    Public Function GetKeyValue(ByVal sKeyName As String, ByVal ValueName As String, ByVal DefaultValue As Integer) As Integer
        GetKeyValue = GetKeyValue(RegHive.CurrentUser, "", sKeyName, ValueName, DefaultValue)
    End Function

    ''' <summary>
    ''' Makes sure HKCU\SW_ROOT plus sKeyName exists. An existing key is left as it is.
    ''' </summary>
    Private Sub CreateNewKey(ByRef sKeyName As String, ByRef lPredefinedKey As Integer)
        Dim rk As RegistryKey

        rk = Registry.CurrentUser.OpenSubKey(SW_ROOT & sKeyName, True)
        If rk Is Nothing Then
            rk = Registry.CurrentUser.CreateSubKey(SW_ROOT & sKeyName)
        End If

        rk.Close()
        rk = Nothing
    End Sub

End Module
End Namespace
