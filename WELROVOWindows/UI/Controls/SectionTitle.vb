Imports System.ComponentModel

Namespace UI.Controls

''' <summary>
''' A section heading on a page: the title text with a rule under it across the control's width.
''' </summary>
Public Class SectionTitle
    Inherits Control

    Private _TitleText As String = ""

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or _
                    ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.Selectable, False)
        Me.TabStop = False
    End Sub

    <Category("Appearance"), DefaultValue(""), Description("The heading shown above the rule")> _
    Public Property TitleText() As String
        Get
            Return _TitleText
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            _TitleText = Value
            Me.AccessibleName = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim RuleY As Integer = Me.Height - 2
        ' "&&" in designer text is a literal ampersand, as on a label.
        TextRenderer.DrawText(e.Graphics, _TitleText, Me.Font, New Rectangle(0, 0, Me.Width, RuleY), Me.ForeColor, _
            TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
        Using p As New Pen(Me.ForeColor, 1)
            e.Graphics.DrawLine(p, 0, RuleY, Me.Width, RuleY)
        End Using
    End Sub

End Class

End Namespace
