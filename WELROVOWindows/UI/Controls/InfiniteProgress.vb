Namespace UI.Controls
''' <summary>
''' A thin marquee strip: once started, a block in ForeColor runs across the BackColor again and
''' again, for work whose length is not known.
''' </summary>
Public Class InfiniteProgress
    Inherits System.Windows.Forms.Control

    Private WithEvents tmrStep As New System.Windows.Forms.Timer
    Private _Position As Integer = 0

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                    ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.Selectable, False)
        ' At 40 ms a tick the block moves about 25 times a second.
        tmrStep.Interval = 40
    End Sub

    Public Sub Start()
        tmrStep.Enabled = True
    End Sub

    Private Sub tmrStep_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStep.Tick
        ' The step grows with the width but is at least 2 pixels: a 300-pixel strip moves 3 a
        ' tick, while a 150-pixel strip gives 1, which is raised to 2.
        _Position += Math.Max(2, Me.Width \ 100)
        ' Once the block has passed the right edge it restarts wholly off the left edge, so it
        ' slides back in; at width 300 the block is 60 wide and restarts at -60.
        If _Position > Me.Width Then _Position = -BlockWidth()
        Me.Invalidate()
    End Sub

    Private Function BlockWidth() As Integer
        Return Math.Max(8, Me.Width \ 5)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.Clear(Me.BackColor)
        ' Before Start is called, only the background is painted.
        If tmrStep.Enabled Then
            Using Block As New SolidBrush(Me.ForeColor)
                e.Graphics.FillRectangle(Block, _Position, 0, BlockWidth(), Me.Height)
            End Using
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then tmrStep.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
