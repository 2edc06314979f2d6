' Reads and writes string and integer settings under the current-user or local-machine registry
' hive, with keys addressed relative to a root that defaults to SW_ROOT. The public writers funnel
' into one private SetKeyValue that opens or creates the key and stores the value, with the
' registry kind following the value's runtime type. The readers open keys read-only and create
' them when absent. On a missing, blank or unreadable value they return the caller's default and
' try to store it, so a first read seeds the registry. The short overloads fix the hive to the
' current user and the root to SW_ROOT.
Namespace CodeModules
Module Registry_Code

#Region "Constants and Private Definitions Used For Registry Access"

    'Registry Value Types:
    Public Enum RegKeyTypes
        ''' <summary>
        ''' Values match REG_SZ and REG_DWORD below.
        ''' </summary>
        rktString = 1
        rktNumber = 4
    End Enum

    'Public Enumeration That defines the Registry Hives (LOCAL_MACHINE or CURRENT_USER):
    Enum RegHive
        ''' <summary>
        ''' With no explicit values, CurrentUser is 0 and LocalMachine is 1.
        ''' </summary>
        CurrentUser
        LocalMachine
    End Enum

#End Region

#Region "Registry Constants"

    'Registry Value Type Constants:
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    'Common Registry Paths (Relative):
    Public Const SW_ROOT As String = "Software\WELROVO, Inc.\"

#End Region

#Region "Central Registry Functions"

    'Primary Registry Manipulator Routine (internal use only):
    Private Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, _
      ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Object)
        ' The key is opened writable first and created only when missing; CreateSubKey returns a
        ' writable handle, so SetValue below works in both cases.
        Dim REG As Microsoft.Win32.RegistryKey

        ' An empty root means SW_ROOT. The root always gets a trailing backslash, so key "Setup"
        ' opens "Software\WELROVO, Inc.\Setup".
        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = Shlwapi_Paths.AddBackslash(sRoot)
        Select Case Hive
            Case RegHive.CurrentUser
                REG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(sRoot & sKeyName, True)
            Case RegHive.LocalMachine
                REG = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(sRoot & sKeyName, True)
        End Select
        If REG Is Nothing Then
            Select Case Hive
                Case RegHive.CurrentUser
                    REG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sRoot & sKeyName)
                Case RegHive.LocalMachine
                    REG = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sRoot & sKeyName)
            End Select
        End If
        ' The Object overload of SetValue picks the registry kind from the runtime type: an
        ' Integer is stored as a DWORD, a String as a string value.
        REG.SetValue(sValueName, ValueSetting)
        REG.Close()
        REG = Nothing
    End Sub
    'Write Registry Settings For Specified Key:
    Public Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, _
      ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Integer)
        ' Casting to Object makes the call bind to the private Object overload instead of
        ' recursing into this one.
        SetKeyValue(Hive, sRoot, sKeyName, sValueName, CType(ValueSetting, Object))
    End Sub
    Public Sub SetKeyValue(ByVal Hive As RegHive, ByVal sRoot As String, _
      ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As String)
        SetKeyValue(Hive, sRoot, sKeyName, sValueName, CType(ValueSetting, Object))
    End Sub
    ''' <summary>
    ''' Shorthand for the current-user hive under SW_ROOT: key Setup and value Count write Count
    ''' under SW_ROOT &amp; Setup.
    ''' </summary>
    Public Sub SetKeyValue(ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As Integer)
        SetKeyValue(RegHive.CurrentUser, "", sKeyName, sValueName, ValueSetting)
    End Sub
    Public Sub SetKeyValue(ByVal sKeyName As String, ByVal sValueName As String, ByVal ValueSetting As String)
        SetKeyValue(RegHive.CurrentUser, "", sKeyName, sValueName, ValueSetting)
    End Sub
    'Registry Reader Routine For A Full Key Path:
    Public Function GetKeyValueFromRoot(ByVal KeyName As String, ByVal ValueName As String, _
      ByVal DefaultValue As String) As String
        Dim REG As Microsoft.Win32.RegistryKey

        ' KeyName is a full path below the current-user hive; no root is prepended for the read.
        REG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyName, False)
        If REG Is Nothing Then REG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SW_ROOT & KeyName)
        GetKeyValueFromRoot = ""
        Try
            ' A missing value returns Nothing. The default is then written back to KeyName, so
            ' later reads find a stored value.
            GetKeyValueFromRoot = REG.GetValue(ValueName)
            If GetKeyValueFromRoot Is Nothing Then
                GetKeyValueFromRoot = DefaultValue
                ' KeyName goes in as the root with an empty key name, so the root handling adds
                ' only a trailing backslash to the same path.
                SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
            End If
            ' A value of only whitespace is replaced by the default and stored, unless it already
            ' equals the default; a stored pair of spaces with default X becomes X.
            If GetKeyValueFromRoot.Trim = "" AndAlso GetKeyValueFromRoot <> DefaultValue Then
                GetKeyValueFromRoot = DefaultValue
                SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
            End If
        Catch
            ' Any failure while reading also yields the default and an attempt to store it.
            GetKeyValueFromRoot = DefaultValue
            SetKeyValue(RegHive.CurrentUser, KeyName, "", ValueName, GetKeyValueFromRoot)
        End Try
        REG.Close()
        REG = Nothing
    End Function
    'Read Registry Settings From Specified Key:
    Public Function GetKeyValue(ByVal Hive As RegHive, _
      ByVal sRoot As String, ByVal sKeyName As String, _
      ByVal ValueName As String, ByVal DefaultValue As String) As String
        Dim REG As Microsoft.Win32.RegistryKey

        ' Same root rules as SetKeyValue, so a read and a write with the same arguments address
        ' the same key.
        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = Shlwapi_Paths.AddBackslash(sRoot)
        Select Case Hive
            Case RegHive.CurrentUser
                ' Read-only open; a missing key is created inside the Try so that a refusal lands
                ' in Catch.
                REG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(sRoot & sKeyName, False)
            Case RegHive.LocalMachine
                REG = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(sRoot & sKeyName, False)
        End Select
        GetKeyValue = ""
        ' A key that cannot be created (no write access) lands in Catch too, and the default is
        ' returned.
        Try
            If REG Is Nothing Then
                Select Case Hive
                    Case RegHive.CurrentUser
                        REG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sRoot & sKeyName)
                    Case RegHive.LocalMachine
                        REG = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sRoot & sKeyName)
                End Select
            End If
            GetKeyValue = REG.GetValue(ValueName)
            If GetKeyValue Is Nothing Then
                GetKeyValue = DefaultValue
                ' sRoot already ends in a backslash here and is passed on as the root of the
                ' write.
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            End If
            ' Whitespace-only values are treated like missing ones, unless the default itself is
            ' that same text.
            If GetKeyValue.Trim = "" AndAlso GetKeyValue <> DefaultValue Then
                GetKeyValue = DefaultValue
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            End If
        Catch
            GetKeyValue = DefaultValue
            Try
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Catch
                ' No write access: the default is returned unsaved.
            End Try
        End Try
        ' REG stays Nothing when creating the key failed, so it is closed only when a handle
        ' exists.
        If REG IsNot Nothing Then REG.Close()
        REG = Nothing
    End Function
    Public Function GetKeyValue(ByVal Hive As RegHive, _
      ByVal sRoot As String, ByVal sKeyName As String, _
      ByVal ValueName As String, ByVal DefaultValue As Integer) As Integer
        Dim REG As Microsoft.Win32.RegistryKey

        If sRoot = "" Then sRoot = SW_ROOT
        sRoot = Shlwapi_Paths.AddBackslash(sRoot)
        Select Case Hive
            Case RegHive.CurrentUser
                REG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(sRoot & sKeyName, False)
            Case RegHive.LocalMachine
                REG = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(sRoot & sKeyName, False)
        End Select
        ' Preset so the missing-value branch returns and stores the default without reassigning
        ' it.
        GetKeyValue = DefaultValue
        Try
            If REG Is Nothing Then
                Select Case Hive
                    Case RegHive.CurrentUser
                        REG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sRoot & sKeyName)
                    Case RegHive.LocalMachine
                        REG = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sRoot & sKeyName)
                End Select
            End If
            ' A missing value keeps the default, which is then stored. A stored value that
            ' cannot convert to Integer throws, and the default is then written back as a DWORD.
            If REG.GetValue(ValueName) Is Nothing Then
                ' The return variable is an Integer, so the Integer overload of SetKeyValue is
                ' chosen and the default lands as a DWORD.
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Else
                ' The stored object is converted to Integer on assignment; a string value of 12
                ' converts to 12.
                GetKeyValue = REG.GetValue(ValueName)
            End If
        Catch
            GetKeyValue = DefaultValue
            Try
                SetKeyValue(Hive, sRoot, sKeyName, ValueName, GetKeyValue)
            Catch
                ' No write access: the default is returned unsaved.
            End Try
        End Try
        If REG IsNot Nothing Then REG.Close()
        REG = Nothing
    End Function
    ''' <summary>
    ''' Current-user hive with root SW_ROOT; the Integer shorthand below works the same way.
    ''' </summary>
    Public Function GetKeyValue(ByVal sKeyName As String, _
      ByVal ValueName As String, ByVal DefaultValue As String) As String
        GetKeyValue = GetKeyValue(RegHive.CurrentUser, "", sKeyName, ValueName, DefaultValue)
    End Function
    Public Function GetKeyValue(ByVal sKeyName As String, _
      ByVal ValueName As String, ByVal DefaultValue As Integer) As Integer
        GetKeyValue = GetKeyValue(RegHive.CurrentUser, "", sKeyName, ValueName, DefaultValue)
    End Function
    'Create New Registry Subkey:
    Private Sub CreateNewKey(ByRef sKeyName As String, ByRef lPredefinedKey As Integer)
        ' Makes sure SW_ROOT & sKeyName exists under the current-user hive without writing any
        ' value; the key is opened first and created only when absent.
        Dim REG As Microsoft.Win32.RegistryKey

        REG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SW_ROOT & sKeyName, True)
        If REG Is Nothing Then REG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SW_ROOT & sKeyName)
        REG.Close()
        REG = Nothing
    End Sub

#End Region

End Module
End Namespace
