''' <summary>
''' Tests of the wizard's login page, each run through Sub Main on a fresh data folder. Creating a
''' login checks the retyped password and asks about a missing hint, then writes one user row whose
''' password is a hash and whose usccaID matches the one application row. Once a login exists, the
''' retype box stays hidden until "new application" is chosen. A duplicate name is rejected, a wrong
''' password shows the stored hint, and answering Yes to deleting earlier logins empties both
''' tables.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub CreateLogin_ChecksRetypeHintAndName_ThenMakesTheApplication()
        NewDataFolder()
        RunMain(Sub(F)
                    ' Next on the welcome page leads to the login page.
                    Click(F.cmdNext)
                    Dim L As CCAppLogin = Page(Of CCAppLogin)(F)
                    ' An empty database means first use, so the retype box shows and Next stays
                    ' disabled until the fields are filled.
                    Assert.True(L.txtPassword2.Visible)
                    Assert.False(F.cmdNext.Enabled)
                    L.txtLoginName.Text = "drsmith"
                    L.txtPassword.Text = "secret1"
                    L.txtPassword2.Text = "secret2"
                    Click(F.cmdNext)
                    ' A mismatch keeps the login page and clears only the retyped password.
                    Assert.Same(L, Current(F))
                    Assert.StartsWith("The passwords you entered do not match.", L.lblFailure.Text)
                    Assert.Equal("", L.txtPassword2.Text)

                    L.txtPassword2.Text = "secret1"
                    ' Yes to the missing-hint question keeps the user on the page, and no user row
                    ' is written yet.
                    Answers.Enqueue(DialogResult.Yes)
                    Click(F.cmdNext)
                    Assert.StartsWith("You have not supplied a hint to the password.", Messages.Single())
                    Assert.Same(L, Current(F))
                    Assert.Equal(0, Query("SELECT * FROM UserSetupTable").Rows.Count)

                    ' No carries on without a hint, saves the login and moves to the first data
                    ' page.
                    Answers.Enqueue(DialogResult.No)
                    Click(F.cmdNext)
                    Assert.IsType(Of CCAppStep1)(Current(F))
                End Sub)
        ' After Main returns, Single proves exactly one user row exists.
        Dim U As DataRow = Query("SELECT * FROM UserSetupTable").Rows.Cast(Of DataRow).Single()
        Assert.Equal("drsmith", U("usLogNam"))
        ' The password is stored as a hash, which is checked through CompareString2Hash rather
        ' than by comparing text.
        Assert.True(Romulan.CompareString2Hash("secret1", CStr(U("usPasWor"))))
        ' The login is tied to the only application row by its ID.
        Assert.Equal(CInt(U("usccaID")), CInt(Query("SELECT ccaID FROM CCAppTable").Rows.Cast(Of DataRow).Single()(0)))

        ' A second login with the same name, through "start a new application" keeping the old one.
        RunMain(Sub(F)
                    Click(F.cmdNext)
                    Dim L As CCAppLogin = Page(Of CCAppLogin)(F)
                    ' With a login already on record, the page asks only for the existing name and
                    ' password.
                    Assert.False(L.txtPassword2.Visible)
                    ' No to deleting the earlier logins keeps them, so the duplicate-name check
                    ' below applies.
                    Answers.Enqueue(DialogResult.No)
                    Click(L.lblNewApp)
                    Assert.True(L.txtPassword2.Visible)
                    L.txtLoginName.Text = "drsmith"
                    L.txtPassword.Text = "other12"
                    L.txtPassword2.Text = "other12"
                    L.txtHint.Text = "x"
                    Click(F.cmdNext)
                    Assert.Same(L, Current(F))
                    ' The existing name is refused even with a new password, and the row count
                    ' after Main stays at 1.
                    Assert.StartsWith("The specified login name is already in use.", L.lblFailure.Text)
                End Sub)
        Assert.Equal(1, Query("SELECT * FROM UserSetupTable").Rows.Count)
    End Sub

    <Fact>
    Public Sub SignIn_WrongPasswordShowsTheHint_RightOneOpensTheApplication()
        NewDataFolder()
        Dim AppID As Integer
        RunMain(Sub(F)
                    ' On a new database SignIn creates the login, with the hint "the usual".
                    SignIn(F, "drjones", "tooth123")
                    ' DBSearchValue holds the application ID opened for this login.
                    AppID = F.DBSearchValue
                End Sub)
        Assert.NotEqual(0, AppID)
        RunMain(Sub(F)
                    Click(F.cmdNext)
                    Dim L As CCAppLogin = Page(Of CCAppLogin)(F)
                    L.txtLoginName.Text = "drjones"
                    ' A password one character short of the real one fails.
                    L.txtPassword.Text = "tooth12"
                    Click(F.cmdNext)
                    Assert.Same(L, Current(F))
                    Assert.True(L.lblFailure.Visible)
                    ' The failure text ends with the hint SignIn stored.
                    Assert.EndsWith("Hint to the password is [the usual]", L.lblFailure.Text)
                    L.txtPassword.Text = "tooth123"
                    Click(F.cmdNext)
                    Assert.IsType(Of CCAppStep1)(Current(F))
                    ' Signing in again reopens the same application rather than making a new one.
                    Assert.Equal(AppID, F.DBSearchValue)
                End Sub)
    End Sub

    <Fact>
    Public Sub NewApplication_CountsTheLogins_DeletesThemOnYes()
        NewDataFolder()
        RunMain(Sub(F) SignIn(F, "drbrown", "crown99"))
        RunMain(Sub(F)
                    Click(F.cmdNext)
                    Dim L As CCAppLogin = Page(Of CCAppLogin)(F)
                    Answers.Enqueue(DialogResult.Yes)
                    Click(L.lblNewApp)
                    ' The count of earlier logins is asked about in one message box, answered Yes
                    ' here.
                    Assert.Equal("There is a previous login setup in the database, would you like to delete all previous login?", Messages.Single())
                    Assert.True(L.txtPassword2.Visible)
                    ' Next waits for a new login, as on first use.
                    Assert.False(F.cmdNext.Enabled)
                    ' With the three-letter name "drb" Next stays disabled; the seven-letter
                    ' "drbrown" enables it.
                    L.txtLoginName.Text = "drb"
                    L.txtPassword.Text = "crown99"
                    L.txtPassword2.Text = "crown99"
                    Assert.False(F.cmdNext.Enabled)
                    L.txtLoginName.Text = "drbrown"
                    Assert.True(F.cmdNext.Enabled)
                End Sub)
        ' Both tables are empty because Yes deleted them and Next was never clicked to save a new
        ' login.
        Assert.Equal(0, Query("SELECT * FROM UserSetupTable").Rows.Count)
        Assert.Equal(0, Query("SELECT * FROM CCAppTable").Rows.Count)
    End Sub

End Class
