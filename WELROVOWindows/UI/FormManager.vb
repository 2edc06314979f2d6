Namespace UI

''' <summary>
''' Runs windows on a message loop of their own thread, so a caller without one (a host calling
''' across threads) can show them. The first form starts the loop; ShowForm shows further forms on
''' it; MessageLoopExit is raised, on the loop's thread, when the first form has closed and the loop
''' has ended.
''' </summary>
Friend NotInheritable Class FormManager

    Public Event MessageLoopExit()

    Private ReadOnly _MainForm As Form
    Private _LoopThread As Threading.Thread

    Public Sub New(ByVal MainForm As Form)
        MyBase.New()
        _MainForm = MainForm
    End Sub

    ''' <summary>
    ''' Starts the loop on a new single-threaded-apartment thread with the first form shown, and
    ''' returns at once.
    ''' </summary>
    Public Sub StartMessageLoop()
        If _LoopThread IsNot Nothing Then Return
        _LoopThread = New Threading.Thread(AddressOf RunLoop)
        _LoopThread.SetApartmentState(Threading.ApartmentState.STA)
        _LoopThread.IsBackground = True
        _LoopThread.Name = "FormManager"
        _LoopThread.Start()
    End Sub

    Private Sub RunLoop()
        Try
            Application.Run(_MainForm)
        Finally
            RaiseEvent MessageLoopExit()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a form on the loop's thread, or brings it forward when it is already showing.
    ''' </summary>
    Public Sub ShowForm(ByVal frm As Form)
        If _MainForm.IsHandleCreated AndAlso _MainForm.InvokeRequired Then
            _MainForm.Invoke(New Action(Of Form)(AddressOf ShowForm), frm)
        ElseIf frm.Visible Then
            frm.Activate()
        Else
            frm.Show()
        End If
    End Sub

End Class

End Namespace
