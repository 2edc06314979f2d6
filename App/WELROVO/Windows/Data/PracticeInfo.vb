' Loads and saves a practice's contact details and license record in a Jet database file
' (MOGOWIN.MDB) through OleDb, and hands them out through one shared, lazily built instance.
' GetPracticeInfo builds that instance once. Its constructor runs Init_Practice, which reads the
' single LicTable row, repairs missing GUID columns or values, and then reads city, state, zip,
' fax and e-mail from keyed FlagTable rows. Contact setters write straight back through
' SetDatabaseLicense, which routes either to a LicTable column or to a FlagTable row keyed as
' CATEGORY/NAME. Each database helper opens and closes its own connection per call, and a
' read-only flag taken from the license blocks the setters.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports WELROVO.CodeModules

Namespace WELROVO.Windows.Data

    Partial Public Class PracticeInfo


#Region " Declarations "

        Private ConnectionOpenCount As Integer = 0

#Region " File-scoped Variable Declarations "

        ''' <summary>
        ''' Full path to MOGOWIN.MDB, set once in the constructor. Every helper builds a fresh
        ''' connection from it rather than sharing an open one.
        ''' </summary>
        Private DataFileName As String
        ''' <summary>
        ''' Guards the column-adding recovery in Init_Practice so it runs at most once per instance.
        ''' It is also set after a successful GUID read, so a later failure in that block is not
        ''' treated as a missing column.
        ''' </summary>
        Private bAddedGUID As Boolean = False
        ''' <summary>
        ''' The shared instance returned by GetPracticeInfo. It survives until ClearPracticeInfo
        ''' sets it to Nothing, whatever DataLocation later callers pass.
        ''' </summary>
        Private Shared SavPracticeInfo As PracticeInfo
        Private Shared bCreatingObject As Boolean 'Prevents recursive hell
#End Region

#Region " Private Class Variable Declarations "

        Private _Owner As String = String.Empty
        Private _Address1 As String = String.Empty
        Private _Address2 As String = String.Empty
        Private _City As String = String.Empty
        Private _State As String = String.Empty
        Private _Zip As String = String.Empty
        Private _Phone As String = String.Empty
        Private _Fax As String = String.Empty
        Private _eMail As String = String.Empty

        ''' <summary>
        ''' Guid.Empty in either GUID field means no usable value was read or written. The Text
        ''' properties turn that into an empty string.
        ''' </summary>
        Private _DatabaseRemoteGUID As Guid
        Private _DatabaseLocalGUID As Guid
        Private _License As LicenseObject

        Private _ReadOnly As Boolean
#End Region

#End Region

#Region " Properties "

#Region " Public "

        ''' <summary>
        ''' Owner, Address1, Address2 and Phone persist to LicTable columns. City, State, Zip, Fax
        ''' and eMail persist to FlagTable rows under the PRACTICE_INFO category.
        ''' </summary>
        Public Property Owner() As String
            Get
                Return _Owner
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                ' The field is assigned before the write, so the in-memory value changes even when
                ' the database write fails or is skipped because the stored value already matches.
                _Owner = Value
                'Update LicTable Practice
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.LicTable, "LicUseNam", Value, "")
            End Set
        End Property

        Public Property Address1() As String
            Get
                Return _Address1
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _Address1 = Value
                'Update LicTable Practice
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.LicTable, "LicUseAdd1", Value, "")
            End Set
        End Property

        Public Property Address2() As String
            Get
                Return _Address2
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _Address2 = Value
                'Update LicTable Practice
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.LicTable, "LicUseAdd2", Value, "")
            End Set
        End Property

        Public Property City() As String
            Get
                Return _City
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _City = Value
                'Update FlagTable
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.FlagTable, "PRACTICE_INFO/CITY", Value, "")
            End Set
        End Property

        Public Property State() As String
            Get
                Return _State
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _State = Value
                'Update FlagTable
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.FlagTable, "PRACTICE_INFO/STATE", Value, "")
            End Set
        End Property

        Public Property Zip() As String
            Get
                Return _Zip
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _Zip = Value
                'Update FlagTable
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.FlagTable, "PRACTICE_INFO/ZIPCODE", Value, "")
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return _Phone
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _Phone = Value
                'Update LicTable Practice
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.LicTable, "LicUsePho", Value, "")
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return _Fax
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _Fax = Value
                'Update FlagTable
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.FlagTable, "PRACTICE_INFO/FAX_NUMBER", Value, "")
            End Set
        End Property

        Public Property eMail() As String
            Get
                Return _eMail
            End Get
            Set(ByVal Value As String)
                If _ReadOnly Then Exit Property
                _eMail = Value
                'Update FlagTable
                SetDatabaseLicense(WELROVO.Windows.Data.PracticeInfo.LicenseLocations.FlagTable, "PRACTICE_INFO/EMAIL_ADDRESS", Value, "")
            End Set
        End Property

        Public ReadOnly Property DatabaseRemoteGUIDText() As String
            Get
                ' Callers get an empty string instead of the formatted Guid.Empty text, so a blank
                ' check is enough to tell an unset GUID.
                If _DatabaseRemoteGUID.Equals(System.Guid.Empty) Then Return String.Empty
                Return _DatabaseRemoteGUID.ToString
            End Get
        End Property

        Public ReadOnly Property DatabaseRemoteGUIDValue() As System.Guid
            Get
                Return _DatabaseRemoteGUID
            End Get
        End Property

        Public ReadOnly Property DatabaseLocalGUIDText() As String
            Get
                If _DatabaseLocalGUID.Equals(System.Guid.Empty) Then Return String.Empty
                Return _DatabaseLocalGUID.ToString
            End Get
        End Property

        Public ReadOnly Property DatabaseLocalGUIDValue() As Guid
            Get
                Return _DatabaseLocalGUID
            End Get
        End Property

        ''' <summary>
        ''' Derived from the license number by LicenseToClientID. It is 0 whenever there is no
        ''' license or the license is not valid.
        ''' </summary>
        Public ReadOnly Property WELROVOClientID() As Integer
            Get
                Return LicenseToClientID()
            End Get
        End Property

        Public ReadOnly Property License() As LicenseObject
            Get
                Return _License
            End Get
        End Property

        Public ReadOnly Property [ReadOnly]() As Boolean
            Get
                Return _ReadOnly
            End Get
        End Property

#End Region

#End Region

#Region " Sub New "
        ''' <summary>
        ''' Private so that instances come only through GetPracticeInfo. If the MDB file is missing,
        ''' Init_Practice is skipped and every field keeps its empty default.
        ''' </summary>
        Private Sub New(ByVal DataLocation As String)
            Romulan.GetPasswords()

            DataFileName = Shlwapi_Paths.AddBackslash(DataLocation) & "MOGOWIN.MDB"
            If Shlwapi_Paths.FileExists(DataFileName) Then Init_Practice()
        End Sub
#End Region

#Region " Sub Sync "

#End Region

#Region " Methods "

#Region " Public Shared Methods to Get/Clear the Singleton "

        Public Shared Function GetPracticeInfo(ByVal DataLocation As String) As PracticeInfo
            ' The file check runs on every call, so a missing file returns Nothing even when an
            ' instance already exists from an earlier location.
            If Not Shlwapi_Paths.FileExists(Shlwapi_Paths.AddBackslash(DataLocation) & "MOGOWIN.MDB") Then Return Nothing
            bCreatingObject = True
            ' DataLocation is used only on the first build. Later calls return the cached instance
            ' unchanged until ClearPracticeInfo runs.
            If SavPracticeInfo Is Nothing Then
                SavPracticeInfo = New PracticeInfo(DataLocation)
                ' A valid license number makes all contact setters silently ignore new values. The
                ' flag is computed only when the singleton is first built. Without a licence record
                ' (no LicTable row, or a failed load) it stays writable.
                SavPracticeInfo._ReadOnly = SavPracticeInfo.License IsNot Nothing AndAlso SavPracticeInfo.License.IsValid
            End If
            bCreatingObject = False
            Return SavPracticeInfo
        End Function

        Public Shared Function GetPracticeInfo(ByVal DataLocation As String, ByVal OverrideReadOnly As Boolean) As PracticeInfo
            If GetPracticeInfo(DataLocation) Is Nothing Then Return Nothing
            ' Clearing the flag changes the shared instance, so every later caller also gets
            ' writable setters. Passing False does not restore a previously cleared flag.
            If OverrideReadOnly Then SavPracticeInfo._ReadOnly = False
            Return SavPracticeInfo
        End Function

        Public Shared Sub ClearPracticeInfo()
            If Not SavPracticeInfo Is Nothing Then SavPracticeInfo = Nothing
        End Sub

#End Region

#Region " Public Database Update Methods "

        ''' <summary>
        ''' Writes the GUID text into the named LicTable column. The UPDATE has no WHERE clause, so
        ''' it applies to every row. Returns True only when the text is non-empty, parses as a GUID,
        ''' the command reports success, and the parsed value differs from Guid.Empty. Any exception
        ''' is turned into a False result.
        ''' </summary>
        Public Function SetDatabaseGUID(ByVal ColumnName As String, ByVal DatabaseGUID As String) As Boolean
            Dim CN As New OleDb.OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim ValidGUID As System.Guid = New Guid
            Dim SQL As String
            Dim ex As Exception

            Try    'Could fail if the license stuff in the MDB is horked
                If DatabaseGUID <> String.Empty Then
                    ' The TypeConverter validation keeps text that is not a GUID out of the UPDATE
                    ' statement, and it also makes the later ConvertFromString call safe.
                    If ComponentModel.TypeDescriptor.GetConverter(ValidGUID).IsValid(DatabaseGUID) Then
                        SQL = "UPDATE LICTABLE SET " & ColumnName & "='" & DatabaseGUID & "';"
                        If JetDataAccess.Issue_NonQuery_Command(CN, SQL) Then
                            ValidGUID = CType(System.ComponentModel.TypeDescriptor.GetConverter(ValidGUID). _
                                    ConvertFromString(DatabaseGUID), Guid)
                        End If
                    End If
                End If
            Catch ex
                ValidGUID = System.Guid.Empty
            End Try
            Return Not ValidGUID.Equals(System.Guid.Empty)
        End Function

        Public Function SetDatabaseRemoteGUID(ByVal RemoteGUID As String) As Boolean
            ' The field is reset first, so a failed write leaves it at Guid.Empty rather than
            ' keeping the previous value.
            _DatabaseRemoteGUID = System.Guid.Empty
            If SetDatabaseGUID("LicGUIDR", RemoteGUID) Then
                _DatabaseRemoteGUID = CType(System.ComponentModel.TypeDescriptor.GetConverter(_DatabaseRemoteGUID). _
                        ConvertFromString(RemoteGUID), Guid)
            End If
            Return Not _DatabaseRemoteGUID.Equals(System.Guid.Empty)
        End Function

        Public Function SetDatabaseRemoteGUID(ByVal RemoteGUID As Guid) As Boolean
            ' The GUID is converted to its default string form and validated and written through
            ' the string overload.
            Return SetDatabaseRemoteGUID(RemoteGUID.ToString)
        End Function

        Public Function SetDatabaseLocalGUID(ByVal LocalGUID As String) As Boolean
            ' As with the remote GUID, the field is cleared first, so a failed write leaves it
            ' empty.
            _DatabaseLocalGUID = System.Guid.Empty
            If SetDatabaseGUID("LicGUIDL", LocalGUID) Then _DatabaseLocalGUID = CType(System.ComponentModel.TypeDescriptor.GetConverter(_DatabaseLocalGUID). _
                    ConvertFromString(LocalGUID), Guid)
            Return Not _DatabaseLocalGUID.Equals(System.Guid.Empty)
        End Function

        Public Function SetDatabaseLocalGUID(ByVal DatabaseLocalGUID As Guid) As Boolean
            Return SetDatabaseLocalGUID(DatabaseLocalGUID.ToString)
        End Function

#End Region

#Region " Public Database Licensing Methods "

#Region " Exposed (public, protected, friend) Methods for the WELROVO Windows UI environment "

        ''' <summary>
        ''' FlagTable keys take the form CATEGORY/NAME. For example, "PRACTICE_INFO/CITY" becomes "
        ''' PRACTICE_INFO/CITY", the slash is found at index 14, and the parts are trimmed to
        ''' category "PRACTICE_INFO" and name "CITY". A key without a slash gets an empty category,
        ''' which matches rows whose FlaCat is empty or null. Only the first slash splits, so
        ''' "A/B/C" gives category "A" and name "B/C". For LicTable, Key is the column name.
        ''' </summary>
        Public Function GetDatabaseLicense(ByVal LicenseLocation As LicenseLocations, ByVal Key As String, ByVal DefaultValue As Integer) As Integer
            Select Case LicenseLocation
                Case LicenseLocations.LicTable
                    Return GetLicTableLicenseOption(Key, DefaultValue)
                Case LicenseLocations.FlagTable
                    Dim LicenseCategory As String = ""
                    Dim LicenseName As String = ""
                    'Prepare keys
                    Key = " " & Key
                    Dim iKey As Integer = Key.IndexOf("/")
                    If iKey > -1 Then
                        LicenseCategory = Key.Substring(0, iKey).Trim
                        LicenseName = Key.Substring(iKey + 1).Trim
                    Else
                        LicenseName = Key.Trim
                    End If
                    Return GetFlagTableLicenseOption(LicenseCategory, LicenseName, DefaultValue)
            End Select
            Return 0
        End Function

        Public Function GetDatabaseLicense(ByVal LicenseLocation As LicenseLocations, ByVal Key As String, ByVal DefaultValue As String) As String
            Select Case LicenseLocation
                Case LicenseLocations.LicTable
                    Return GetLicTableLicenseOption(Key, DefaultValue)
                Case LicenseLocations.FlagTable
                    Dim LicenseCategory As String = ""
                    Dim LicenseName As String = ""
                    'Prepare keys
                    Key = " " & Key
                    Dim iKey As Integer = Key.IndexOf("/")
                    If iKey > -1 Then
                        LicenseCategory = Key.Substring(0, iKey).Trim
                        LicenseName = Key.Substring(iKey + 1).Trim
                    Else
                        LicenseName = Key.Trim
                    End If
                    Return GetFlagTableLicenseOption(LicenseCategory, LicenseName, DefaultValue)
            End Select
            Return CType(False, String)
        End Function

        ''' <summary>
        ''' Routes the write the same way the getters route reads. A False result means either that
        ''' the stored value already equalled Value or that the write failed.
        ''' </summary>
        Public Function SetDatabaseLicense(ByVal LicenseLocation As LicenseLocations, ByVal Key As String, ByVal Value As Integer, ByVal DefaultValue As Integer) As Boolean
            Select Case LicenseLocation
                Case LicenseLocations.LicTable
                    Return SetLicTableLicenseOption(Key, Value, DefaultValue)
                Case LicenseLocations.FlagTable
                    Dim LicenseCategory As String = ""
                    Dim LicenseName As String = ""
                    'Prepare keys
                    Key = " " & Key
                    Dim iKey As Integer = Key.IndexOf("/")
                    If iKey > -1 Then
                        LicenseCategory = Key.Substring(0, iKey).Trim
                        LicenseName = Key.Substring(iKey + 1).Trim
                    Else
                        LicenseName = Key.Trim
                    End If
                    Return SetFlagTableLicenseOption(LicenseCategory, LicenseName, Value, DefaultValue)
            End Select
            Return False
        End Function

        Public Function SetDatabaseLicense(ByVal LicenseLocation As LicenseLocations, ByVal Key As String, ByVal value As String, ByVal DefaultValue As String) As Boolean
            Select Case LicenseLocation
                Case LicenseLocations.LicTable
                    Return SetLicTableLicenseOption(Key, value, DefaultValue)
                Case LicenseLocations.FlagTable
                    Dim LicenseCategory As String = ""
                    Dim LicenseName As String = ""
                    'Prepare keys
                    Key = " " & Key
                    Dim iKey As Integer = Key.IndexOf("/")
                    If iKey > -1 Then
                        LicenseCategory = Key.Substring(0, iKey).Trim
                        LicenseName = Key.Substring(iKey + 1).Trim
                    Else
                        LicenseName = Key.Trim
                    End If
                    Return SetFlagTableLicenseOption(LicenseCategory, LicenseName, value, DefaultValue)
            End Select
            Return False
        End Function

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' Reads only the first LicTable row, because of the SingleRow hint. Contact fields are
        ''' assigned directly rather than through the properties, so loading neither writes back to
        ''' the database nor is blocked by the read-only flag. On any outer exception a message box
        ''' is shown and the method returns, leaving whichever fields were already filled.
        ''' </summary>
        Private Sub Init_Practice()

            Dim CN As OleDb.OleDbConnection 'Defined here so it can be called in the Finally clause
            Dim SQL As String
            Dim CM As OleDbCommand
            Dim OleDBDR As OleDbDataReader

            Try
                CN = New OleDb.OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
                CN.Open()

                SQL = "Select * From LicTable;"

                CM = New OleDbCommand(SQL, CN)
                OleDBDR = CM.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.SingleRow)

                If OleDBDR.Read Then
                    Dim s As String
                    Try
                        s = ""
                        ' Reading a column the table lacks throws, which sends control to the
                        ' inner Catch. Both GUID columns must exist before the remaining fields
                        ' are read.
                        If Not IsDBNull(OleDBDR.Item("LicGUIDR")) AndAlso TypeDescriptor.GetConverter(_DatabaseLocalGUID).IsValid(OleDBDR.Item("LicGUIDR").ToString) Then
                            s = CType(OleDBDR.Item("LicGUIDR"), Guid).ToString
                            _DatabaseRemoteGUID = New Guid(s)
                        Else
                            _DatabaseRemoteGUID = System.Guid.Empty
                        End If
                        If Not IsDBNull(OleDBDR.Item("LicGUIDL")) AndAlso TypeDescriptor.GetConverter(_DatabaseLocalGUID).IsValid(OleDBDR.Item("LicGUIDL").ToString) Then
                            s = CType(OleDBDR.Item("LicGUIDL"), Guid).ToString
                            _DatabaseLocalGUID = New Guid(s)
                        Else
                            ' A fresh local GUID is generated and persisted when none is stored.
                            ' On a successful write the whole load is restarted, so the GUID and
                            ' the other fields are read back from the database. The outer Finally
                            ' still closes this call's connection.
                            _DatabaseLocalGUID = System.Guid.NewGuid
                            If SetDatabaseLocalGUID(_DatabaseLocalGUID) Then
                                'This is a kludge. I don't know why, but SetDatabaseLocalGUID doesn't seem to write the GUID
                                Init_Practice()
                                Exit Sub
                            End If
                        End If
                        bAddedGUID = True
                    Catch ex As Exception
                        ' Reaching this Catch after bAddedGUID is set simply abandons the load,
                        ' which prevents endless recursion when the failure has a cause other than
                        ' a missing column.
                        If Not bAddedGUID Then
                            'No GUID column
                            'Add the GUID column, but only once
                            OleDBDR.Close()
                            JetDataAccess.Add_Jet40_Column(CN, "LicTable", "LicGUIDR", OleDbType.Guid, False)
                            JetDataAccess.Add_Jet40_Column(CN, "LicTable", "LicGUIDL", OleDbType.Guid, False)
                            bAddedGUID = True
                            Init_Practice()
                        End If
                        Exit Sub
                    End Try
                    ' Prefixing "" converts a DBNull column into an empty string instead of
                    ' raising an exception.
                    _Owner = "" & OleDBDR.Item("LicUseNam")
                    _Address1 = "" & OleDBDR.Item("LicUseAdd1")
                    _Address2 = "" & OleDBDR.Item("LicUseAdd2")
                    _Phone = "" & OleDBDR.Item("LicUsePho")

                    ' The reader is still positioned on the LicTable row, and LicenseObject reads
                    ' its license columns from it.
                    _License = New LicenseObject(OleDBDR, CN)

                    ' Each of these reads may rewrite its FlagTable row to OffLocID -1 (see
                    ' GetFlagTableLicenseOption).
                    _City = GetDatabaseLicense(LicenseLocations.FlagTable, "PRACTICE_INFO/CITY", "")
                    _State = GetDatabaseLicense(LicenseLocations.FlagTable, "PRACTICE_INFO/STATE", "")
                    _Zip = GetDatabaseLicense(LicenseLocations.FlagTable, "PRACTICE_INFO/ZIPCODE", "")

                    ' When no city, state or zip is stored, they are parsed out of Address2.
                    ' Address2 is cleared only if parsing found something, so the text is not held
                    ' in two places.
                    If (_City & _State & _Zip).Trim = "" Then
                        Add2CSZ(_Address2, _City, _State, _Zip)
                        If (_City & _State & _Zip).Trim <> "" Then _Address2 = ""
                    End If
                    _Fax = GetDatabaseLicense(LicenseLocations.FlagTable, "PRACTICE_INFO/FAX_NUMBER", "")
                    _eMail = GetDatabaseLicense(LicenseLocations.FlagTable, "PRACTICE_INFO/EMAIL_ADDRESS", "")
                End If

                CN.Close()
            Catch ex As Exception
                MsgBox("The following exception has occured:" & vbNewLine & vbNewLine & _
                        ex.Message & vbNewLine & vbNewLine & _
                        "Please restart this program and try again. If the problem persists, write down this message and contact WELROVO Support.", _
                    MsgBoxStyle.Critical, StandardCode.CurrentAssembly.Title)
                Exit Sub
            Finally
                CN.Close()
            End Try

        End Sub

        ''' <summary>
        ''' Sorting by OffLocID ascending puts a -1 row ahead of any larger OffLocID, and only that
        ''' first row is used. A first row with any other OffLocID is rewritten as a single -1 row
        ''' carrying its value. For example, with rows at OffLocID 3 and 5, the value from 3 is
        ''' returned, both rows are deleted, and one -1 row is inserted. With no match, DefaultValue
        ''' is returned and no row is created. Database errors pass to the caller.
        ''' </summary>
        Private Function GetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal DefaultValue As Integer) As Integer

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))

            Dim SQL As String

            LicenseCategory = LicenseCategory.Trim

            'Build SQL
            If LicenseCategory = "" Then
                SQL = "SELECT * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam=" & _
                    JetDataAccess.String_to_SQL(LicenseName) & ")) ORDER BY OffLocID;"
            Else
                SQL = "SELECT * FROM FlagTable WHERE  ((FlaCat=" & JetDataAccess.String_to_SQL(LicenseCategory) & _
                    ") AND (FlaNam=" & JetDataAccess.String_to_SQL(LicenseName) & ")) ORDER BY OffLocID;"
            End If

            'Get the value from the database
            Try
                CN.Open()
                Dim CM As New OleDbCommand(SQL, CN)
                Dim DR As OleDbDataReader = CM.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.SingleRow)
                Dim bFoundValue As Boolean = False
                Dim theValue As Integer = 0
                If DR.Read Then    'Return whatever we find on the first record
                    ' The integer flag lives in FlaFla. The string overload reads FlaMem instead.
                    theValue = CInt(DR.Item("FlaFla"))
                    bFoundValue = (CInt(DR.Item("OffLocID")) = -1)
                    If Not bFoundValue Then SetFlagTableLicenseOption(LicenseCategory, LicenseName, theValue)
                Else
                    theValue = DefaultValue
                End If
                CN.Close()

                Return theValue
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' Same lookup and normalising rewrite as the integer overload, but the value comes from
        ''' the FlaMem text column, and DBNull reads as an empty string.
        ''' </summary>
        Private Function GetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal DefaultValue As String) As String

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))

            Dim SQL As String

            LicenseCategory = LicenseCategory.Trim

            'Build SQL
            If LicenseCategory = "" Then
                SQL = "SELECT * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam=" & _
                    JetDataAccess.String_to_SQL(LicenseName) & ")) ORDER BY OffLocID;"
            Else
                SQL = "SELECT * FROM FlagTable WHERE  ((FlaCat=" & JetDataAccess.String_to_SQL(LicenseCategory) & _
                    ") AND (FlaNam=" & JetDataAccess.String_to_SQL(LicenseName) & ")) ORDER BY OffLocID;"
            End If

            'Get the value from the database
            Try
                Dim bFoundValue As Boolean = False
                Dim theValue As String = ""
                CN.Open()
                Dim CM As New OleDbCommand(SQL, CN)
                Dim DR As OleDbDataReader = CM.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.SingleRow)
                If DR.Read Then   'Return whatever we find on the first record
                    theValue = "" & DR.Item("FlaMem")
                    bFoundValue = (CInt(DR.Item("OffLocID")) = -1)
                    If Not bFoundValue Then SetFlagTableLicenseOption(LicenseCategory, LicenseName, theValue)
                Else
                    theValue = DefaultValue
                End If
                CN.Close()

                Return theValue
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' LicenseName is used directly as the column name on the first LicTable row. If the table
        ''' is empty, DefaultValue is returned. CInt on a null column raises an exception, which
        ''' reaches the caller because there is no Catch.
        ''' </summary>
        Private Function GetLicTableLicenseOption(ByVal LicenseName As String, ByVal DefaultValue As Integer) As Integer

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim SQL As String

            'Get the value from the database
            SQL = "SELECT * FROM LicTable;"
            Try
                CN.Open()
                Dim CM As New OleDbCommand(SQL, CN)
                Dim theValue As Integer = 0
                Dim DR As OleDbDataReader = CM.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.SingleRow)
                If DR.Read Then   'Return whatever we find
                    theValue = CInt(DR.Item(LicenseName))
                Else
                    theValue = DefaultValue
                End If
                CN.Close()

                Return theValue
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' String counterpart of the integer reader. Prefixing "" turns a DBNull column into an
        ''' empty string.
        ''' </summary>
        Private Function GetLicTableLicenseOption(ByVal LicenseName As String, ByVal DefaultValue As String) As String

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim SQL As String

            'Get the value from the database
            SQL = "SELECT * FROM LicTable;"
            Try
                CN.Open()
                Dim CM As New OleDbCommand(SQL, CN)
                Dim theValue As String = ""
                Dim DR As OleDbDataReader = CM.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.SingleRow)
                If DR.Read Then   'Return whatever we find
                    theValue = "" & DR.Item(LicenseName)
                Else
                    theValue = DefaultValue
                End If
                CN.Close()

                Return theValue
            Finally
                CN.Close()
            End Try

        End Function

#Region " Gets "

#End Region

#Region " Updates "

        ''' <summary>
        ''' Comparing against the stored value first returns False when nothing would change. When
        ''' no row exists and OptionValue equals DefaultValue, no row is created. For example, the
        ''' City setter passes "" as default, so setting City to "" with no stored row writes
        ''' nothing.
        ''' </summary>
        Private Function SetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal OptionValue As Integer, ByVal DefaultValue As Integer) As Boolean
            'Get the value, then set it, so we can be sure create a record if needed
            If GetFlagTableLicenseOption(LicenseCategory, LicenseName, DefaultValue) = OptionValue Then Return False
            Return SetFlagTableLicenseOption(LicenseCategory, LicenseName, OptionValue)
        End Function

        Private Function SetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal OptionValue As String, ByVal DefaultValue As String) As Boolean
            'Get the value, then set it, so we can be sure create a record if needed
            If GetFlagTableLicenseOption(LicenseCategory, LicenseName, DefaultValue) = OptionValue Then Return False
            Return SetFlagTableLicenseOption(LicenseCategory, LicenseName, OptionValue)
        End Function

        ''' <summary>
        ''' Replaces rather than updates: every row matching the category and name, across all
        ''' OffLocIDs, is deleted, then one -1 row is inserted. The two statements run on one
        ''' connection without a transaction, so a failure between them can leave the key with no
        ''' row. Any exception returns False.
        ''' </summary>
        Private Function SetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal OptionValue As Integer) As Boolean

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim CM As OleDbCommand
            LicenseCategory = LicenseCategory.Trim

            Dim SQL As String
            If LicenseCategory = "" Then
                'Create the record's SQL
                SQL = "DELETE * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam=" & _
                        JetDataAccess.String_to_SQL(LicenseName) & "));"
            Else
                'Create the record's SQL
                SQL = "DELETE * FROM FlagTable WHERE  ((FlaCat=" & JetDataAccess.String_to_SQL(LicenseCategory) & _
                        ") AND (FlaNam=" & JetDataAccess.String_to_SQL(LicenseName) & "));"
            End If

            CM = New OleDbCommand(SQL, CN)
            Try
                CN.Open()
                CM.ExecuteNonQuery()

                ' The integer variant fills only FlaFla, so FlaMem takes its column default.
                SQL = "INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla) " & _
                    "VALUES (-1, " & JetDataAccess.String_to_SQL(LicenseCategory) & _
                        ", " & JetDataAccess.String_to_SQL(LicenseName) & ", " & CStr(OptionValue) & ");"
                CM = New OleDbCommand(SQL, CN)
                CM.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                Return False
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' Same delete-then-insert replacement as the integer version, but the text is stored in
        ''' FlaMem and FlaFla is written as 0.
        ''' </summary>
        Private Function SetFlagTableLicenseOption(ByVal LicenseCategory As String, ByVal LicenseName As String, ByVal OptionValue As String) As Boolean

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim CM As OleDbCommand
            LicenseCategory = LicenseCategory.Trim

            Dim SQL As String
            If LicenseCategory = "" Then
                'Create the record's SQL
                SQL = "DELETE * FROM FlagTable WHERE  (((FlaCat='') or (FlaCat Is Null)) AND (FlaNam=" & _
                        JetDataAccess.String_to_SQL(LicenseName) & "));"
            Else
                'Create the record's SQL
                SQL = "DELETE * FROM FlagTable WHERE  ((FlaCat=" & JetDataAccess.String_to_SQL(LicenseCategory) & _
                        ") AND (FlaNam=" & JetDataAccess.String_to_SQL(LicenseName) & "));"
            End If

            CM = New OleDbCommand(SQL, CN)
            Try
                CN.Open()
                CM.ExecuteNonQuery()

                SQL = "INSERT INTO FlagTable (OffLocID, FlaCat, FlaNam, FlaFla, FlaMem) " & _
                    "VALUES (-1, " & JetDataAccess.String_to_SQL(LicenseCategory) & _
                        ", " & JetDataAccess.String_to_SQL(LicenseName) & _
                        ", 0, " & JetDataAccess.String_to_SQL(OptionValue) & ");"
                CM = New OleDbCommand(SQL, CN)
                CM.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                Return False
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' The value comparison means an unchanged value returns False without opening a write
        ''' connection. The UPDATE has no WHERE clause, so it sets the column on every LicTable row.
        ''' </summary>
        Private Function SetLicTableLicenseOption(ByVal LicenseName As String, ByVal OptionValue As Integer, ByVal DefaultValue As Integer) As Boolean
            'Only update when the stored value differs
            If GetLicTableLicenseOption(LicenseName, DefaultValue) = OptionValue Then Return False

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim CM As OleDbCommand

            'Create the record's SQL
            Dim SQL As String = "UPDATE LICTABLE SET " & LicenseName & "=" & CStr(OptionValue) & ";"

            CM = New OleDbCommand(SQL, CN)
            Try
                CN.Open()
                CM.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                Return False
            Finally
                CN.Close()
            End Try

        End Function

        ''' <summary>
        ''' String counterpart of the integer update. The value is passed through String_to_SQL
        ''' before it is placed in the statement.
        ''' </summary>
        Private Function SetLicTableLicenseOption(ByVal LicenseName As String, ByVal OptionValue As String, ByVal DefaultValue As String) As Boolean
            'Only update when the stored value differs
            If GetLicTableLicenseOption(LicenseName, DefaultValue) = OptionValue Then Return False

            Dim CN As New OleDbConnection(JetDataAccess.Connect_Jet40(DataFileName))
            Dim CM As OleDbCommand

            'Create the record's SQL
            Dim SQL As String = "UPDATE LICTABLE SET " & LicenseName & "=" & JetDataAccess.String_to_SQL(OptionValue) & ";"

            CM = New OleDbCommand(SQL, CN)
            Try
                CN.Open()
                CM.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                Return False
            Finally
                CN.Close()
            End Try

        End Function

#End Region

#End Region

#Region " Private License Utility Methods "

        ''' <summary>
        ''' A worked example: a valid number "000000000A1B2C3" gives "&amp;HA1B2C3", which CInt
        ''' parses as hexadecimal into 10597059. The validity check guarantees exactly 15
        ''' characters, so taking the last 6 is always in range, and six hex digits always fit in an
        ''' Integer.
        ''' </summary>
        Private Function LicenseToClientID() As Integer
            'License numbers are hex numbers; the last digits are unique per customer
            'The client ID is the value of the last 6 hex digits
            If License Is Nothing OrElse Not License.IsValid Then Return 0
            Dim s As String = License.Number
            s = "&H" & s.Substring(s.Length - 6)
            Return CInt(s)
        End Function

#End Region

        ''' <summary>
        ''' The ByRef City, State and Zip values are cleared on entry, so incoming values are
        ''' discarded. Tracing "Springfield, IL 62704": commas become spaces, and the zip scan
        ''' collects the first run of digits and hyphens from the original text, "62704". That run
        ''' is cut from the buffer, leaving "Springfield  IL". The last word is exactly two
        ''' characters, so State becomes "IL", and City is title-cased to "Springfield".
        ''' </summary>
        Private Sub Add2CSZ(ByVal Text As String, ByRef City As String, ByRef State As String, ByRef Zip As String)
            'Lifted from SchProg.vbp. Expects City\State\Zip to contain "concatenatable" values
            'on entry, i.e., there should be preset spaces between words and no leading spaces
            'added on the left
            Dim I As Integer

            City = String.Empty
            State = String.Empty
            Zip = String.Empty
            'Parse get out any ZIP code chars
            Dim TextBuf As String = Text.Replace(",", " ").Trim
            If TextBuf = String.Empty Then Exit Sub

            Dim ZipStarted As Integer = 0
            ' ZipStarted turns non-zero at the first digit or hyphen. The first later character
            ' outside that set ends the scan, so only the first such run is kept.
            For I = 0 To Text.Length - 1
                If "0123456789-".IndexOf(Text.Substring(I, 1)) > -1 Then
                    Zip &= Text.Substring(I, 1)
                    ZipStarted = -1
                ElseIf ZipStarted <> 0 Then
                    Exit For
                End If
            Next I
            ' For strings, > "" is true for any non-empty value. InStr is 1-based and returns 0
            ' when the text is not found, so the removal runs only on a match.
            If Zip > "" Then
                I = InStr(TextBuf, Zip)
                If I Then
                    TextBuf = Trim$(Left$(TextBuf, I - 1) & Mid$(TextBuf, I + Len(Zip)))
                End If
            End If
            'Parse out city & state
            I = TextBuf.LastIndexOf(" ")
            ' State is taken only when the last space-separated word has exactly two characters.
            ' Otherwise the whole remaining buffer becomes the city.
            If I > 0 Then
                If TextBuf.Length - 1 - I = 2 Then
                    State = TextBuf.Substring(I + 1).Trim
                    TextBuf = TextBuf.Substring(0, I).Trim
                End If
            End If
            City = System.Threading.Thread.CurrentThread.CurrentCulture.TextInfo.ToTitleCase(TextBuf)
            State = State.ToUpper
        End Sub

        Private Sub OpenConnection(ByVal RetryOnError As Boolean)
        End Sub

        Private Sub OpenConnection()
            'Overloaded method to open a connection and retry on error
            OpenConnection(True)
        End Sub

        Private Sub CloseConnection()
        End Sub

#End Region

#End Region

#Region " Sub Classes "

        ''' <summary>
        ''' Holds license details read from the LicTable row handed in by Init_Practice. Its
        ''' sub-objects read their flags from the same row during construction.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)> Public Class LicenseObject

#Region " Private Variables, Keys, and methods "

            Private CN As OleDbConnection

#Region " Private Variable Declarations "

            Private _Type As LicenseTypes
            Private _Options As LicenseOptions
            Protected _Locations As Integer = 1
            Private _Number As String = String.Empty
            Private _PurchaseDate As Date = Nothing

#End Region

#End Region

#Region " Properties "

            Public ReadOnly Property Type() As LicenseTypes
                Get
                    Return _Type
                End Get
            End Property

            Public ReadOnly Property Options() As LicenseOptions
                Get
                    Return _Options
                End Get
            End Property

            Public ReadOnly Property Locations() As Integer
                Get
                    Return _Locations
                End Get
            End Property

            ''' <summary>
            ''' Shorter numbers are left-padded with zeros to 15 characters, and the padded value is
            ''' written back into _Number. For example, "123" becomes "000000000000123". Numbers of
            ''' 15 or more characters are returned unchanged.
            ''' </summary>
            Public ReadOnly Property Number() As String
                Get
                    If _Number.Length < 15 Then
                        _Number = _Number.Insert(0, "000000000000000")
                        _Number = _Number.Substring(_Number.Length - 15)
                    End If
                    Return _Number
                End Get
            End Property

            Public ReadOnly Property PurchaseDate() As Date
                Get
                    Return _PurchaseDate
                End Get
            End Property

            Public ReadOnly Property IsValid() As Boolean
                Get
                    ' A number is valid only when it is exactly 15 characters long and not all
                    ' zeros. The check uses the stored field, not the Number property.
                    If _Number.Length <> 15 OrElse _Number = "000000000000000" Then Return False
                    Return True
                End Get
            End Property

#End Region

#Region " Sub New "

            ''' <summary>
            ''' The reader must already be positioned on a LicTable row. If LicPurDat cannot be
            ''' converted to a Date, for example when it is DBNull, today's date is used instead.
            ''' </summary>
            Public Sub New(ByVal DR As OleDbDataReader, ByVal CN As OleDbConnection)
                Me.CN = CN

                _Locations = CInt(DR.Item("LicNumLoc"))
                _Number = "" & DR.Item("LicLicNum")
                Try
                    _PurchaseDate = CType(DR.Item("LicPurDat"), Date)
                Catch ex As Exception
                    _PurchaseDate = Date.Today
                End Try

                _Type = New LicenseTypes(DR, CN)

                _Options = New LicenseOptions(DR, CN)
            End Sub

#End Region

#Region " Sub Sync "

#End Region

#Region " Sub Classes "

            <EditorBrowsable(EditorBrowsableState.Never)> Public Class LicenseTypes

#Region " Private Variables, Keys, and methods "

                Private CN As OleDbConnection

#End Region

#Region " Properties "

#End Region

                Public Full As Boolean
                Public Lite As Boolean
                Public Medical As Boolean
                Public EClaimStandAlone As Boolean
                Public ANSStandAlone As Boolean
                Public AGDPackage As Boolean
                Public OCSStandAlone As Boolean

#Region " Sub New "

                ''' <summary>
                ''' Only Full and Lite are read from the row. The other type flags keep their
                ''' default of False.
                ''' </summary>
                Public Sub New(ByVal DR As OleDbDataReader, ByVal CN As OleDbConnection)
                    Me.CN = CN

                    Full = CBool(DR.Item("LicOptFul"))
                    Lite = CBool(DR.Item("LicOptLit"))

                End Sub

#End Region

#Region " Sub Sync "

#End Region

            End Class

            <EditorBrowsable(EditorBrowsableState.Never)> Public Class LicenseOptions

#Region " Private Variables, Keys, and methods "

                Private CN As OleDbConnection

#End Region

#Region " Properties "

#End Region

                Public TMD As Boolean
                Public MultiUser As Boolean
                Public CDSQRP As Boolean
                Public Teacher As Boolean
                Public Imaging As Boolean
                Public Charting As Boolean

                Public eClaims As Boolean
                Public CDT3Conversion As Boolean
                Public ANSClaims As Boolean

                Public BillingService As Boolean
                Public CreditCard As Boolean
                Public AutomatedRoutines As Boolean

#Region " Sub New "

                ''' <summary>
                ''' Six flags are read from the row. The remaining option fields keep their default
                ''' of False.
                ''' </summary>
                Public Sub New(ByVal DR As OleDbDataReader, ByVal CN As OleDbConnection)
                    Me.CN = CN

                    TMD = CBool(DR.Item("LicOptTMD"))
                    MultiUser = CBool(DR.Item("LicOptMul"))

                    CDSQRP = CBool(DR.Item("LicOptQrp"))
                    Teacher = CBool(DR.Item("LicOptTea"))

                    Imaging = CBool(DR.Item("LicOptX1"))
                    Charting = CBool(DR.Item("LicOptX2"))
                End Sub

#End Region

#Region " Sub Sync "

#End Region

            End Class

#End Region

        End Class

        ''' <summary>
        ''' Unknown is not handled by GetDatabaseLicense or SetDatabaseLicense, which fall through
        ''' to their default returns.
        ''' </summary>
        Public Enum LicenseLocations
            Unknown = 0
            LicTable = 1
            FlagTable = 2
        End Enum

#End Region

    End Class

End Namespace
