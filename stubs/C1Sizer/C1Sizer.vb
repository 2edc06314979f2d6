' STAND-IN: this is not the third-party C1Sizer control. It is a small panel written for this
' repository with only the members that the check-out window's designer (ViewBalance) sets:
' BorderWidth, GridDefinition and the ISupportInitialize calls. Children stay where the designer
' places them; the grid definition is kept as given and does not move them.
Imports System.ComponentModel

''' <summary>
''' A panel that holds child controls at their designer positions, with an optional border.
''' </summary>
Public Class C1Sizer
    Inherits Panel
    Implements ISupportInitialize

    Private _BorderWidth As Integer = 1
    Private _GridDefinition As String = ""

    ''' <summary>
    ''' Width in pixels of the border drawn inside the panel's edge; 0 draws none.
    ''' </summary>
    <DefaultValue(1)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal Value As Integer)
            If Value < 0 Then Value = 0
            _BorderWidth = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The row and column definition text as the designer wrote it (rows, a tab, then columns).
    ''' </summary>
    <DefaultValue("")> _
    Public Property GridDefinition() As String
        Get
            Return _GridDefinition
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing Then Value = ""
            _GridDefinition = Value
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        SuspendLayout()
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        ResumeLayout(False)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _BorderWidth > 0 Then
            Using p As New Pen(SystemColors.ControlDark, _BorderWidth)
                Dim Inset As Integer = _BorderWidth \ 2
                e.Graphics.DrawRectangle(p, Inset, Inset, Width - _BorderWidth, Height - _BorderWidth)
            End Using
        End If
    End Sub

End Class
