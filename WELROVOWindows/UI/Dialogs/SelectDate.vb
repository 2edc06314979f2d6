Namespace UI.Dialogs

''' <summary>
''' Small modal pickers the check-out pages open.
''' </summary>
Public Module DialogFunctions

    ''' <summary>
    ''' Lets the user pick a date, starting at Value when it holds one (else today). Returns the
    ''' picked date, or DateTime.MinValue when the dialog is cancelled.
    ''' </summary>
    Public Function SelectDate(ByVal Owner As IWin32Window, ByVal Value As Object) As DateTime
        Using frm As New fSelectDate
            If Value IsNot Nothing AndAlso Not IsDBNull(Value) AndAlso IsDate(Value) Then
                Dim Start As Date = CDate(Value)
                If Start >= frm.Picker.MinDate AndAlso Start <= frm.Picker.MaxDate Then frm.Picker.Value = Start
            End If
            If frm.ShowDialog(Owner) = DialogResult.OK Then Return frm.Picker.Value.Date
        End Using
        Return DateTime.MinValue
    End Function

End Module

''' <summary>
''' The date picker window behind SelectDate: a calendar-style date box with OK and Cancel.
''' </summary>
Friend NotInheritable Class fSelectDate
    Inherits Form

    Friend ReadOnly Picker As New DateTimePicker
    Private ReadOnly cmdOK As New Button
    Private ReadOnly cmdCancel As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Select Date"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(232, 80)

        Picker.Format = DateTimePickerFormat.Long
        Picker.Value = Date.Today
        Picker.SetBounds(12, 12, 208, 21)

        cmdOK.Text = "OK"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.SetBounds(64, 44, 75, 24)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(145, 44, 75, 24)

        Me.Controls.AddRange(New Control() {Picker, cmdOK, cmdCancel})
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
    End Sub

End Class

End Namespace
