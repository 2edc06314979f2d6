''' <summary>
''' Exercises the save and load round trip of a bound form against a fresh practice database, where
''' bound text boxes and labels carry column values between the form and its source table. Each test
''' saves first, then clears or changes a control, loads again, and checks both the controls and the
''' rows through direct scalar queries. The row is picked by the key column and value, by a where
''' clause, or by a search column and value. The key of the row read is expected to be written back
''' into the form, so a later save updates that row.
''' </summary>
Public Class DBFormTests

    <Fact>
    Public Sub LoadsAndSavesTheBoundRowByKeySearchOrWhere()
        Dim Cn As New OleDbConnection(Connect_Jet40(Practice.NewDataFolder() & "\MOGOWIN.MDB"))
        Dim Utils As New DataBoundControlUtilities
        Dim F As New BaseForm With {.DBConnection = Cn, .DBSource = "PATABLE", .DBKeyColumn = "pID"}
        Dim Last As New DataBoundTextBox With {.DBCColumn = "pLASNAM"}
        Dim First As New DataBoundTextBox With {.DBCColumn = "pFIRNAM"}
        Dim Box As New GroupBox
        ' First sits inside a group box, so save and load must reach bound controls in nested
        ' containers, not only the form's direct children.
        Box.Controls.Add(First)
        F.Controls.Add(Last) : F.Controls.Add(Box)

        ' Key 0: each save is a new row.
        Last.Text = "Smith" : First.Text = "Ann"
        Assert.True(Utils.SaveDBForm(F))
        Last.Text = "Jones" : First.Text = "Bob"
        Assert.True(Utils.SaveDBForm(F))
        ' Exec opens and closes the connection itself when it finds it closed, so these checks
        ' leave the form's use of Cn undisturbed.
        Assert.Equal(2, CInt(Exec(Cn, "SELECT COUNT(*) FROM PATABLE")))

        ' Pointing the key at the Smith row switches the next save from insert to update, which
        ' the unchanged count of 2 below confirms.
        F.DBKeyValue = CInt(Exec(Cn, "SELECT pID FROM PATABLE WHERE pLASNAM=?", "Smith"))
        Assert.True(Utils.LoadDBForm(F))
        Assert.Equal("Ann", First.Text)
        ' Load is expected to set MaxLength to 50 for this column; a plain text box would still
        ' report its default of 32767.
        Assert.Equal(50, First.MaxLength)
        First.Text = "Anne"
        Assert.True(Utils.SaveDBForm(F))
        Assert.Equal("Anne", Exec(Cn, "SELECT pFIRNAM FROM PATABLE WHERE pID=?", F.DBKeyValue))
        Assert.Equal(2, CInt(Exec(Cn, "SELECT COUNT(*) FROM PATABLE")))

        ' A where clause wins over the key, and the key of the row read is kept.
        F.DBWhereClause = "WHERE pLASNAM='Jones'"
        ' The key still points at the Smith row here, so reading Bob shows the clause is used in
        ' place of the key.
        Assert.True(Utils.LoadDBForm(F))
        Assert.Equal("Bob", First.Text)
        ' Overwriting the key with the id of the row actually read means a later save would update
        ' Jones, not Smith.
        Assert.Equal(CInt(Exec(Cn, "SELECT pID FROM PATABLE WHERE pLASNAM=?", "Jones")), F.DBKeyValue)

        ' A search column locates the row through its value and is written into a new row.
        Dim Fam As New BaseForm With {.DBConnection = Cn, .DBSource = "FAMTABLE", .DBSearchColumn = "fMEMID", .DBSearchValue = 7}
        Dim Rsp As New DataBoundLabel With {.DBCColumn = "fRSPID", .Text = "3"}
        Fam.Controls.Add(Rsp)
        Assert.True(Utils.SaveDBForm(Fam))
        ' Clearing the label first means the 3 asserted after loading must come from the table.
        Rsp.Text = ""
        Assert.True(Utils.LoadDBForm(Fam))
        Assert.Equal("3", Rsp.Text)
        ' Every save and load above is expected to leave the shared connection closed.
        Assert.Equal(ConnectionState.Closed, Cn.State)
    End Sub

    <Fact>
    Public Sub SelectsKeyAndSearchColumnsWhoseNamesALongerBoundColumnHolds()
        Dim Cn As New OleDbConnection(Connect_Jet40(Practice.NewDataFolder() & "\MOGOWIN.MDB"))
        ' The table is made here so that one bound column name contains both the key and the
        ' search column names.
        Exec(Cn, "CREATE TABLE RecallTable (ID INTEGER PRIMARY KEY AUTOINCREMENT, PatID LONG, RefPatID LONG, Note TEXT (50))")
        Dim Utils As New DataBoundControlUtilities
        ' The key value starts at its default, so the first save inserts and must fill PatID with
        ' 7 from the search value.
        Dim F As New BaseForm With {.DBConnection = Cn, .DBSource = "RecallTable", .DBKeyColumn = "ID", .DBSearchColumn = "PatID", .DBSearchValue = 7}
        Dim Note As New DataBoundTextBox With {.DBCColumn = "Note", .Text = "Six months"}
        F.Controls.Add(New DataBoundLabel With {.DBCColumn = "RefPatID", .Text = "3"}) : F.Controls.Add(Note)

        ' "RefPatID" holds both "PatID" and "ID": the search value is still written and the key read back.
        Assert.True(Utils.SaveDBForm(F))
        Note.Text = ""
        Assert.True(Utils.LoadDBForm(F))
        Assert.Equal("Six months", Note.Text)
        ' Load is expected to store the new row's autoincrement ID in the key, which turns the
        ' next save into an update.
        Assert.Equal(CInt(Exec(Cn, "SELECT ID FROM RecallTable WHERE PatID=7")), F.DBKeyValue)
        Note.Text = "One year"
        Assert.True(Utils.SaveDBForm(F))
        ' A count of 1 shows the second save updated the located row instead of inserting another.
        Assert.Equal(1, CInt(Exec(Cn, "SELECT COUNT(*) FROM RecallTable")))
        Assert.Equal("One year", Exec(Cn, "SELECT Note FROM RecallTable WHERE PatID=7"))
    End Sub

End Class

''' <summary>
''' Drives the CRUD helpers against a bound panel whose command text each case sets, checking which
''' operations run for which supported-operation flags and what each returns.
''' </summary>
Public Class DataBoundControlTests

    ''' <summary>
    ''' Read SQL is built from RecordID, while update and create SQL are plain fields so each case
    ''' can swap the command text.
    ''' </summary>
    Private Class PatientPanel
        Inherits DataBoundControl
        Public ReadOnly Last As New DataBoundTextBox With {.DBCColumn = "pLASNAM"}
        Public ReadOnly SSN As New DataBoundTextBox With {.DBCColumn = "pSSN"}
        Public UpdateSql As String = ""
        Public CreateSql As String = ""
        Public Sub New(ByVal Ops As CRUD_OPS)
            ' The supported-operation flags decide which CRUD calls the helpers will run; callers
            ' combine them with Or.
            _SupportedOps = Ops
            Controls.Add(Last) : Controls.Add(SSN)
        End Sub
        Protected Overrides Function GetReadCommand() As String
            Return "SELECT pLASNAM, pSSN FROM PATABLE WHERE pID=" & RecordID
        End Function
        Protected Overrides Function GetUpdateCommand() As String
            Return UpdateSql
        End Function
        ''' <summary>
        ''' Create text comes from the field; every other operation falls back to the base class.
        ''' </summary>
        Public Overrides Function GetCommandText(ByVal Operation As CRUD_OPS) As String
            If Operation = CRUD_OPS.Create Then Return CreateSql
            Return MyBase.GetCommandText(Operation)
        End Function
    End Class

    <Fact>
    Public Sub ReadsUpdatesAndCreatesThroughThePanelsCommands()
        Dim Folder As String = Practice.NewDataFolder()
        Dim P As New PatientPanel(CRUD_OPS.Read Or CRUD_OPS.Update) With {.DataLocation = Folder}
        Dim Utils As New DataBoundControlUtilities
        ' Create runs for a panel that supports it, not for one that only updates.
        P.CreateSql = "INSERT INTO PATABLE (pLASNAM, pSSN) VALUES ('Smith', '123-45-6789')"
        ' P lacks the Create flag, so False is expected here even with valid SQL.
        Assert.False(Utils.DataBoundControl_Create(P))
        Dim Creator As New PatientPanel(CRUD_OPS.Create) With {.DataLocation = Folder, .CreateSql = P.CreateSql}
        Assert.True(Utils.DataBoundControl_Create(Creator))
        Assert.Equal(1, CInt(Exec(P.Connection, "SELECT COUNT(*) FROM PATABLE")))
        ' MAX(pID) picks the row just inserted, since the table started empty.
        P.RecordID = CInt(Exec(P.Connection, "SELECT MAX(pID) FROM PATABLE"))

        Assert.True(Utils.DataBoundControl_Read(P))
        Assert.Equal("Smith", P.Last.Text)
        Assert.Equal("123-45-6789", P.SSN.Text)
        Assert.Equal(1, Utils.DataBoundControl_ReadDataSet(P).Tables(0).Rows.Count)
        Using R As OleDbDataReader = Utils.DataBoundControl_ReadDataReader(P)
            Assert.True(R.Read())
            Assert.Equal("Smith", R("pLASNAM"))
        End Using
        Assert.Equal(ConnectionState.Closed, P.Connection.State)

        P.UpdateSql = "UPDATE PATABLE SET pSSN=## WHERE pID=" & P.RecordID
        Assert.True(Utils.DataBoundControl_Update(P))
        ' Clearing the bound fields first makes the following read prove it refills them from the
        ' table.
        Utils.ClearBoundFields(P.Controls)
        Assert.Equal("", P.Last.Text)
        Assert.True(Utils.DataBoundControl_Read(P))
        Assert.Equal("Smith", P.Last.Text)
        ' SSN reads back empty after the update, while the last name set at creation is unchanged.
        Assert.Equal("", P.SSN.Text)

        ' No row affected or read gives False; a failing command is shown to the user and gives False.
        P.RecordID += 1
        P.UpdateSql = "UPDATE PATABLE SET pSSN=## WHERE pID=" & P.RecordID
        Assert.False(Utils.DataBoundControl_Update(P))
        Assert.False(Utils.DataBoundControl_Read(P))
        P.UpdateSql = "UPDATE NoSuchTable SET pSSN=##"
        Dim Result As Boolean = True
        ' ClosingDialogs closes the error box the failing command raises; exactly one dialog is
        ' expected.
        Assert.Single(ClosingDialogs(Sub() Result = Utils.DataBoundControl_Update(P)))
        Assert.False(Result)
        ' Operations the panel does not support are not run.
        Dim ReadOnlyPanel As New PatientPanel(CRUD_OPS.Read) With {.DataLocation = Folder, .UpdateSql = "UPDATE PATABLE SET pSSN=NULL", .CreateSql = "INSERT INTO PATABLE (pLASNAM) VALUES ('X')"}
        Assert.False(Utils.DataBoundControl_Update(ReadOnlyPanel))
        Assert.False(Utils.DataBoundControl_Create(ReadOnlyPanel))
        P.Dispose()
    End Sub

End Class
