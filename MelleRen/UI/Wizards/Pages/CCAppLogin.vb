' Runs a wizard page that either signs in to an existing merchant-application login or creates a
' new one, depending on whether CCUtils reports that a login has been created. LoadPageData clears
' the text boxes and calls SetupScreen, which switches the required flags, minimum lengths and
' visibility between the two modes. Whether txtPassword2 is visible then serves as the mode flag
' that SavePageData reads. Each text change re-fires the required-fields event so the wizard asks
' CanClickNext again, and a successful save raises the password and application ID to listeners.
Namespace UI.Wizards.Pages
    Friend Class CCAppLogin
        Inherits BaseCCAppStep

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' In new-login mode the login name must have at least 4 characters and both passwords at
        ''' least 6. In sign-in mode every minimum and requirement is cleared, so CheckLogin alone
        ''' decides. The hint is never required and is shown only in new-login mode.
        ''' </summary>
        Private Sub SetupScreen(ByVal bAddNewLogin As Boolean)
            Dim sBlurb As String = "This merchant account application contains sensitive information about you and your business. For your protection, this program is:" & vbNewLine & vbNewLine & _
                "1) Password protected," & vbNewLine & _
                "2) The stored information is encrypted," & vbNewLine & _
                "3) The information is stored in your computer only." & vbNewLine & vbNewLine

            If bAddNewLogin Then
                sBlurb = sBlurb & "Please enter a new login name and password below. The password is case sensitive and must contain at least 6 characters or numbers." & vbNewLine & _
                                  "Be sure to use a password that you will remember because it cannot be retrieved, cleared, or reset."
                Me.txtLoginName.MinimumLength = 4
                Me.txtPassword.MinimumLength = 6
                Me.txtPassword2.MinimumLength = 6
                Me.txtHint.MinimumLength = 0
            Else
                sBlurb = sBlurb & "Please enter your login name and password below."
                Me.txtLoginName.MinimumLength = 0
                Me.txtPassword.MinimumLength = 0
                Me.txtPassword2.MinimumLength = 0
                Me.txtHint.MinimumLength = 0
            End If

            Me.txtLoginName.Required = bAddNewLogin
            Me.txtPassword.Required = bAddNewLogin

            Me.txtPassword2.Required = bAddNewLogin
            Me.lblPassword2.Visible = bAddNewLogin
            Me.txtHint.Required = False
            Me.txtHint.Visible = bAddNewLogin
            Me.txtPassword2.Visible = bAddNewLogin
            Me.lblLoginInfo.Visible = bAddNewLogin

            Me.lblNewApp.Visible = Not bAddNewLogin

            Me.lblFailure.Visible = False
            Me.lblSecBlurb.Text = sBlurb
            CheckSetFocus()
            ' Fired last so the wizard re-evaluates CanClickNext against the Required flags and
            ' minimum lengths just set.
            FireRequiredFieldsChanged()
        End Sub

        ''' <summary>
        ''' Controls that do not implement IFormattedControl are ignored, and hidden ones are
        ''' skipped, so the hidden retype and hint boxes cannot block Next in sign-in mode. The loop
        ''' stops at the first invalid visible control, and a page with no formatted controls
        ''' returns True.
        ''' </summary>
        Public Overrides ReadOnly Property CanClickNext() As Boolean
            Get
                Dim bOk As Boolean = True
                Dim ctl As MelleRen.UI.Controls.IFormattedControl

                For i As Integer = 0 To Me.Controls.Count - 1
                    If TypeOf Me.Controls(i) Is MelleRen.UI.Controls.IFormattedControl Then
                        ctl = CType(Me.Controls(i), MelleRen.UI.Controls.IFormattedControl)
                        If ctl.Visible Then
                            bOk = ctl.IsValid
                        End If
                        If Not bOk Then
                            Exit For
                        End If
                    End If
                Next
                Return bOk
            End Get
        End Property

        ''' <summary>
        ''' Lets Next become available as soon as the last visible field turns valid, without
        ''' waiting for a focus change.
        ''' </summary>
        Private Sub txt_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoginName.TextChanged, txtPassword.TextChanged, txtPassword2.TextChanged, txtHint.TextChanged
            FireRequiredFieldsChanged()
        End Sub

        Public Overrides Function SavePageData(ByRef bFromCancelButton As Boolean) As Boolean
            Dim bOK As Boolean
            Dim sHint As String = ""
            Dim nAppID As Long
            Dim bCancel As Boolean = False

            ' Cancelling skips every check, so leaving the page through Cancel is never blocked.
            If bFromCancelButton Then Return True
            If Me.txtPassword2.Visible Then
                ' The new-login path runs only while the retype box is visible, which SetupScreen
                ' shows only for a new login. Both passwords are compared as typed, as the first
                ' one is stored.
                If (txtPassword.Text <> txtPassword2.Text) Then
                    Me.lblFailure.Text = "The passwords you entered do not match." & vbNewLine & _
                                         "Please re-enter the password and then click next"
                    ' Only the retype box is cleared, so the user retypes just the confirmation.
                    txtPassword2.Text = ""
                    bOK = False
                ElseIf CCUtils.LoginExists(txtLoginName.Text) Then
                    Me.lblFailure.Text = "The specified login name is already in use." & vbNewLine & _
                                         "Please enter a new login name and then click Next"
                    bOK = False
                Else
                    Dim sMsg As String
                    If txtHint.Text = "" Then
                        sMsg = "You have not supplied a hint to the password." & vbNewLine + vbNewLine & _
                               "There is no way to retrieve the password from the database once it is saved." & _
                               " The hint is important to help you remember your password." & vbNewLine & vbNewLine + _
                               "Would you like to enter a hint?"
                        ' Answering Yes keeps the user on the page to type a hint. bCancel then
                        ' skips AddLogin and also keeps the failure label hidden below.
                        If (MsgBox(sMsg, _
                            vbYesNo Or vbInformation, "SOLDAVIK Application Login") = vbYes) Then
                            bOK = False
                            bCancel = True
                        End If
                    End If
                    If Not bCancel Then
                        bOK = CCUtils.AddLogin(txtLoginName.Text, txtPassword.Text, _
                                               Me.txtHint.Text, nAppID)
                    End If
                    ' This text is set even when AddLogin succeeds, but it is shown only when bOK
                    ' is False and the user did not choose to add a hint.
                    Me.lblFailure.Text = "The specified login name or password could not be used." & vbNewLine & _
                                         "Please re-enter your login name & password and then click Next"
                End If
            Else
                ' sHint starts empty, so it holds text afterwards only if CheckLogin fills it, and
                ' in that case the failure message below includes it.
                bOK = CCUtils.CheckLogin(txtLoginName.Text, txtPassword.Text, nAppID, sHint)
                Me.lblFailure.Text = "Login Failed!" & vbNewLine & _
                                     "Please re-enter your login name & password and then click Next"
            End If
            If bOK Then
                ' nAppID comes from AddLogin in new-login mode or from CheckLogin in sign-in mode.
                RaisePasswordEntered(txtPassword.Text)
                RaiseApplicationIDChanged(nAppID)
            Else
                ' After the hint prompt, no failure text appears and only the focus moves.
                If Not bCancel Then
                    Me.lblLoginInfo.Visible = False
                    Me.lblFailure.Visible = True
                    If sHint <> "" Then
                        Me.lblFailure.Text = "Login Failed! Please re-enter your login name & password and then click Next." & vbNewLine & _
                                             "Hint to the password is [" & sHint & "]"
                    End If
                End If
                ' Moves focus to the first empty box so the user lands where input is still
                ' missing.
                CheckSetFocus()
            End If
            Return bOK
        End Function

        Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoginName.KeyPress, txtPassword.KeyPress, txtPassword2.KeyPress, txtHint.KeyPress
            ' Any keystroke in the four boxes hides the failure message shown by SavePageData.
            Me.lblFailure.Visible = False
        End Sub

        Private Sub lblNewApp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNewApp.Click
            Dim nLoginCount As Long = CCUtils.GetPreviousLonginCount(Me)
            ' The count is tested as a Boolean, so any non-zero count prompts. A count of 3 gives
            ' "There are 3 previous logins setup in the database, would you like to delete all
            ' previous logins?", and a count of 1 gives "There is a previous login…".
            ' DefaultButton2 makes No the default.
            If nLoginCount Then
                Dim sMsg As String = "There " & IIf(nLoginCount > 1, "are " & nLoginCount, "is a") & _
                                         " previous login" & IIf(nLoginCount > 1, "s", "") & _
                                         " setup in the database, would you like to delete all previous login" & IIf(nLoginCount > 1, "s", "") & "?"
                If MsgBox(sMsg, MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "SOLDAVIK Application Login") = MsgBoxResult.Yes Then
                    CCUtils.DeleteAllSetup(Me)
                End If
            End If
            ' Switches to new-login mode whatever the user answered, even if the old logins were
            ' kept.
            SetupScreen(True)
        End Sub

        Public Overrides Function LoadPageData() As Boolean
            LoadPageData = MyBase.LoadPageData()

            Me.txtLoginName.Text = ""
            Me.txtPassword.Text = ""
            Me.txtPassword2.Text = ""
            Me.txtHint.Text = ""
            ' New-login mode is chosen only when no login has been created yet.
            SetupScreen(Not CCUtils.LoginCreated())
        End Function

        ''' <summary>
        ''' Checks the boxes in the order login name, password, retype, hint, and focuses the first
        ''' empty one. An empty but hidden retype box ends the ElseIf chain, so the hint is not
        ''' checked and focus falls back to the login name. Exceptions from Focus are swallowed, and
        ''' the result is always True.
        ''' </summary>
        Private Function CheckSetFocus() As Boolean
            Dim bSet As Boolean = False
            Try
                Dim CNAME As String = ""
                If CNAME = Me.txtLoginName.Text Then
                    Me.txtLoginName.Focus()
                    bSet = True
                ElseIf CNAME = Me.txtPassword.Text Then
                    Me.txtPassword.Focus()
                    bSet = True
                ElseIf CNAME = Me.txtPassword2.Text Then
                    If Me.txtPassword2.Visible Then
                        Me.txtPassword2.Focus()
                        bSet = True
                    End If
                ElseIf CNAME = Me.txtHint.Text AndAlso Me.txtHint.Visible Then
                    Me.txtHint.Focus()
                    bSet = True
                End If
                If Not bSet Then
                    Me.txtLoginName.Focus()
                End If

            Catch ex As Exception
            End Try
            Return True
        End Function

    End Class
End Namespace
