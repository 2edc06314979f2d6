Namespace UI.Controls
''' <summary>
''' An entry of a DataBoundComboBox: the Text shown, the ItemData stored in the bound column, its
''' position in the list and one more number for the caller (ExtraID).
''' </summary>
Public Class WELROVOListItem

    Public Sub New(ByVal Text As String, ByVal ItemData As Integer)
        _Text = Text
        _ItemData = ItemData
    End Sub

    Private _Text As String
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

    Private _ItemData As Integer
    Public Property ItemData() As Integer
        Get
            Return _ItemData
        End Get
        Set(ByVal Value As Integer)
            _ItemData = Value
        End Set
    End Property

    Private _ListIndex As Integer = -1
    Public Property ListIndex() As Integer
        Get
            Return _ListIndex
        End Get
        Set(ByVal Value As Integer)
            _ListIndex = Value
        End Set
    End Property

    Private _ExtraID As Integer
    Public Property ExtraID() As Integer
        Get
            Return _ExtraID
        End Get
        Set(ByVal Value As Integer)
            _ExtraID = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return _Text
    End Function

End Class

''' <summary>
''' The items of a DataBoundComboBox, over the combo box's own item list: WELROVOListItem entries,
''' found by their Text or by their ItemData.
''' </summary>
Public Class WELROVOComboBoxItems

    Private _Items As ComboBox.ObjectCollection

    Public Sub New(ByVal Items As ComboBox.ObjectCollection)
        _Items = Items
    End Sub

    ''' <summary>
    ''' Returns the index of the added item.
    ''' </summary>
    Public Function Add(ByVal Item As WELROVOListItem) As Integer
        Return _Items.Add(Item)
    End Function

    Public Sub Clear()
        _Items.Clear()
    End Sub

    ''' <summary>
    ''' Index of the first item whose Text is Text, else -1.
    ''' </summary>
    Public Function IndexOf(ByVal Text As String) As Integer
        For I As Integer = 0 To _Items.Count - 1
            If TypeOf _Items(I) Is WELROVOListItem AndAlso CType(_Items(I), WELROVOListItem).Text = Text Then Return I
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Index of the first item whose ItemData is ItemData, else -1.
    ''' </summary>
    Public Function IndexOf(ByVal ItemData As Integer) As Integer
        For I As Integer = 0 To _Items.Count - 1
            If TypeOf _Items(I) Is WELROVOListItem AndAlso CType(_Items(I), WELROVOListItem).ItemData = ItemData Then Return I
        Next
        Return -1
    End Function

End Class
End Namespace
