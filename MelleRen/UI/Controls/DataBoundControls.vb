Imports System.Windows.Forms
Imports System.ComponentModel

Namespace UI.Controls
''' <summary>
''' A Class used to print data values to an oledb database
''' </summary>
''' <remarks></remarks>
Friend class DataBoundTextBox
    Inherits TextBox
    Implements Data.IDataBoundObject

	#Region " Data Bound Members "
    ''' <summary>
    ''' Column name and source are plain stored strings that the binding code reads to map this box
    ''' to a database field; both value properties go straight to Text.
    ''' </summary>
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object

    ''' <summary>
    ''' DefaultValue("") only tells the designer what to serialize and reset to; the field itself
    ''' starts as Nothing.
    ''' </summary>
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the designer property grid because the value lives in Text; setting Nothing
    ''' leaves an empty box, and DBNull or another value that cannot convert to String throws
    ''' InvalidCastException.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Read and written the same way as DBCDisplayValue, so the value shown and the value stored
    ''' are always the same Text string.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
#End Region
End Class

''' <summary>
''' A Class used to print data values to an oledb database
''' </summary>
''' <remarks></remarks>
Friend class DataBoundRichTextBox
    Inherits RichTextBox
    Implements Data.IDataBoundObject

#Region " Data Bound Members "
    ''' <summary>
    ''' RichTextBox variant: column and source are stored the same way, but both value properties
    ''' use Rtf, so the database column holds RTF markup and the formatting survives a save and
    ''' reload.
    ''' </summary>
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object

    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' The value must convert to String; CType throws InvalidCastException for DBNull.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Rtf
        End Get
        Set(ByVal Value As Object)
            Me.Rtf = CType(Value, String)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the full RTF string, not the plain Text, matching what DBCDisplayValue writes.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Rtf
        End Get
        Set(ByVal Value As Object)
            Me.Rtf = CType(Value, String)
        End Set
    End Property
#End Region
End Class

''' <summary>
''' A Class used to print data values to an oledb database
''' </summary>
''' <remarks></remarks>
Friend class DataBoundRadioButton
    Inherits RadioButton
    Implements Data.IDataBoundObject

#Region " Data Bound Members "
    ''' <summary>
    ''' RadioButton variant: both value properties map to Checked, so the bound column holds a
    ''' Boolean.
    ''' </summary>
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object

    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' CType(Value, Boolean) follows VB conversion: Nothing becomes False, 0 becomes False and any
    ''' other number True, a string such as "True" is parsed, and DBNull throws
    ''' InvalidCastException. Setting True also clears the other auto-check radio buttons in the
    ''' same container.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Checked
        End Get
        Set(ByVal Value As Object)
            Me.Checked = CType(Value, Boolean)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping and conversion as DBCDisplayValue.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Checked
        End Get
        Set(ByVal Value As Object)
            Me.Checked = CType(Value, Boolean)
        End Set
    End Property
#End Region
End Class

''' <summary>
''' A Class used to print data values to an oledb database
''' </summary>
''' <remarks></remarks>
Friend class DataBoundCheckBox
    Inherits CheckBox
    Implements Data.IDataBoundObject

#Region " Data Bound Members "
    ''' <summary>
    ''' CheckBox variant: maps to Checked rather than CheckState, so an indeterminate box reads back
    ''' as True and only two states are stored.
    ''' </summary>
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object

    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' Same Boolean conversion rules as the radio button: Nothing gives an unchecked box and DBNull
    ''' throws.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Checked
        End Get
        Set(ByVal Value As Object)
            Me.Checked = CType(Value, Boolean)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as DBCDisplayValue, so the stored value equals the shown value.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Checked
        End Get
        Set(ByVal Value As Object)
            Me.Checked = CType(Value, Boolean)
        End Set
    End Property
#End Region
End Class

''' <summary>
''' A Class used to print data values to an oledb database
''' </summary>
''' <remarks></remarks>
Friend Class DataBoundComboBox
    Inherits ComboBox
    Implements Data.IDataBoundObject

#Region " Data Bound Members "
    ''' <summary>
    ''' ComboBox variant: values go through Text, so the column stores the displayed or typed text
    ''' rather than an index or an item object.
    ''' </summary>
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object


    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing becomes empty Text; OwnershipTypesToControl's leading "" item gives such a blank
    ''' value a matching entry.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as DBCDisplayValue.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
#End Region
End Class

''' <summary>
''' ListBox variant: Text on a ListBox is the text of the selected item, and setting it selects the
''' item with that text, so the column stores item text rather than an index.
''' </summary>
Friend class DataBoundListBox
    Inherits ListBox
    Implements Data.IDataBoundObject

#Region " Data Bound Members "
    Protected _DBCColumn As String
    Protected _DBCDisplayValue As Object
    Protected _DBCSource As String

    Protected _DBCDataValue As Object


    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the database column displayed by this object")> _
    Public Overridable Property DBCColumn() As String Implements Data.IDataBoundObject.DBCColumn
        Get
            Return _DBCColumn
        End Get
        Set(ByVal Value As String)
            _DBCColumn = Value
        End Set
    End Property
    ''' <summary>
    ''' Only one item's text is carried, even when the box allows several selections.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDisplayValue() As Object Implements Data.IDataBoundObject.DBCDisplayValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
    <CategoryAttribute("Data Binding"), DefaultValue("") _
    , Description("Specifies the source of the column displayed by this object")> _
    Public Overridable Property DBCSource() As String Implements Data.IDataBoundObject.DBCSource
        Get
            Return _DBCSource
        End Get
        Set(ByVal Value As String)
            _DBCSource = Value
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as DBCDisplayValue, so reading and writing both go through the selected item's
    ''' text.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property DBCDataValue() As Object Implements Data.IDataBoundObject.DBCDataValue
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            Me.Text = CType(Value, String)
        End Set
    End Property
#End Region
End Class

End Namespace
