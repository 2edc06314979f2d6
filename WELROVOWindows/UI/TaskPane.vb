Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace UI

''' <summary>
''' How the caption corners of the frames in a TaskPane are drawn.
''' </summary>
Public Enum TaskFrameCornerStyle
    Flat = 0
    Rounded = 1
End Enum

''' <summary>
''' A scrolling column of TaskFrames, laid out top to bottom in the order they were added.
''' </summary>
Public Class TaskPane
    Inherits ScrollableControl

    ''' <summary>
    ''' Space around and between the frames.
    ''' </summary>
    Private Const FrameGap As Integer = 8

    Private _CornerStyle As TaskFrameCornerStyle = TaskFrameCornerStyle.Rounded
    Private _TaskFrames As TaskFrameCollection

    Public Sub New()
        MyBase.New()
        ' The collection keeps a reference to this pane so that adding or removing a frame also
        ' updates the pane's Controls and its layout.
        _TaskFrames = New TaskFrameCollection(Me)
        Me.BackColor = SystemColors.InactiveCaption
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    <DefaultValue(GetType(TaskFrameCornerStyle), "Rounded")> _
    Public Property CornerStyle() As TaskFrameCornerStyle
        Get
            Return _CornerStyle
        End Get
        Set(ByVal Value As TaskFrameCornerStyle)
            _CornerStyle = Value
            ' Each frame reads CornerStyle from its parent while painting its caption, so every
            ' frame has to repaint after a change.
            For Each tf As TaskFrame In _TaskFrames
                tf.Invalidate()
            Next
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TaskFrames() As TaskFrameCollection
        Get
            Return _TaskFrames
        End Get
    End Property

    ''' <summary>
    ''' Stacks the frames at full width below each other, shifted by the scroll position.
    ''' </summary>
    Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
        ' AutoScrollPosition.Y is negative once the pane is scrolled, so adding it moves the
        ' frames up: scrolled down 50, the first frame's top is 8 - 50 = -42.
        Dim Top As Integer = FrameGap + Me.AutoScrollPosition.Y
        ' Total is the unscrolled height the visible frames need, with a gap after each one, and
        ' it is used only to decide whether a vertical bar will show.
        Dim Total As Integer = FrameGap
        For Each tf As TaskFrame In _TaskFrames
            If tf.Visible Then Total += tf.Height + FrameGap
        Next
        ' Room for the vertical scroll bar when the frames need one, so none is needed across.
        Dim Across As Integer = Me.ClientSize.Width
        ' Example: a 200-wide client area whose frames need more than its height loses the scroll
        ' bar's width, and each frame is then 200 - bar - 16 wide.
        If Total > Me.ClientSize.Height Then Across -= SystemInformation.VerticalScrollBarWidth
        ' Clamped at zero so a pane narrower than its gaps gives frames no negative width.
        Dim FrameWidth As Integer = Math.Max(Across - 2 * FrameGap, 0)
        For Each tf As TaskFrame In _TaskFrames
            If tf.Visible Then
                tf.SetBounds(FrameGap + Me.AutoScrollPosition.X, Top, FrameWidth, tf.Height)
                Top += tf.Height + FrameGap
            End If
        Next
        ' Subtracting the scroll offset turns Top back into the full content height, trailing gap
        ' included; a width of 0 asks for no horizontal scrolling.
        Me.AutoScrollMinSize = New Size(0, Top - Me.AutoScrollPosition.Y)
        MyBase.OnLayout(levent)
    End Sub

    ''' <summary>
    ''' The frames of a TaskPane, in display order.
    ''' </summary>
    Public Class TaskFrameCollection
        Implements IEnumerable

        Private ReadOnly _Owner As TaskPane
        ''' <summary>
        ''' Holds the display order that OnLayout walks; the frames are also in the owner's
        ''' Controls, and Add and Remove keep the two lists in step.
        ''' </summary>
        Private ReadOnly _List As New List(Of TaskFrame)

        Friend Sub New(ByVal Owner As TaskPane)
            _Owner = Owner
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As TaskFrame
            Get
                Return _List(Index)
            End Get
        End Property

        ''' <summary>
        ''' Adds the frame at the bottom of the pane; its height as given is the height of its
        ''' content, and the caption is added above it.
        ''' </summary>
        Public Sub Add(ByVal Frame As TaskFrame)
            ' A null or already added frame is ignored, so the caption height is never added to a
            ' frame twice.
            If Frame Is Nothing OrElse _List.Contains(Frame) Then Return
            _List.Add(Frame)
            ' Example: a frame given 100 for its content becomes 22 + 100 = 122 tall, and 122 is
            ' what it returns to when expanded.
            Frame.ExpandedHeight = Frame.CaptionHeight + Frame.Height
            Frame.Height = Frame.ExpandedHeight
            _Owner.Controls.Add(Frame)
            ' Lays the pane out again at once, so the new frame is placed at the bottom.
            _Owner.PerformLayout()
        End Sub

        Public Sub Remove(ByVal Frame As TaskFrame)
            ' A frame not in this collection is left alone and causes no relayout.
            If Frame Is Nothing OrElse Not _List.Remove(Frame) Then Return
            _Owner.Controls.Remove(Frame)
            _Owner.PerformLayout()
        End Sub

        Public Function Contains(ByVal Frame As TaskFrame) As Boolean
            Return _List.Contains(Frame)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' A copy, so a loop may add or remove frames.
            Return _List.ToArray().GetEnumerator()
        End Function
    End Class

End Class

''' <summary>
''' A captioned frame in a TaskPane holding one control under its caption. A click anywhere on it
''' raises Clicked with the frame as sender; the caption's button collapses it to the caption.
''' </summary>
Public Class TaskFrame
    Inherits ContainerControl

    Public Enum CollapseBehaviors
        ''' <summary>The frame jumps to its new height.</summary>
        Immediate = 0
        ''' <summary>The frame slides to its new height in a few steps.</summary>
        Animated = 1
    End Enum

    Public Event Clicked As EventHandler

    ''' <summary>
    ''' The caption strip's height; the top padding set in the constructor uses the same value so
    ''' that child controls sit under the caption.
    ''' </summary>
    Friend Const DefaultCaptionHeight As Integer = 22
    Private Const AnimationSteps As Integer = 5

    Private _CollapseButtonVisible As Boolean = True
    Private _CollapseBehavior As CollapseBehaviors = CollapseBehaviors.Immediate
    Private _ShowShadow As Boolean
    Private _Collapsed As Boolean
    Private _ExpandedHeight As Integer
    Private _TargetHeight As Integer
    Private WithEvents AnimationTimer As New Timer

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or _
                    ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Me.BackColor = SystemColors.Window
        ' One pixel on the sides and bottom keeps children inside the drawn border.
        Me.Padding = New Padding(1, DefaultCaptionHeight, 1, 1)
        AnimationTimer.Interval = 15
    End Sub

    Public ReadOnly Property CaptionHeight() As Integer
        Get
            Return DefaultCaptionHeight
        End Get
    End Property

    ''' <summary>
    ''' The caption.
    ''' </summary>
    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            Invalidate()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property CollapseButtonVisible() As Boolean
        Get
            Return _CollapseButtonVisible
        End Get
        Set(ByVal Value As Boolean)
            _CollapseButtonVisible = Value
            Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(CollapseBehaviors), "Immediate")> _
    Public Property CollapseBehavior() As CollapseBehaviors
        Get
            Return _CollapseBehavior
        End Get
        Set(ByVal Value As CollapseBehaviors)
            _CollapseBehavior = Value
        End Set
    End Property

    ''' <summary>
    ''' Draws the frame raised with a shadow, which marks the current step.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property ShowShadow() As Boolean
        Get
            Return _ShowShadow
        End Get
        Set(ByVal Value As Boolean)
            If _ShowShadow = Value Then Return
            _ShowShadow = Value
            Invalidate()
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Collapsed() As Boolean
        Get
            Return _Collapsed
        End Get
        Set(ByVal Value As Boolean)
            If _Collapsed = Value Then Return
            _Collapsed = Value
            ' A frame that never passed through TaskFrameCollection.Add has no expanded height
            ' yet; its current height is taken before any change so that it can later expand back
            ' to it.
            If _ExpandedHeight = 0 Then _ExpandedHeight = Me.Height
            ' Collapsing shrinks the frame to just its caption; expanding restores the height
            ' recorded above.
            _TargetHeight = If(Value, CaptionHeight, _ExpandedHeight)
            ' The slide runs only on a frame that is created and visible; otherwise the height
            ' jumps straight to the target.
            If _CollapseBehavior = CollapseBehaviors.Animated AndAlso Me.IsHandleCreated AndAlso Me.Visible Then
                AnimationTimer.Start()
            Else
                Me.Height = _TargetHeight
                ' The parent lays out again so the frames below move up or down by the change.
                RelayoutParent()
            End If
            ' Repaints so the chevron flips right away, even while the height is still sliding.
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The height with the content showing, caption included.
    ''' </summary>
    Friend Property ExpandedHeight() As Integer
        Get
            Return _ExpandedHeight
        End Get
        Set(ByVal Value As Integer)
            _ExpandedHeight = Value
        End Set
    End Property

    Private Sub AnimationTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnimationTimer.Tick
        ' Each step is a fifth of the full travel: with an expanded height of 122 and a caption of
        ' 22 the frame moves 20 pixels a tick, and it moves at least 1.
        Dim StepSize As Integer = Math.Max(Math.Abs(_ExpandedHeight - CaptionHeight) \ AnimationSteps, 1)
        Dim Diff As Integer = _TargetHeight - Me.Height
        ' The last step lands exactly on the target rather than overshooting: at height 30 heading
        ' for 22 the difference of 8 is within 20, so the height becomes 22 and the timer stops.
        If Math.Abs(Diff) <= StepSize Then
            Me.Height = _TargetHeight
            AnimationTimer.Stop()
        Else
            Me.Height += Math.Sign(Diff) * StepSize
        End If
        ' Relaying the parent out on every tick makes the frames below follow the slide.
        RelayoutParent()
    End Sub

    Private Sub RelayoutParent()
        If Me.Parent IsNot Nothing Then Me.Parent.PerformLayout()
    End Sub

    Private Function ButtonBounds() As Rectangle
        ' A square button inset 3 pixels at the caption's right end: with a 22 caption on a
        ' 200-wide frame it covers (181, 3) with a size of 16.
        Return New Rectangle(Me.Width - CaptionHeight + 3, 3, CaptionHeight - 6, CaptionHeight - 6)
    End Function

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        ' A click inside the button only toggles Collapsed and raises no Clicked; a click anywhere
        ' else on the frame itself raises Clicked.
        If _CollapseButtonVisible AndAlso ButtonBounds().Contains(e.Location) Then
            Collapsed = Not Collapsed
        Else
            RaiseEvent Clicked(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim Caption As New Rectangle(0, 0, Me.Width - 1, CaptionHeight)
        Dim CaptionColor As Color = If(_ShowShadow, SystemColors.ActiveCaption, SystemColors.ControlDark)
        ' Corners are rounded only when the parent is a TaskPane set to Rounded; a frame under any
        ' other parent draws a plain rectangle.
        Dim Rounded As Boolean = TypeOf Me.Parent Is TaskPane AndAlso _
            CType(Me.Parent, TaskPane).CornerStyle = TaskFrameCornerStyle.Rounded

        g.Clear(Me.BackColor)
        Using b As New SolidBrush(CaptionColor)
            If Rounded Then
                Using Path As New GraphicsPath
                    ' 8-by-8 arcs round the two top corners with a radius of 4; the caption's
                    ' bottom edge stays straight where it meets the content.
                    Path.AddArc(0, 0, 8, 8, 180, 90)
                    Path.AddArc(Caption.Right - 8, 0, 8, 8, 270, 90)
                    Path.AddLine(Caption.Right, Caption.Bottom, 0, Caption.Bottom)
                    Path.CloseFigure()
                    g.FillPath(b, Path)
                End Using
            Else
                g.FillRectangle(b, Caption)
            End If
        End Using
        ' The text stops short of the button when the button is shown: a 200-wide frame leaves 200
        ' - 8 - 22 = 170 pixels for the caption.
        Dim TextArea As New Rectangle(4, 0, Me.Width - 8 - If(_CollapseButtonVisible, CaptionHeight, 0), CaptionHeight)
        Using f As New Font(Me.Font, FontStyle.Bold)
            TextRenderer.DrawText(g, Me.Text, f, TextArea, SystemColors.ActiveCaptionText, _
                TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
        End Using
        If _CollapseButtonVisible Then
            ' A chevron: pointing up while expanded, down while collapsed.
            Dim r As Rectangle = ButtonBounds()
            Dim Mid As Integer = r.Left + r.Width \ 2
            ' While collapsed, the tip sits near the bottom and the base near the top, so the
            ' chevron points down; while expanded it is the other way round.
            Dim Tip As Integer = If(_Collapsed, r.Bottom - 4, r.Top + 4)
            Dim Base As Integer = If(_Collapsed, r.Top + 5, r.Bottom - 5)
            Using p As New Pen(SystemColors.ActiveCaptionText, 2)
                g.DrawLines(p, New Point() {New Point(r.Left + 3, Base), New Point(Mid, Tip), New Point(r.Right - 3, Base)})
            End Using
        End If
        ' The current step gets a 2-pixel border in the caption colour, and other frames get a
        ' 1-pixel dark one.
        Using p As New Pen(If(_ShowShadow, SystemColors.ActiveCaption, SystemColors.ControlDark), If(_ShowShadow, 2, 1))
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
        ' The base call comes last, so Paint handlers draw over the frame's own drawing.
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then AnimationTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

End Namespace
