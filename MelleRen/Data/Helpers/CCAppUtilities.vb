Imports System.Text.RegularExpressions

Imports MelleRen.UI
Imports MelleRen.Data
Imports MelleRen.UI.Wizards.Pages
Imports MelleRen.CodeModules

Namespace Data.Helpers
Friend Class CCAppUtilities
#Region "INITIALIZATION"
    ''' <summary>
    ''' Supplies the OleDb connection (CCDatabase) used by the login and application methods; the
    ''' methods that take a step argument use that step's connection instead.
    ''' </summary>
    Private WizardStep As BaseCCAppStep

    ''' <summary>
    ''' The step is only stored here, so its CCDatabase must be set before any login or application
    ''' method is called.
    ''' </summary>
    Friend Sub New(ByVal CurrentWizardStep As BaseCCAppStep)

        WizardStep = CurrentWizardStep
    End Sub

#End Region

#Region "Login/Password functions"

    ''' <summary>
    ''' Reports whether at least one login row exists at all, whatever the user name.
    ''' </summary>
    Public Function LoginCreated() As Boolean

        Dim theConnection As OleDb.OleDbConnection = WizardStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        Dim theCount As Integer

        Dim SQLCount As String = _
            "SELECT COUNT(*) " & _
            "FROM UserSetupTable;"

        ' Each method here opens this shared connection and closes it before returning, so it must
        ' be closed on entry; OleDbConnection.Open throws InvalidOperationException on a
        ' connection that is already open.
        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLCount, theConnection)
        theCMD.CommandType = CommandType.Text

        theCount = CType(theCMD.ExecuteScalar(), Integer)

        theCMD = Nothing

        theConnection.Close()

        ' A count of 0 means an empty table, so the result is False.
        Return (theCount > 0)

    End Function

    ''' <summary>
    ''' Counts rows whose usLogNam equals the trimmed name; any count above zero returns True,
    ''' duplicates included.
    ''' </summary>
    Public Function LoginExists(ByVal UserName As String) As Boolean

        Dim theConnection As OleDb.OleDbConnection = WizardStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        Dim theCount As Integer

        ' Trimming makes " bob " and "bob" look up the same row, the same way CheckLogin trims
        ' before its queries.
        UserName = UserName.Trim()

        Dim SQLCount As String = _
                     "SELECT COUNT(*) " & _
                     "FROM UserSetupTable " & _
                     "WHERE usLogNam=" & DataAccess.String_to_SQL(UserName) & _
                     ";"

        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLCount, theConnection)
        theCMD.CommandType = CommandType.Text

        theCount = CType(theCMD.ExecuteScalar(), Integer)

        theCMD = Nothing

        theConnection.Close()

        Return (theCount > 0)

    End Function

    ''' <summary>
    ''' Returns True only when the trimmed name has a stored password value that CompareString2Hash
    ''' accepts for the given plain password. On success ApplicationID receives usccaID. On a wrong
    ''' password ApplicationID becomes 0 and Hint receives the decrypted hint. An unknown name
    ''' returns False and leaves ApplicationID unchanged.
    ''' </summary>
    Public Function CheckLogin(ByVal UserName As String, ByVal Password As String, _
                               ByRef ApplicationID As Long, ByRef Hint As String) As Boolean

        Dim theConnection As OleDb.OleDbConnection = WizardStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        'initialize parameters to default values
        Hint = ""

        UserName = UserName.Trim()

        'dims to find appropriate password
        Dim theSQL As String = _
            "SELECT usPasWor " & _
            "FROM UserSetupTable " & _
            "WHERE usLogNam=" & DataAccess.String_to_SQL(UserName) & _
            ";"

        Dim TruePassword As String

        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(theSQL, theConnection)
        theCMD.CommandType = CommandType.Text

        ' ExecuteScalar returns Nothing when no row matches, and the check below treats that as an
        ' unknown user.
        TruePassword = CType(theCMD.ExecuteScalar(), String)

        theConnection.Close()
        theCMD = Nothing

        If TruePassword Is Nothing Then
            ' User Not Found
            Return False
        Else
            ' A stored value made only of spaces is also treated as no login.
            If TruePassword.Trim() = "" Then
                ' User Not Found
                Return False
            End If
        End If

        ' The stored value, not the typed password, goes into the second query, so the usccaID
        ' lookup matches the same row whose value was just checked.
        If Romulan.CompareString2Hash(Password, TruePassword) Then
            'Load user information
            theConnection.Open()
            theSQL = _
                    "SELECT usccaID " & _
                    "FROM UserSetupTable " & _
                    "WHERE (usLogNam=" & DataAccess.String_to_SQL(UserName) & _
                    ") AND (usPasWor=" & DataAccess.String_to_SQL(TruePassword) & _
                    ");"

            theCMD = New OleDb.OleDbCommand(theSQL, theConnection)
            theCMD.CommandType = CommandType.Text

            ' When several rows share the name and value, ExecuteScalar takes the usccaID of the
            ' first row returned.
            ApplicationID = CType(theCMD.ExecuteScalar(), Long)

            theConnection.Close()
            theCMD = Nothing

            Return True
        Else
            'Invalid Password
            ApplicationID = 0

            theSQL = _
            "SELECT usHin " & _
            "FROM UserSetupTable " & _
            "WHERE usLogNam=" & DataAccess.String_to_SQL(UserName) & _
            ";"

            Dim DBResult As String

            theConnection.Open()
            theCMD = New OleDb.OleDbCommand(theSQL, theConnection)
            theCMD.CommandType = CommandType.Text

            DBResult = CType(theCMD.ExecuteScalar(), String)

            theConnection.Close()
            theCMD = Nothing

            ' The hint is decrypted with the trimmed, lower-cased name as key, the same key
            ' AddLogin encrypts with, so "Bob " and "bob" give the same key.
            DBResult = Romulan.DecryptTripleDES(DBResult, UserName.Trim().ToLower())
            ' Hint stays "" when decryption yields Nothing.
            If Not DBResult Is Nothing Then
                Hint = DBResult
            End If

            Return False
        End If


    End Function

    ''' <summary>
    ''' Creates a new CCAppTable row through StartApplication first, so ApplicationID holds the new
    ''' ID even if the insert below or the final check fails.
    ''' </summary>
    Public Function AddLogin(ByVal UserName As String, ByVal Password As String, _
                               ByVal Hint As String, ByRef ApplicationID As Long) As Boolean
        Dim theConnection As OleDb.OleDbConnection = WizardStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        'Make a new Application
        'Establish a new ID for the application.
        ApplicationID = StartApplication()

        'now we establish a record in the UserSetupTable
        'First, we need the hash for the password
        Dim SQLInsert As String = _
            "INSERT INTO UserSetupTable (usccaID, usLogNam, usPasWor, usHin) " & _
            "VALUES (" & CStr(ApplicationID) & ", " & _
            DataAccess.String_to_SQL(UserName) & ", " & _
            DataAccess.String_to_SQL(Romulan.GenerateHash(Password)) & ", " & _
            DataAccess.String_to_SQL(Romulan.EncryptTripleDES(Hint, UserName.Trim().ToLower())) & _
            ");"
        ' The insert above stores GenerateHash of the password and the hint encrypted with the
        ' trimmed, lower-cased name, which are the forms CheckLogin reads back.
        Dim AffectedRows As Integer

        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLInsert, theConnection)
        theCMD.CommandType = CommandType.Text

        AffectedRows = theCMD.ExecuteNonQuery()

        theConnection.Close()
        theCMD = Nothing

        Dim ReturnedHint As String
        ' Passing Nothing to the ByRef ApplicationID makes VB use a temporary, so CheckLogin
        ' cannot overwrite the ID from StartApplication; the result is True when the new row
        ' verifies with the same password.
        Return CheckLogin(UserName, Password, Nothing, ReturnedHint)
    End Function

    ''' <summary>
    ''' Matches 8 to 10 characters that contain at least one digit, one lower-case letter and one
    ''' upper-case letter: "Abcdef12" passes, "abcdef12" fails for lack of an upper-case letter, and
    ''' "Abcdefgh123" fails at 11 characters.
    ''' </summary>
    Private Function IsPasswordStrong(ByVal password As String) As Boolean
        Return Regex.IsMatch(password, "^(?=.*\d)(?=.*[a-z])(?=.*[A-Z]).{8,10}$")
    End Function

#End Region

#Region "Application functions"


    ''' <summary>
    ''' Inserts a CCAppTable row with ccaPraOffID 0 and returns the identity value the database
    ''' assigned to that row.
    ''' </summary>
    Public Function StartApplication() As Integer
        Dim theConnection As OleDb.OleDbConnection = WizardStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        Dim ApplicationID As Integer


        Dim SQLInsert As String = _
            "INSERT INTO CCAppTable (ccaPraOffID) " & _
                  "VALUES (0);"
        Dim AffectedRows As Integer

        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLInsert, theConnection)
        theCMD.CommandType = CommandType.Text

        AffectedRows = theCMD.ExecuteNonQuery()

        ' Trying for the ID
        theCMD = New OleDb.OleDbCommand("SELECT @@IDENTITY", theConnection)
        theCMD.CommandType = CommandType.Text

        ' SELECT @@IDENTITY runs on the same still-open connection because it reports the last
        ' identity generated on that connection; closing the connection in between would lose the
        ' value.
        ApplicationID = CInt(theCMD.ExecuteScalar())

        theConnection.Close()
        theCMD = Nothing

        Return ApplicationID

    End Function

#End Region

#Region "Data Binding Commands"
    ''' <summary>
    ''' Both data methods pass the step's parent form to DataBoundControlUtilities; CType throws
    ''' InvalidCastException if the parent form is not a BaseForm.
    ''' </summary>
    Public Function LoadData(ByVal CurStep As BaseCCAppStep) As Boolean
        Dim dbCU As New DataBoundControlUtilities()

        Return dbCU.LoadDBForm(CType(CurStep.ParentForm, BaseForm))
    End Function

    Public Function SaveData(ByVal CurStep As BaseCCAppStep) As Boolean
        Dim dbCU As New DataBoundControlUtilities()

        Return dbCU.SaveDBForm(CType(CurStep.ParentForm, BaseForm))

    End Function

#End Region

#Region "Ownership Type Methods"

    ''' <summary>
    ''' Refills the list from the ovText column of OwnershipValues, with an empty first entry so
    ''' that no ownership type can be chosen. It returns False when the form's connection is missing
    ''' or has no connection string. It also returns False when the top-level control is not an
    ''' IDataBoundForm, because the function then ends without a Return and a Boolean function
    ''' yields False.
    ''' </summary>
    Public Function OwnershipTypesToControl(ByVal LST As ComboBox) As Boolean
        ' Clearing happens before the form check, so a False result still leaves the list empty.
        LST.Items.Clear()
        Dim thisForm As IDataBoundForm
        If TypeOf LST.TopLevelControl Is IDataBoundForm Then
            thisForm = CType(LST.TopLevelControl, IDataBoundForm)
            Dim theConnection As OleDb.OleDbConnection = thisForm.DBConnection

            If theConnection Is Nothing Then
                Return False
            End If
            If theConnection.ConnectionString = "" Then
                Return False
            End If

            ' The connection is opened only if it was closed, and closed again only in that case,
            ' so a form that already holds it open keeps it open.
            Dim OpenedHere As Boolean = theConnection.State = ConnectionState.Closed
            If OpenedHere Then
                theConnection.Open()
            End If

            Dim strQuery As String = "SELECT * FROM OwnershipValues;"
            Dim theCMD As New System.Data.OleDb.OleDbCommand(strQuery, theConnection)
            theCMD.CommandType = CommandType.Text

            Dim DR As System.Data.OleDb.OleDbDataReader
            DR = theCMD.ExecuteReader(CommandBehavior.Default)

            LST.Items.Add("")
            Do While DR.Read()
                LST.Items.Add(DR.Item("ovText"))
            Loop

            DR.Close()
            If OpenedHere Then
                theConnection.Close()
            End If

            Return True
        End If
    End Function

    ''' <summary>
    ''' Same steps and results as the ComboBox overload, for a ListBox.
    ''' </summary>
    Public Function OwnershipTypesToControl(ByVal LST As ListBox) As Boolean
        LST.Items.Clear()
        Dim thisForm As IDataBoundForm
        If TypeOf LST.TopLevelControl Is IDataBoundForm Then
            thisForm = CType(LST.TopLevelControl, IDataBoundForm)
            Dim theConnection As OleDb.OleDbConnection = thisForm.DBConnection

            If theConnection Is Nothing Then
                Return False
            End If
            If theConnection.ConnectionString = "" Then
                Return False
            End If

            Dim OpenedHere As Boolean = theConnection.State = ConnectionState.Closed
            If OpenedHere Then
                theConnection.Open()
            End If

            Dim strQuery As String = "SELECT * FROM OwnershipValues;"
            Dim theCMD As New System.Data.OleDb.OleDbCommand(strQuery, theConnection)
            theCMD.CommandType = CommandType.Text

            Dim DR As System.Data.OleDb.OleDbDataReader
            DR = theCMD.ExecuteReader(CommandBehavior.Default)

            LST.Items.Add("")
            Do While DR.Read()
                LST.Items.Add(DR.Item("ovText"))
            Loop

            DR.Close()
            If OpenedHere Then
                theConnection.Close()
            End If

            Return True
        End If
    End Function

#End Region

#Region "CCApp Data Extractor - Review Data"
    ''' <summary>
    ''' Returns an open reader over the joined row for this application ID;
    ''' CommandBehavior.CloseConnection closes CCDatabase when the caller closes the reader, so the
    ''' caller must close it before anything opens the connection again.
    ''' </summary>
    Public Function GetApplicationData(ByVal CurStep As BaseCCAppStep) As OleDb.OleDbDataReader

        Dim theConnection As OleDb.OleDbConnection = CurStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand

        Dim SQLget As String = _
                "SELECT CCAppTable.*, CCApp2Table.*, CCApp4Table.*, CCApp5Table.*, CCApp6Table.*, CCApp8Table.*, CCApp5_1Table.*  " & _
                "FROM  (((((CCAppTable INNER JOIN CCApp2Table ON CCAppTable.ccaID = CCApp2Table.cca2AppID) INNER JOIN CCApp4Table ON CCAppTable.ccaID = CCApp4Table.cca4AppID) INNER JOIN CCApp5Table ON CCAppTable.ccaID = CCApp5Table.cca5AppID) INNER JOIN CCApp6Table ON CCAppTable.ccaID = CCApp6Table.cca6AppID) INNER JOIN CCApp8Table ON CCAppTable.ccaID = CCApp8Table.cca8AppID) Left JOIN CCApp5_1Table ON CCAppTable.ccaID = CCApp5_1Table.cca5_1AppID " & _
                "WHERE CCAppTable.ccaID=" & CurStep.ApplicationID & ";"

        ' The inner joins mean no row comes back unless CCApp2, 4, 5, 6 and 8 all hold a row for
        ' this ID; CCApp5_1Table is a left join, so its columns come back null when it has no row.
        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLget, theConnection)
        theCMD.CommandType = CommandType.Text

        Return theCMD.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Counts the non-null ccAID values in CCAppTable; because the reader uses CloseConnection,
    ''' DR.Close also closes the connection.
    ''' </summary>
    Public Function GetPreviousLonginCount(ByVal CurStep As BaseCCAppStep) As Integer

        Dim theConnection As OleDb.OleDbConnection = CurStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand
        Dim DR As System.Data.OleDb.OleDbDataReader
        Dim Rows As Long

        Dim SQLget As String = _
                "SELECT count(CCAppTable.ccAID) " & _
                "FROM  CCAppTable; "

        theConnection.Open()
        theCMD = New OleDb.OleDbCommand(SQLget, theConnection)
        theCMD.CommandType = CommandType.Text

        DR = theCMD.ExecuteReader(CommandBehavior.CloseConnection)
        If DR.Read() Then
            Rows = CLng(DR(0))
        Else
            Rows = 0
        End If
        DR.Close()

        ' The Long count is narrowed to Integer.
        Return CType(Rows, Integer)
    End Function
#End Region

#Region "Delete Old Record"
    ''' <summary>
    ''' Empties every application table plus CCSetupTable and UserSetupTable on one open connection,
    ''' reusing one command by changing CommandText; afterwards LoginCreated returns False.
    ''' </summary>
    Public Function DeleteAllSetup(ByVal CurStep As BaseCCAppStep) As Integer
        Dim theAffectedRows As Integer
        Dim theConnection As OleDb.OleDbConnection = CurStep.CCDatabase
        Dim theCMD As OleDb.OleDbCommand
        Dim SQLdelete As String
        Dim Rows As Long

        theConnection.Open()

        ' No transaction wraps these deletes, so an exception partway through leaves the earlier
        ' tables already emptied.
        SQLdelete = "Delete * FROM  CCAppTable;"
        theCMD = New OleDb.OleDbCommand(SQLdelete, theConnection)
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp2Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp3Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp4Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp5Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp5_1Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp6Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp7Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp8Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCAppStatusTable;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCApp8Table;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  CCSetupTable;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        SQLdelete = "Delete * FROM  UserSetupTable;"
        theCMD.CommandText = SQLdelete
        Rows = theCMD.ExecuteNonQuery()

        theCMD.Dispose()
        theConnection.Close()

        Return theAffectedRows
    End Function

#End Region

End Class
End Namespace
