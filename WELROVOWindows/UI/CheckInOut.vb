' Runs a patient check-out window as a six-step workflow: each step pairs a viewing control with
' an editing or entry control, bound to one of two Jet database connections built from the data
' folder. Setting DataLocation rebuilds both connections, each show opens them, and cleanup closes
' them again. Native clients get a modeless window that stays up until Close or Dispose;
' COM-activated clients and ShowCheckOutDialog get a modal one that is cleaned up as soon as it
' closes. The *_Clicked methods re-raise requests as this class's public events, and handlers
' answer through the ByRef parameters.
Imports WELROVO.CodeModules
Imports WELROVO.CodeModules.JetDataAccess

Namespace UI

	''' <summary>
	''' ComVisible(False) keeps this class out of the COM type library; COM activation goes through
	''' the Friend constructor instead.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(False)> Public NotInheritable Class CheckInOut
		Implements IDisposable
		Public Event LinkClicked As Controls.LinkClickedDelegate

		Private WithEvents frmManager As FormManager
		Public Event DistributePayment As Controls.DistributePaymentDelegate
		Public Event ChangeCoverage As Controls.ChangeCoverageDelegate
		Public Event IssuePayment As Controls.IssuePaymentDelegate
		Public Event PrintInsuranceClaim As Controls.PrintInsuranceClaimDelegate
		Public Event SelectSurface As Controls.SelectSurfaceDelegate
		Public Event SelectDollarAmount As Controls.SelectDollarAmountDelegate
		Public Event SelectProvider As Controls.SelectProviderDelegate
		Public Event SelectUDDBS As Controls.SelectUDDBSDelegate
		Public Event SelectToothNumber As Controls.SelectToothNumberDelegate
		Public Event SelectServiceCode As Controls.SelectServiceCodeDelegate
		Public Event AddTreatmentCode As Controls.AddTreatmentCodeDelegate

		''' <summary>
		''' Connection to APPOINT.MDB, given only to the appointment step; it stays Nothing when
		''' that file is absent from the data folder.
		''' </summary>
		Private AP_CN As OleDb.OleDbConnection
		''' <summary>
		''' Connection to MOGOWIN.MDB, used by every other step; it also stays Nothing when its file
		''' is absent.
		''' </summary>
		Private MW_CN As OleDb.OleDbConnection

		''' <summary>
		''' One form instance is reused across shows: Init_frmCheckOut resets it, or replaces it
		''' once it is disposed.
		''' </summary>
		Private frmCheckOut As fCheckOut
		''' <summary>
		''' Chooses between a modeless Show (native) and a blocking ShowDialog followed by cleanup
		''' (COM).
		''' </summary>
		Private ClientIsNative As Boolean = True

		Public Property PatientID() As Integer
			Get
				Return _PatientID
			End Get
			Set(ByVal Value As Integer)
				_PatientID = Value
			End Set
		End Property
		''' <summary>
		''' Setting the folder only builds connection strings; the connections are opened later,
		''' when a window is shown.
		''' </summary>
		Public Property DataLocation() As String
			Get
				Return _DataLocation
			End Get
			Set(ByVal Value As String)
				_DataLocation = Value
				' The old connection is closed and dropped first, so a folder without the file
				' leaves Nothing rather than a connection to the previous folder.
				If AP_CN IsNot Nothing Then
					If AP_CN.State <> ConnectionState.Closed Then AP_CN.Close()
					AP_CN = Nothing
				End If
				' For example, "C:\Data" becomes "C:\Data\APPOINT.MDB" after AddBackslash adds the
				' separator.
				Dim APPOINT As String = Shlwapi_Paths.AddBackslash(_DataLocation) & "APPOINT.MDB"
				If Shlwapi_Paths.FileExists(APPOINT) Then
					AP_CN = New OleDb.OleDbConnection
					AP_CN.ConnectionString = Connect_Jet40(Shlwapi_Paths.AddBackslash(_DataLocation) & "APPOINT.MDB")
				End If

				If MW_CN IsNot Nothing Then
					If MW_CN.State <> ConnectionState.Closed Then MW_CN.Close()
					MW_CN = Nothing
				End If
				' The same variable is reused for the second database's path.
				APPOINT = Shlwapi_Paths.AddBackslash(_DataLocation) & "MOGOWIN.MDB"
				If Shlwapi_Paths.FileExists(APPOINT) Then
					MW_CN = New OleDb.OleDbConnection
					MW_CN.ConnectionString = Connect_Jet40(Shlwapi_Paths.AddBackslash(_DataLocation) & "MOGOWIN.MDB")
				End If
			End Set
		End Property
		Private _PatientID As Integer
		Private _DataLocation As String

		''' <summary>
		''' A caller using this constructor counts as native, so ShowCheckOut opens a modeless
		''' window.
		''' </summary>
		Public Sub New(ByVal DataLocation As String)
			Me.New(False)
			Me.DataLocation = DataLocation
		End Sub

		Friend Sub New(ByVal ActivatedFromCOM As Boolean)
			MyBase.New()
			ClientIsNative = Not ActivatedFromCOM
		End Sub

		Public Sub ShowCheckOut()
			ShowCheckOutInternal()
		End Sub

		Private Sub ShowCheckOutInternal()
			Me.PatientID = PatientID
			' PatientID must be set before showing; with 0, nothing is shown. DataLocation left as
			' Nothing also compares equal to "" in VB, so an unset folder returns here too.
			If Me.PatientID = 0 Then Return
			If Me.DataLocation = "" Then Return

			' The form is passed ByRef, so a new instance created inside replaces the field.
			Init_frmCheckOut(frmCheckOut)
			' All six steps are added while layout is suspended, and layout is resumed once, after
			' the last one.
			frmCheckOut.LockWindow = True
			frmCheckOut.SuspendLayout()

			With frmCheckOut
				.PatientID = Me.PatientID
				.DataLocation = Me.DataLocation
				' OleDbConnection.Open throws if the connection is already open, as it is while a
				' modeless window from an earlier show is still up, so only a closed one is opened.
				If AP_CN IsNot Nothing AndAlso AP_CN.State = ConnectionState.Closed Then AP_CN.Open()
				If MW_CN IsNot Nothing AndAlso MW_CN.State = ConnectionState.Closed Then MW_CN.Open()

				' Status Check & Patient Info
				.AddStep(New Controls.ViewPatient(MW_CN), New Controls.EditPatient(MW_CN), False)

				' Coverage
				.AddStep(New Controls.ViewCoverage(MW_CN), New Controls.EditCoverage(MW_CN), False)

				' Treatment Today
				.AddStep(New Controls.ViewTodaysTX(MW_CN), New Controls.EnterTodaysTX(MW_CN), True)

				' Payment Today
				.AddStep(New Controls.ViewBalance(MW_CN), New Controls.EnterPayment(MW_CN), False)

				' Appointments
				.AddStep(New Controls.ViewAppointments(AP_CN), New Controls.EnterAppointments(AP_CN), False)

				' Print Tasks
				.AddStep(New Controls.ViewPrintTasks(MW_CN), New Controls.SelectPrintTasks(MW_CN), False)

			End With

			frmCheckOut.ResumeLayout(True)
			frmCheckOut.LockWindow = False

			' Show returns at once and leaves the form and connections open; ShowDialog blocks
			' until the window closes, and then the form and connections are closed.
			If ClientIsNative Then
				frmCheckOut.Show()
			Else
				frmCheckOut.ShowDialog()
				Cleanup_frmCheckOut(frmCheckOut)
			End If
		End Sub

		''' <summary>
		''' Modal variant for any client, owned by Owner. It returns False without showing anything
		''' when the patient or folder is missing, and True once the dialog has closed.
		''' </summary>
		Public Function ShowCheckOutDialog(ByVal Owner As System.Windows.Forms.IWin32Window) As Boolean
			Me.PatientID = PatientID
			If Me.PatientID = 0 Then Return False
			If Me.DataLocation = "" Then Return False
			Init_frmCheckOut(frmCheckOut)
			Dim frm As fCheckOut = frmCheckOut

			frm.LockWindow = True
			frm.SuspendLayout()

			With frm
				.PatientID = Me.PatientID
				.DataLocation = Me.DataLocation
				If AP_CN IsNot Nothing AndAlso AP_CN.State = ConnectionState.Closed Then AP_CN.Open()
				If MW_CN IsNot Nothing AndAlso MW_CN.State = ConnectionState.Closed Then MW_CN.Open()

				' Status Check & Patient Info
				.AddStep(New Controls.ViewPatient(MW_CN), New Controls.EditPatient(MW_CN), False)

				' Coverage
				.AddStep(New Controls.ViewCoverage(MW_CN), New Controls.EditCoverage(MW_CN), False)

				' Treatment Today
				.AddStep(New Controls.ViewTodaysTX(MW_CN), New Controls.EnterTodaysTX(MW_CN), True)

				' Payment Today
				.AddStep(New Controls.ViewBalance(MW_CN), New Controls.EnterPayment(MW_CN), False)

				' Appointments
				.AddStep(New Controls.ViewAppointments(AP_CN), New Controls.EnterAppointments(AP_CN), False)

				' Print Tasks
				.AddStep(New Controls.ViewPrintTasks(MW_CN), New Controls.SelectPrintTasks(MW_CN), False)

			End With

			frm.ResumeLayout(True)
			frm.LockWindow = False
			frm.ShowDialog(Owner)
			' Runs after ShowDialog returns, so the connections are closed before True is
			' returned.
			Cleanup_frmCheckOut(frmCheckOut)
			Return True
		End Function

		''' <summary>
		''' Passes the form's link request on to the host unchanged.
		''' </summary>
		Friend Sub frmCheckOut_LinkClicked(ByVal LinkType As WELROVO.Windows.UI.Controls.LinkRequestTypes)
			RaiseEvent LinkClicked(LinkType)
		End Sub

		''' <summary>
		''' Because RaiseEvent passes ByRef arguments by reference, a handler's assignments to
		''' ServiceCodeID and Canceled reach the caller; with no handler attached, both keep their
		''' incoming values.
		''' </summary>
		Protected Friend Sub SelectServiceCode_Clicked(ByRef ServiceCodeID As Integer, ByRef Canceled As Boolean)
			RaiseEvent SelectServiceCode(ServiceCodeID, Canceled)
		End Sub

		Protected Friend Sub AddTreatmentCode_Clicked(ByVal ServiceCodeID As Integer, ByRef TreatmentID As Integer, ByRef Canceled As Boolean)
			RaiseEvent AddTreatmentCode(ServiceCodeID, TreatmentID, Canceled)
		End Sub

		Protected Friend Sub ChangeCoverage_Clicked(ByVal CoverageID As Integer, ByVal PatientEmployerID As Integer, ByRef Canceled As Boolean)
			RaiseEvent ChangeCoverage(CoverageID, PatientEmployerID, Canceled)
		End Sub

		Protected Friend Sub SelectToothNumber_Clicked(ByRef ToothNumber As String, ByRef Canceled As Boolean)
			RaiseEvent SelectToothNumber(ToothNumber, Canceled)
		End Sub

		Protected Friend Sub SelectUDDBS_Clicked(ByVal DatabaseName As String, ByVal DatabaseTitle As String, ByVal MultiSelect As Boolean, ByVal ShowLetter As Boolean, ByRef SelectionString As String, ByRef Canceled As Boolean)
			RaiseEvent SelectUDDBS(DatabaseName, DatabaseTitle, MultiSelect, ShowLetter, SelectionString, Canceled)
		End Sub

		Protected Friend Sub SelectProvider_Clicked(ByRef ProviderID As Integer, ByRef ProviderInitials As String, ByRef Canceled As Boolean)
			RaiseEvent SelectProvider(ProviderID, ProviderInitials, Canceled)
		End Sub

		''' <summary>
		''' The amount is marshalled as COM Currency for COM-side handlers.
		''' </summary>
		Protected Friend Sub SelectDollarAmount_Clicked(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)> ByRef DollarAmount As Decimal, ByRef Canceled As Boolean)
			RaiseEvent SelectDollarAmount(DollarAmount, Canceled)
		End Sub

		Protected Friend Sub SelectSurface_Clicked(ByRef Surface As String, ByRef Canceled As Boolean)
			RaiseEvent SelectSurface(Surface, Canceled)
		End Sub

		Protected Friend Sub PrintInsuranceClaim_Clicked(ByRef DentalTxIDs() As Integer, ByRef MedicalTxIDs() As Integer, ByVal MedicalFormOnly As Boolean)
			RaiseEvent PrintInsuranceClaim(DentalTxIDs, MedicalTxIDs, MedicalFormOnly)
		End Sub

		''' <summary>
		''' Description is marshalled as a BSTR and the amount as Currency; the handler returns the
		''' new PaymentID by reference.
		''' </summary>
		Protected Friend Sub IssuePayment_Clicked(ByVal ServiceCodeID As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Description As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)> ByVal DollarAmount As Decimal, ByRef PaymentID As Integer)
			RaiseEvent IssuePayment(ServiceCodeID, Description, DollarAmount, PaymentID)
		End Sub

		Protected Friend Sub DistributePayment_Clicked(ByVal PaymentID As Integer, ByVal DistributionType As WELROVO.Windows.UI.Controls.DistributionOptions, ByRef DentalTxIDs() As Integer)
			RaiseEvent DistributePayment(PaymentID, DistributionType, DentalTxIDs)
		End Sub

		''' <summary>
		''' Detaches this handler from the closing form so the owner stops listening to it.
		''' </summary>
		Protected Sub frmCheckOut_FormIsClosing(ByVal sender As Object, ByVal e As System.EventArgs)
			UnlinkEvents(CType(sender, WELROVO.Windows.UI.fCheckOut))
		End Sub

		Private Sub Init_frmCheckOut(ByRef frm As fCheckOut)
			Init_frmCheckOut(frm, False)
		End Sub

		''' <summary>
		''' If creating or resetting the form throws, one retry is made with CalledRecursive set; an
		''' exception on that retry is swallowed.
		''' </summary>
		Private Sub Init_frmCheckOut(ByRef frm As fCheckOut, ByVal CalledRecursive As Boolean)
			Try
				' A disposed form cannot be shown again, so the old one is cleaned up, which
				' detaches its handler, and a fresh instance is wired to this owner.
				If frm Is Nothing OrElse (frm.Disposing OrElse frm.IsDisposed) Then
					Cleanup_frmCheckOut(frm)
					frm = New fCheckOut
					frm.FormOwner = Me
					AddHandler frm.FormIsClosing, AddressOf frmCheckOut_FormIsClosing
				Else
					frm.Reset()
				End If
			Catch ex As Exception
				If Not CalledRecursive Then Init_frmCheckOut(frm, True)
			Finally
			End Try
		End Sub

		''' <summary>
		''' Close steps run inside Try; the Finally block closes both connections and clears the
		''' reference even if closing the form throws.
		''' </summary>
		Private Sub Cleanup_frmCheckOut(ByRef frm As fCheckOut)
			Try
				If frm IsNot Nothing Then
					UnlinkEvents(frm)
					frm.FormOwner = Nothing
					frm.FormClose()
					' DoEvents lets the close messages be processed before returning, and Sleep(0)
					' yields the rest of the time slice.
					Application.DoEvents()
					Threading.Thread.Sleep(0)
				End If
			Catch ex As Exception
			Finally
				If AP_CN IsNot Nothing AndAlso AP_CN.State <> ConnectionState.Closed Then AP_CN.Close()
				If MW_CN IsNot Nothing AndAlso MW_CN.State <> ConnectionState.Closed Then MW_CN.Close()
				frm = Nothing
			End Try
		End Sub

		Private Sub UnlinkEvents(ByRef frm As fCheckOut)
			If frm IsNot Nothing Then
				' RemoveHandler for a handler that is not attached does nothing, so calling this
				' twice is harmless.
				RemoveHandler frm.FormIsClosing, AddressOf frmCheckOut_FormIsClosing
			End If
		End Sub

		' with the addition of Single Instance Window logic, need
		' to start the FormManager from a window command
		' in a base UI object (not in the form that is to be a window)
		' as the form is CROSS THREAD Called.
		Private Sub StartForm(ByVal frm As fCheckOut)

			' The first form creates the manager and starts its message loop; later forms are
			' handed to the running manager.
			If IsNothing(frmManager) Then
				frmManager = New FormManager(frm)
				' start the message loop
				frmManager.StartMessageLoop()
			Else
				frmManager.ShowForm(frm)
			End If
		End Sub

		Private Sub frmManager_MessageLoopExit() Handles frmManager.MessageLoopExit
			' Clearing the field makes the next StartForm create a new manager and loop.
			frmManager = Nothing

		End Sub

		Private Sub StartDialog(ByVal frm As BaseForm)


		End Sub
		''' <summary>
		''' Each window command is forwarded only while a form exists; otherwise it does nothing.
		''' </summary>
		Public Sub Activate()
			If frmCheckOut IsNot Nothing Then frmCheckOut.FormActivate()
		End Sub
		''' <summary>
		''' Close leaves the connection strings in place, so the next show reopens the same
		''' databases.
		''' </summary>
		Public Sub Close()
			Cleanup_frmCheckOut(frmCheckOut)
		End Sub
		Public Sub Minimize()
			If frmCheckOut IsNot Nothing Then frmCheckOut.FormMinimize()
		End Sub
		Public Sub Restore()
			If frmCheckOut IsNot Nothing Then frmCheckOut.FormRestore()
		End Sub
		Public Sub Hide()
			If frmCheckOut IsNot Nothing Then frmCheckOut.FormHide()
		End Sub

		Public Sub RefreshCurrentTask()
			If frmCheckOut IsNot Nothing Then frmCheckOut.RefreshCurrentTask()
		End Sub

		Public Sub RefreshAllTasks()
			If frmCheckOut IsNot Nothing Then frmCheckOut.RefreshAllTasks()
		End Sub

		Public Sub Dispose() Implements IDisposable.Dispose
			Cleanup(True)
		End Sub

		''' <summary>
		''' Unlike Close, this drops both connections, so another show needs DataLocation set again
		''' to rebuild them.
		''' </summary>
		Protected Sub Cleanup(ByVal Disposed As Boolean)
			If AP_CN IsNot Nothing Then
				If AP_CN.State <> ConnectionState.Closed Then AP_CN.Close()
				AP_CN = Nothing
			End If

			If MW_CN IsNot Nothing Then
				If MW_CN.State <> ConnectionState.Closed Then MW_CN.Close()
				MW_CN = Nothing
			End If
			Cleanup_frmCheckOut(frmCheckOut)

			' Finalization is suppressed only on the Dispose path, where Disposed is True.
			If Disposed Then GC.SuppressFinalize(Me)
		End Sub
	End Class

End Namespace
