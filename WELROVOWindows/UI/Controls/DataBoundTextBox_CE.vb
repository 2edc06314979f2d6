Imports WELROVO.Windows.Data

Namespace UI.Controls
	''' <summary>
	''' Text box bound to one column. Values read or written through DBCDataValue are cut to
	''' MaxLength.
	''' </summary>
	Public Class DataBoundTextBox
		Inherits TextBox
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		''' <summary>
		''' Empty by default. Because the DefaultValue attribute also names "", the designer writes
		''' this property into the form code only once a column name is entered.
		''' </summary>
		Protected _DBCColumn As String = ""
		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the database column displayed by this object")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				' The display side returns Text without the MaxLength cut. Text set from code can
				' be longer than MaxLength, so with MaxLength 3 and text "ABCDE" this returns
				' "ABCDE" while DBCDataValue returns "ABC".
				Return Me.Text
			End Get
			Set(ByVal Value As Object)
				' Unlike the DBCDataValue setter, this one has no Try and no length cut, so a
				' DBNull value fails the implicit String conversion and the exception reaches the
				' caller.
				Me.Text = Value
			End Set
		End Property

		''' <summary>
		''' The source, like the column, is only stored and handed back; nothing in this class reads
		''' it.
		''' </summary>
		Protected _DBCSource As String = ""
		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the source of the column displayed by this object")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' The value is rebuilt from the text on every read, so whatever the user has typed
				' is picked up without any event handling.
				Dim SValue As String
				SValue = Me.Text
				If SValue Is Nothing Then SValue = ""
				' A MaxLength of 0 means no limit. With MaxLength 10, a 14 character text returns
				' its first 10 characters.
				If (Me.MaxLength > 0) AndAlso SValue.Length > Me.MaxLength Then
					SValue = SValue.Substring(0, Me.MaxLength)
				End If
				Return SValue
			End Get
			Set(ByVal Value As Object)
				Dim SValue As String = ""
				Try
					' CStr throws for DBNull and other non-convertible values, which then load as
					' an empty string.
					SValue = CStr(Value)
                Catch ex As Exception
                    SValue = ""
                End Try
				' CStr(Nothing) gives Nothing rather than throwing, so a null value is turned into
				' an empty string here before its Length is read.
				If SValue Is Nothing Then SValue = ""
				' The cut is repeated on the way in because a TextBox's MaxLength only limits
				' typing, not text assigned in code. With MaxLength 5, a stored "12345678" loads
				' as "12345".
				If (Me.MaxLength > 0) AndAlso SValue.Length > Me.MaxLength Then
					SValue = SValue.Substring(0, Me.MaxLength)
				End If
				Me.Text = SValue
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Data and display values are RTF markup, not plain text. Assigning a string that is not valid
	''' RTF throws ArgumentException.
	''' </summary>
	Public Class DataBoundRichTextBox
		Inherits RichTextBox
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		Protected _DBCColumn As String = ""
		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Description("Specifies the database column displayed by this object"), System.ComponentModel.Category("Data Binding")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				' Rtf returns the whole markup document, header included, so even an empty box
				' gives a non-empty string.
				Return Me.Rtf
			End Get
			Set(ByVal Value As Object)
				' The Object is converted to String before the markup is parsed, so a DBNull
				' throws InvalidCastException here rather than the ArgumentException for bad
				' markup.
				Me.Rtf = Value
			End Set
		End Property

		Protected _DBCSource As String = ""
		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Description("Specifies the source of the column displayed by this object"), System.ComponentModel.Category("Data Binding")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' Data and display values are the same markup, so the column receives formatting
				' codes along with the words.
				Return Me.Rtf
			End Get
			Set(ByVal Value As Object)
				Me.Rtf = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' The bound value is the Checked state. On assignment the value goes through VB conversion to
	''' Boolean, so DBNull or a non-boolean string throws.
	''' </summary>
	Public Class DataBoundRadioButton
		Inherits RadioButton
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		Protected _DBCColumn As String = ""
		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the database column displayed by this object"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				Return Me.Checked
			End Get
			Set(ByVal Value As Object)
				' Setting Checked to True on a radio button with AutoCheck on clears the other
				' radio buttons in its container. If two bound buttons there both load True, only
				' the one assigned last stays checked.
				Me.Checked = Value
			End Set
		End Property

		Protected _DBCSource As String = ""
		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Description("Specifies the source of the column displayed by this object"), System.ComponentModel.Category("Data Binding")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' Both values read Checked, so a radio button that was unchecked because a sibling
				' was selected saves False for its own column.
				Return Me.Checked
			End Get
			Set(ByVal Value As Object)
				Me.Checked = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' As with the radio button, the value is Checked and the assigned value must convert to
	''' Boolean.
	''' </summary>
	Public Class DataBoundCheckBox
		Inherits CheckBox
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		Protected _DBCColumn As String = ""
		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the database column displayed by this object"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				Return Me.Checked
			End Get
			Set(ByVal Value As Object)
				Me.Checked = Value
			End Set
		End Property

		Protected _DBCSource As String = ""
		<System.ComponentModel.Description("Specifies the source of the column displayed by this object"), System.ComponentModel.DefaultValue(""), System.ComponentModel.Category("Data Binding")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' Checked is also True when the box is in the Indeterminate state, so a
				' three-state box saves True for both Checked and Indeterminate.
				Return Me.Checked
			End Get
			Set(ByVal Value As Object)
				Me.Checked = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Combo box whose entries are WELROVOListItem objects. The display value is an item's Text and
	''' the data value is its ItemData, with the typed text used when no such item is selected.
	''' </summary>
	Public Class DataBoundComboBox
		Inherits ComboBox
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		Protected _DBCColumn As String = ""
		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the database column displayed by this object"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				' The display text comes from the selected item's Text, the same property the
				' constructor names as DisplayMember, so it matches what the list shows.
				If Me.SelectedItem IsNot Nothing AndAlso TypeOf Me.SelectedItem Is WELROVOListItem Then
					Return Me.SelectedItem.Text
				End If
				' With no item selected, the text in the edit part is returned, and this may be
				' free typing that matches no item.
				Return Me.Text
			End Get
			Set(ByVal Value As Object)
				' The value is cast to String and the matching index becomes the selection.
				Me.SelectedIndex = Me.Items.IndexOf(CType(Value, String))
			End Set
		End Property

		Protected _DBCSource As String = ""
		<System.ComponentModel.Description("Specifies the source of the column displayed by this object"), System.ComponentModel.Category("Data Binding"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' A selected WELROVOListItem yields its ItemData. Otherwise the typed text is
				' returned.
				If Me.SelectedItem IsNot Nothing AndAlso TypeOf Me.SelectedItem Is WELROVOListItem Then
					' ItemData is what gets stored, so the column receives the item's data rather
					' than its caption.
					Return Me.SelectedItem.ItemData
				End If
				' This fallback is a String, so the column can receive text where it would
				' otherwise get an item's ItemData.
				Return Me.Text
			End Get
			Set(ByVal Value As Object)
				' Strings set the text directly. Any other value is converted to Integer, which
				' throws for DBNull, and then looked up with Items.IndexOf.
				If TypeOf Value Is String Then
					Me.Text = Value
				Else
					' The VB conversion rounds halves to even, so a Double of 3.5 becomes 4 and
					' 2.5 becomes 2 before the lookup.
					Dim dwItemData As Integer = Value
					Me.SelectedIndex = Me.Items.IndexOf(dwItemData)
				End If
			End Set
		End Property

#End Region

		''' <summary>
		''' Shadows the base Items with a WELROVOComboBoxItems wrapper over MyBase.Items, created
		''' on first use and reused afterwards.
		''' </summary>
		Public Shadows ReadOnly Property Items() As WELROVOComboBoxItems
			Get
				If _Items Is Nothing Then
					_Items = New WELROVOComboBoxItems(MyBase.Items)
				End If
				Return _Items
			End Get
		End Property
		Private _Items As WELROVOComboBoxItems

		''' <summary>
		''' Because this is Shadows rather than Overrides, code that holds the control as a plain
		''' ComboBox reaches the base SelectedItem, typed Object. Only references typed as
		''' DataBoundComboBox see this WELROVOListItem version.
		''' </summary>
		Public Shadows Property SelectedItem() As WELROVOListItem
			Get
				Return MyBase.SelectedItem
			End Get
			Set(ByVal Value As WELROVOListItem)
				MyBase.SelectedItem = Value
			End Set
		End Property

		''' <summary>
		''' These member names match the Text and ItemData properties of the list items.
		''' </summary>
		Public Sub New()
			' DisplayMember names the item property that the list draws as each entry's caption.
			MyBase.DisplayMember = "Text"
			MyBase.ValueMember = "ItemData"
		End Sub

	End Class

	''' <summary>
	''' List box whose display and data values are both its Text. The column therefore holds the
	''' selected entry's text, not its index.
	''' </summary>
	Public Class DataBoundListBox
		Inherits ListBox
		Implements IDataBoundObject

#Region "IDataBoundObject Implementation"

		Protected _DBCColumn As String = ""
		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the database column displayed by this object"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				' On a list box, assigning Text selects the item whose text matches.
				Return Me.Text
			End Get
			Set(ByVal Value As Object)
				' Value is converted implicitly to String, so DBNull throws here, as in the other
				' Text-based setters.
				Me.Text = Value
			End Set
		End Property

		Protected _DBCSource As String = ""
		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the source of the column displayed by this object"), System.ComponentModel.DefaultValue("")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' With several entries selected, Text reflects a single entry, so only one value
				' is saved.
				Return Me.Text
			End Get
			Set(ByVal Value As Object)
				Me.Text = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Non-visual holder that stores values as given, with no conversion. It is not a Control, so
	''' the control tree walks in DataBoundControlUtilities never reach it.
	''' </summary>
	Public Class DataBoundItem
		Implements IDataBoundObject

		Protected _DBCColumn As String = ""

		<System.ComponentModel.Category("Data Binding"), System.ComponentModel.DefaultValue(""), System.ComponentModel.Description("Specifies the database column displayed by this object")> _
		Public Overridable Property DBCColumn() As String Implements IDataBoundObject.DBCColumn
			Get
				Return _DBCColumn
			End Get
			Set(ByVal Value As String)
				_DBCColumn = Value
			End Set
		End Property

		Protected _DBCDisplayValue As Object

		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDisplayValue() As Object Implements IDataBoundObject.DBCDisplayValue
			Get
				' Display and data values are stored separately, so setting one leaves the other
				' as it was. A caller that uses both must set both.
				Return _DBCDisplayValue
			End Get
			Set(ByVal Value As Object)
				_DBCDisplayValue = Value
			End Set
		End Property

		Protected _DBCSource As String = ""

		<System.ComponentModel.DefaultValue(""), System.ComponentModel.Category("Data Binding"), System.ComponentModel.Description("Specifies the source of the column displayed by this object")> _
		Public Overridable Property DBCSource() As String Implements IDataBoundObject.DBCSource
			Get
				Return _DBCSource
			End Get
			Set(ByVal Value As String)
				_DBCSource = Value
			End Set
		End Property

		Protected _DBCDataValue As Object

		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property DBCDataValue() As Object Implements IDataBoundObject.DBCDataValue
			Get
				' Whatever was assigned comes back unchanged. A DBNull or Nothing stays as it is
				' instead of becoming "" as in the text box.
				Return _DBCDataValue
			End Get
			Set(ByVal Value As Object)
				_DBCDataValue = Value
			End Set
		End Property

		''' <summary>
		''' A public parameterless constructor lets code create the item with New and fill in its
		''' properties afterwards.
		''' </summary>
		Public Sub New()
			' The class has no explicit base, so this calls Object's constructor.
			MyBase.New()
		End Sub
	End Class

End Namespace
