' STAND-IN: this is not the third-party C1Sizer control. It is a small panel written for this
' repository with only the members that the check-out window's designer (ViewBalance) sets:
' BorderWidth, GridDefinition and the ISupportInitialize calls. Its work is the grid layout: each
' child keeps the cell (or cells) that its designer bounds fall in, and the cells are sized from
' the grid definition's percentages of the panel's current size whenever it is laid out.
Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' A panel that lays its child controls out in the rows and columns of its grid definition, with
''' an optional border.
''' </summary>
Public Class C1Sizer
    Inherits Panel
    Implements ISupportInitialize

    Private _BorderWidth As Integer = 1
    Private _GridDefinition As String = ""
    ' Each child's cells: first column and row, last column and row.
    Private _Cells As New Dictionary(Of Control, Rectangle)

    ' Pixels between two cells.
    Private Const CellSpacing As Integer = 4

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

    ''' <summary>
    ''' Takes each child's cells from its designer bounds in the grid at the designer size.
    ''' </summary>
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Dim Rows() As Integer = CellEdges(0, ClientSize.Height), Cols() As Integer = CellEdges(1, ClientSize.Width)
        If Rows.Length > 0 AndAlso Cols.Length > 0 Then
            For Each Child As Control In Controls
                _Cells(Child) = Rectangle.FromLTRB(CellAt(Cols, Child.Left), CellAt(Rows, Child.Top), _
                                                   CellAt(Cols, Child.Right - 1), CellAt(Rows, Child.Bottom - 1))
            Next
        End If
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The start and end of each row (Part 0) or column (Part 1) for a size of Total pixels: the
    ''' grid definition gives rows, a tab, then columns, each as "percent:flag:flag;".
    ''' </summary>
    Private Function CellEdges(ByVal Part As Integer, ByVal Total As Integer) As Integer()
        Dim Edges As New List(Of Integer)
        Dim Pos As Double = 0
        For Each Cell As String In (_GridDefinition & vbTab).Split(ControlChars.Tab)(Part).Split(";"c)
            If Cell.Trim() = "" Then Continue For
            Edges.Add(CInt(Math.Round(Pos)))
            Pos += Double.Parse(Cell.Split(":"c)(0), CultureInfo.InvariantCulture) * Total / 100
            Edges.Add(CInt(Math.Round(Pos)))
            Pos += CellSpacing
        Next
        Return Edges.ToArray()
    End Function

    ''' <summary>
    ''' The index of the cell whose span, with the spacing after it, holds Pos.
    ''' </summary>
    Private Shared Function CellAt(ByVal Edges() As Integer, ByVal Pos As Integer) As Integer
        Dim Index As Integer = 0
        Do While Index < Edges.Length \ 2 - 1 AndAlso Pos >= Edges(2 * Index + 2)
            Index += 1
        Loop
        Return Index
    End Function

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim Rows() As Integer = CellEdges(0, ClientSize.Height), Cols() As Integer = CellEdges(1, ClientSize.Width)
        For Each Cell As KeyValuePair(Of Control, Rectangle) In _Cells
            Cell.Key.Bounds = Rectangle.FromLTRB(Cols(2 * Cell.Value.Left), Rows(2 * Cell.Value.Top), _
                                                 Cols(2 * Cell.Value.Right + 1), Rows(2 * Cell.Value.Bottom + 1))
        Next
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
