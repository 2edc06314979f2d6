Imports System.ComponentModel

Namespace UI.Controls
''' <summary>
''' A section heading on a wizard page: TitleText (the control's Text) above a rule.
''' </summary>
Friend Class SectionTitle
    Inherits Label

    <Category("Appearance"), DefaultValue("")> _
    Public Property TitleText() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using P As New Pen(Me.ForeColor)
            e.Graphics.DrawLine(P, 0, Me.Height - 1, Me.Width, Me.Height - 1)
        End Using
    End Sub

End Class
End Namespace
