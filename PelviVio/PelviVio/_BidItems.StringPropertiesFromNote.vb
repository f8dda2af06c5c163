Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

		#Region "Properties" 
			''' <summary>
			''' Each s_ property maps one column to text. A NULL column reads as an empty string.
			''' Writing an empty string sets the column back to NULL, and any other text goes to the
			''' base class to convert to the column's type. Because of this, NULL and an empty value
			''' look the same from here.
			''' </summary>
			Public Overridable Property s_Note As String
				Get
					' The NULL test comes first and returns before any conversion call, so
					' GetStringAsString below is reached only when the Note column holds a value.
					' Every getter in this region uses the same order.
					If Me.IsColumnNull("Note") Then
						Return String.Empty
					Else
						' A Note stored as an empty string reads back the same as NULL, and
						' writing that text back stores NULL.
						Return MyBase.GetStringAsString("Note")
					End If
				End Get
				Set(ByVal Value As String)
					' VB's string = treats Nothing as equal to String.Empty, so assigning Nothing
					' also stores NULL. Any other text, including whitespace only, goes to the
					' conversion below. The lower-case value is the Value parameter, because VB
					' names ignore case.
					If String.Empty = value Then
						' Clearing writes NULL straight to the column through the base class and
						' skips the typed Note setter. Any work that setter does therefore runs
						' when text is stored but not when the column is cleared. The same holds
						' for every s_ property here.
						MyBase.SetColumnNull("Note")
					else
						' The converted result is assigned through the typed Note property, so
						' whatever that setter does also runs for text input.
						Me.Note = MyBase.SetStringAsString("Note", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Each s_ property is Overridable, so a derived class can replace the text handling
			''' for one column and leave the rest alone. A replacement should still use the same
			''' column string as the typed property.
			''' </summary>
			Public Overridable Property s_RoomPrintPos As String
				Get
					' The column name appears as a literal four times in each property: the null
					' test, the read, the clear and the write. Renaming a column means changing
					' all four, or reads and writes will reach different columns.
					If Me.IsColumnNull("RoomPrintPos") Then
						Return String.Empty
					Else
						' RoomPrintPos is read and written as a Double, while SystemPrintPos is an
						' Integer. Sorting or comparing the two print positions needs the same
						' numeric handling on both.
						Return MyBase.GetDoubleAsString("RoomPrintPos")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("RoomPrintPos")
					else
						' Example: s_RoomPrintPos = "" stores NULL. s_RoomPrintPos = " " is not
						' equal to String.Empty, so it is handed to SetDoubleAsString, and the
						' result goes through the typed RoomPrintPos property.
						Me.RoomPrintPos = MyBase.SetDoubleAsString("RoomPrintPos", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' RoomName is a plain text column. Nothing here links it to RoomPrintPos, so changing
			''' the room name leaves that row's print position as it was.
			''' </summary>
			Public Overridable Property s_RoomName As String
				Get
					If Me.IsColumnNull("RoomName") Then
						Return String.Empty
					Else
						' The getter reads the stored column each time, not the text last written
						' here. A value set through the typed RoomName property is therefore seen
						' here as well.
						Return MyBase.GetStringAsString("RoomName")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("RoomName")
					else
						Me.RoomName = MyBase.SetStringAsString("RoomName", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_UnitPrice As String
				Get
					' For the Decimal columns, the text read back is built by GetDecimalAsString
					' from the stored value. It need not match the exact text that was written.
					If Me.IsColumnNull("UnitPrice") Then
						Return String.Empty
					Else
						' Example: s_UnitPrice = "" stores NULL and reads back as "", not "0". Any
						' arithmetic on the text must handle the empty case first.
						Return MyBase.GetDecimalAsString("UnitPrice")
					End If
				End Get
				Set(ByVal Value As String)
					' The empty test runs before any parsing, so "" and Nothing never reach
					' SetDecimalAsString. Only non-empty text is converted.
					If String.Empty = value Then
						MyBase.SetColumnNull("UnitPrice")
					else
						' UnitPrice is set on its own here. TotalPrice is not recomputed from it,
						' and neither are UnitPriceBase or ProductUnitPrice.
						Me.UnitPrice = MyBase.SetDecimalAsString("UnitPrice", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' TotalPrice follows the same NULL-as-empty rule as UnitPrice. A row can hold a
			''' UnitPrice while its TotalPrice is NULL and reads as "".
			''' </summary>
			Public Overridable Property s_TotalPrice As String
				Get
					If Me.IsColumnNull("TotalPrice") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("TotalPrice")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("TotalPrice")
					else
						' TotalPrice is stored as given and is not derived from UnitPrice in this
						' class.
						Me.TotalPrice = MyBase.SetDecimalAsString("TotalPrice", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Description is one of three free-text columns in this region, along with Note and
			''' Features. Each one is cleared and set on its own.
			''' </summary>
			Public Overridable Property s_Description As String
				Get
					If Me.IsColumnNull("Description") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Description")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Description")
					else
						' String columns still go through SetStringAsString before the typed
						' Description property is assigned, so they follow the same write path as
						' the numeric columns.
						Me.Description = MyBase.SetStringAsString("Description", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Taxable, TaxableLabor and IsTaxSellPrice are separate Boolean columns. Setting one
			''' here never changes the others, so a caller that needs them to agree must set each
			''' one.
			''' </summary>
			Public Overridable Property s_Taxable As String
				Get
					If Me.IsColumnNull("Taxable") Then
						Return String.Empty
					Else
						' Boolean columns have three states here: true, false and NULL. An empty
						' string means NULL, not false, so callers testing the flag must treat ""
						' separately.
						Return MyBase.GetBooleanAsString("Taxable")
					End If
				End Get
				Set(ByVal Value As String)
					' Clearing a flag this way stores NULL rather than false.
					If String.Empty = value Then
						MyBase.SetColumnNull("Taxable")
					else
						' Non-empty text goes to SetBooleanAsString, and its result is assigned to
						' the typed Taxable property. Later reads come back through
						' GetBooleanAsString from that stored value, not from the input text.
						Me.Taxable = MyBase.SetBooleanAsString("Taxable", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' This getter never turns NULL into false. A caller that treats Linked as a plain
			''' yes/no must decide what "" means.
			''' </summary>
			Public Overridable Property s_Linked As String
				Get
					If Me.IsColumnNull("Linked") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("Linked")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Linked")
					else
						Me.Linked = MyBase.SetBooleanAsString("Linked", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemPreWire, ItemTrim and ItemFinish are Decimal amounts, read and written one
			''' column at a time. These properties do not keep or recompute any total of them.
			''' </summary>
			Public Overridable Property s_ItemPreWire As String
				Get
					If Me.IsColumnNull("ItemPreWire") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPreWire")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPreWire")
					else
						Me.ItemPreWire = MyBase.SetDecimalAsString("ItemPreWire", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemTrim uses the same Decimal path as ItemPreWire. Clearing it leaves ItemTrimHr
			''' and ItemTrimRt untouched.
			''' </summary>
			Public Overridable Property s_ItemTrim As String
				Get
					If Me.IsColumnNull("ItemTrim") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemTrim")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemTrim")
					else
						Me.ItemTrim = MyBase.SetDecimalAsString("ItemTrim", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemFinish, ItemFinishHr and ItemFinishRt are three separate columns. Writing one
			''' never changes the other two.
			''' </summary>
			Public Overridable Property s_ItemFinish As String
				Get
					If Me.IsColumnNull("ItemFinish") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemFinish")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemFinish")
					else
						Me.ItemFinish = MyBase.SetDecimalAsString("ItemFinish", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemPreWireHr As String
				Get
					If Me.IsColumnNull("ItemPreWireHr") Then
						Return String.Empty
					Else
						' The ...Hr columns are Doubles, while the matching ...Rt columns and the
						' ItemPreWire, ItemTrim and ItemFinish amounts are Decimals. Mixed
						' arithmetic between them needs a conversion.
						Return MyBase.GetDoubleAsString("ItemPreWireHr")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPreWireHr")
					else
						' Example: s_ItemPreWireHr = "1.5" goes to SetDoubleAsString, while
						' s_ItemPreWireRt = "1.5" goes to SetDecimalAsString. The two values land
						' in columns of different numeric types.
						Me.ItemPreWireHr = MyBase.SetDoubleAsString("ItemPreWireHr", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' A fractional hour count such as "0.25" passes through the Double conversion here,
			''' like the other Hr columns.
			''' </summary>
			Public Overridable Property s_ItemTrimHr As String
				Get
					If Me.IsColumnNull("ItemTrimHr") Then
						Return String.Empty
					Else
						Return MyBase.GetDoubleAsString("ItemTrimHr")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemTrimHr")
					else
						' Clearing ItemTrimHr with "" does not reset ItemTrimRt. A row can keep a
						' rate with no hours recorded.
						Me.ItemTrimHr = MyBase.SetDoubleAsString("ItemTrimHr", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemFinishHr As String
				Get
					If Me.IsColumnNull("ItemFinishHr") Then
						Return String.Empty
					Else
						Return MyBase.GetDoubleAsString("ItemFinishHr")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemFinishHr")
					else
						Me.ItemFinishHr = MyBase.SetDoubleAsString("ItemFinishHr", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemPreWireRt As String
				Get
					If Me.IsColumnNull("ItemPreWireRt") Then
						Return String.Empty
					Else
						' The ...Rt columns are Decimal. They are independent of the ...Hr values,
						' and no product of the two is stored by this class.
						Return MyBase.GetDecimalAsString("ItemPreWireRt")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPreWireRt")
					else
						Me.ItemPreWireRt = MyBase.SetDecimalAsString("ItemPreWireRt", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemTrimRt reads as "" when NULL, not "0". Code that multiplies it by ItemTrimHr
			''' must handle either side being empty first.
			''' </summary>
			Public Overridable Property s_ItemTrimRt As String
				Get
					If Me.IsColumnNull("ItemTrimRt") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemTrimRt")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemTrimRt")
					else
						Me.ItemTrimRt = MyBase.SetDecimalAsString("ItemTrimRt", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemFinishRt As String
				Get
					If Me.IsColumnNull("ItemFinishRt") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemFinishRt")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemFinishRt")
					else
						Me.ItemFinishRt = MyBase.SetDecimalAsString("ItemFinishRt", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' TaxableLabor is separate from Taxable, so labour and item taxability can differ on
			''' one row, and either one can be NULL.
			''' </summary>
			Public Overridable Property s_TaxableLabor As String
				Get
					If Me.IsColumnNull("TaxableLabor") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("TaxableLabor")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("TaxableLabor")
					else
						Me.TaxableLabor = MyBase.SetBooleanAsString("TaxableLabor", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_IsHide As String
				Get
					' The column name is spelled "isHide" while the property is IsHide. Keep the
					' getter and setter using the same column string.
					If Me.IsColumnNull("isHide") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("isHide")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("isHide")
					else
						' The result of the conversion for column "isHide" is assigned to the
						' typed IsHide property. Its name differs from the column string only in
						' case.
						Me.IsHide = MyBase.SetBooleanAsString("isHide", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Features is free text, stored through the string conversion with no length or format
			''' check in this code.
			''' </summary>
			Public Overridable Property s_Features As String
				Get
					If Me.IsColumnNull("Features") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Features")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Features")
					else
						Me.Features = MyBase.SetStringAsString("Features", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemCable, ItemProgram and ItemInstall are Decimal amounts on the same path as
			''' ItemPreWire. These properties add none of them into TotalPrice.
			''' </summary>
			Public Overridable Property s_ItemCable As String
				Get
					If Me.IsColumnNull("ItemCable") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemCable")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemCable")
					else
						Me.ItemCable = MyBase.SetDecimalAsString("ItemCable", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemProgram clears to NULL on "" and otherwise goes through SetDecimalAsString, and
			''' it is independent of ItemCable and ItemInstall.
			''' </summary>
			Public Overridable Property s_ItemProgram As String
				Get
					If Me.IsColumnNull("ItemProgram") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemProgram")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemProgram")
					else
						Me.ItemProgram = MyBase.SetDecimalAsString("ItemProgram", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' A NULL ItemInstall reads as "", so callers summing these amounts must skip or zero
			''' empty values before parsing.
			''' </summary>
			Public Overridable Property s_ItemInstall As String
				Get
					If Me.IsColumnNull("ItemInstall") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemInstall")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemInstall")
					else
						Me.ItemInstall = MyBase.SetDecimalAsString("ItemInstall", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_IsOrderNow As String
				Get
					If Me.IsColumnNull("IsOrderNow") Then
						Return String.Empty
					Else
						' IsOrderNow, IsOrdered, IsReceived and IsInstalled are set independently.
						' This class enforces no order between them, so a row can be marked
						' installed while IsOrdered is NULL.
						Return MyBase.GetBooleanAsString("IsOrderNow")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsOrderNow")
					else
						Me.IsOrderNow = MyBase.SetBooleanAsString("IsOrderNow", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Setting s_IsOrdered = "" stores NULL rather than false, so "not yet ordered" and
			''' "unknown" are the same to this property.
			''' </summary>
			Public Overridable Property s_IsOrdered As String
				Get
					If Me.IsColumnNull("IsOrdered") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsOrdered")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsOrdered")
					else
						Me.IsOrdered = MyBase.SetBooleanAsString("IsOrdered", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' IsReceived is set on its own, and receiving an item here does not mark IsOrdered.
			''' </summary>
			Public Overridable Property s_IsReceived As String
				Get
					If Me.IsColumnNull("IsReceived") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsReceived")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsReceived")
					else
						Me.IsReceived = MyBase.SetBooleanAsString("IsReceived", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' IsInstalled follows the same three-state rule as the other flags, with "" for NULL.
			''' </summary>
			Public Overridable Property s_IsInstalled As String
				Get
					If Me.IsColumnNull("IsInstalled") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsInstalled")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsInstalled")
					else
						Me.IsInstalled = MyBase.SetBooleanAsString("IsInstalled", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Phase is free text, while ItemPhase4 to ItemPhase9 are Decimal columns. Nothing here
			''' connects the Phase text to those columns.
			''' </summary>
			Public Overridable Property s_Phase As String
				Get
					If Me.IsColumnNull("Phase") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Phase")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Phase")
					else
						Me.Phase = MyBase.SetStringAsString("Phase", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_Width As String
				Get
					If Me.IsColumnNull("Width") Then
						Return String.Empty
					Else
						' Width, Height, Depth and Weight are plain string columns with no numeric
						' conversion. Whatever text is given is stored as it stands, and numeric
						' use needs parsing by the caller.
						Return MyBase.GetStringAsString("Width")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Width")
					else
						Me.Width = MyBase.SetStringAsString("Width", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Height is stored as given text. A value such as "12 in" is accepted here because no
			''' numeric conversion runs.
			''' </summary>
			Public Overridable Property s_Height As String
				Get
					If Me.IsColumnNull("Height") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Height")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Height")
					else
						Me.Height = MyBase.SetStringAsString("Height", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_Depth As String
				Get
					If Me.IsColumnNull("Depth") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Depth")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Depth")
					else
						Me.Depth = MyBase.SetStringAsString("Depth", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_Weight As String
				Get
					If Me.IsColumnNull("Weight") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("Weight")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("Weight")
					else
						Me.Weight = MyBase.SetStringAsString("Weight", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ProductUnitPrice is a Decimal kept apart from UnitPrice and UnitPriceBase. Setting
			''' one through its s_ property does not copy the value to the others.
			''' </summary>
			Public Overridable Property s_ProductUnitPrice As String
				Get
					If Me.IsColumnNull("ProductUnitPrice") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ProductUnitPrice")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ProductUnitPrice")
					else
						Me.ProductUnitPrice = MyBase.SetDecimalAsString("ProductUnitPrice", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemMFGNumber, ItemSupplier and ItemMFGName are stored as the given text. No lookup
			''' or matching between them happens here.
			''' </summary>
			Public Overridable Property s_ItemMFGNumber As String
				Get
					If Me.IsColumnNull("ItemMFGNumber") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("ItemMFGNumber")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemMFGNumber")
					else
						Me.ItemMFGNumber = MyBase.SetStringAsString("ItemMFGNumber", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' An empty supplier stores NULL, so a row with no supplier reads the same as one that
			''' was cleared.
			''' </summary>
			Public Overridable Property s_ItemSupplier As String
				Get
					If Me.IsColumnNull("ItemSupplier") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("ItemSupplier")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemSupplier")
					else
						Me.ItemSupplier = MyBase.SetStringAsString("ItemSupplier", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemMFGName As String
				Get
					If Me.IsColumnNull("ItemMFGName") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("ItemMFGName")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemMFGName")
					else
						Me.ItemMFGName = MyBase.SetStringAsString("ItemMFGName", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ProductUrl As String
				Get
					If Me.IsColumnNull("ProductUrl") Then
						Return String.Empty
					Else
						' ProductUrl is stored as given, with no format check.
						Return MyBase.GetStringAsString("ProductUrl")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ProductUrl")
					else
						Me.ProductUrl = MyBase.SetStringAsString("ProductUrl", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' UnitType is free text and is not checked against RentUnit or any other column here.
			''' </summary>
			Public Overridable Property s_UnitType As String
				Get
					If Me.IsColumnNull("UnitType") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("UnitType")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("UnitType")
					else
						Me.UnitType = MyBase.SetStringAsString("UnitType", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_IsTaxSellPrice As String
				Get
					If Me.IsColumnNull("IsTaxSellPrice") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsTaxSellPrice")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsTaxSellPrice")
					else
						Me.IsTaxSellPrice = MyBase.SetBooleanAsString("IsTaxSellPrice", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_QBId As String
				Get
					If Me.IsColumnNull("QBId") Then
						Return String.Empty
					Else
						' QBId is kept as text without conversion. An empty string clears it to
						' NULL, which then reads back the same as never having been set.
						Return MyBase.GetStringAsString("QBId")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("QBId")
					else
						Me.QBId = MyBase.SetStringAsString("QBId", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ProdSerial is a string column, so it takes no numeric parsing, unlike the Decimal
			''' and Double columns in this region.
			''' </summary>
			Public Overridable Property s_ProdSerial As String
				Get
					If Me.IsColumnNull("ProdSerial") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("ProdSerial")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ProdSerial")
					else
						Me.ProdSerial = MyBase.SetStringAsString("ProdSerial", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' IsOption is a three-state flag like the others. Code that lists only options must
			''' decide whether "" counts.
			''' </summary>
			Public Overridable Property s_IsOption As String
				Get
					If Me.IsColumnNull("IsOption") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsOption")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsOption")
					else
						Me.IsOption = MyBase.SetBooleanAsString("IsOption", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemShipping As String
				Get
					If Me.IsColumnNull("ItemShipping") Then
						Return String.Empty
					Else
						' ItemShipping is Decimal and is not added into TotalPrice by this class.
						Return MyBase.GetDecimalAsString("ItemShipping")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemShipping")
					else
						Me.ItemShipping = MyBase.SetDecimalAsString("ItemShipping", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_RentTerm As String
				Get
					If Me.IsColumnNull("RentTerm") Then
						Return String.Empty
					Else
						' RentTerm is a Double, so a fractional term is kept. RentUnit is a
						' separate free-text column and is not checked against it.
						Return MyBase.GetDoubleAsString("RentTerm")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("RentTerm")
					else
						Me.RentTerm = MyBase.SetDoubleAsString("RentTerm", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' RentUnit is stored as given text, so the meaning of RentTerm depends on whatever
			''' text callers put here.
			''' </summary>
			Public Overridable Property s_RentUnit As String
				Get
					If Me.IsColumnNull("RentUnit") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("RentUnit")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("RentUnit")
					else
						Me.RentUnit = MyBase.SetStringAsString("RentUnit", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' IsPriceLevel is a flag on its own. These properties do not use it to pick between
			''' UnitPrice, UnitPriceBase or ProductUnitPrice.
			''' </summary>
			Public Overridable Property s_IsPriceLevel As String
				Get
					If Me.IsColumnNull("IsPriceLevel") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsPriceLevel")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsPriceLevel")
					else
						Me.IsPriceLevel = MyBase.SetBooleanAsString("IsPriceLevel", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemRentDyRate As String
				Get
					If Me.IsColumnNull("ItemRentDyRate") Then
						Return String.Empty
					Else
						' The four rent rates (day, week, month, year) are separate Decimal
						' columns. None is derived from another here.
						Return MyBase.GetDecimalAsString("ItemRentDyRate")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemRentDyRate")
					else
						Me.ItemRentDyRate = MyBase.SetDecimalAsString("ItemRentDyRate", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Example: setting s_ItemRentDyRate = "10" leaves s_ItemRentWkRate as it was, which
			''' reads "" if that column is NULL.
			''' </summary>
			Public Overridable Property s_ItemRentWkRate As String
				Get
					If Me.IsColumnNull("ItemRentWkRate") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemRentWkRate")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemRentWkRate")
					else
						Me.ItemRentWkRate = MyBase.SetDecimalAsString("ItemRentWkRate", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemRentMoRate As String
				Get
					If Me.IsColumnNull("ItemRentMoRate") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemRentMoRate")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemRentMoRate")
					else
						Me.ItemRentMoRate = MyBase.SetDecimalAsString("ItemRentMoRate", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemRentYrRate As String
				Get
					If Me.IsColumnNull("ItemRentYrRate") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemRentYrRate")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemRentYrRate")
					else
						Me.ItemRentYrRate = MyBase.SetDecimalAsString("ItemRentYrRate", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' UnitPriceBase follows the same Decimal rules as UnitPrice. Writing one does not
			''' change the other.
			''' </summary>
			Public Overridable Property s_UnitPriceBase As String
				Get
					If Me.IsColumnNull("UnitPriceBase") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("UnitPriceBase")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("UnitPriceBase")
					else
						Me.UnitPriceBase = MyBase.SetDecimalAsString("UnitPriceBase", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_IsInvoiceNow As String
				Get
					If Me.IsColumnNull("IsInvoiceNow") Then
						Return String.Empty
					Else
						' IsInvoiceNow and IsInvoiced are independent columns. Setting one does
						' not change the other here.
						Return MyBase.GetBooleanAsString("IsInvoiceNow")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsInvoiceNow")
					else
						Me.IsInvoiceNow = MyBase.SetBooleanAsString("IsInvoiceNow", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Clearing IsInvoiced with "" stores NULL, which reads back the same as a row never
			''' marked either way.
			''' </summary>
			Public Overridable Property s_IsInvoiced As String
				Get
					If Me.IsColumnNull("IsInvoiced") Then
						Return String.Empty
					Else
						Return MyBase.GetBooleanAsString("IsInvoiced")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("IsInvoiced")
					else
						Me.IsInvoiced = MyBase.SetBooleanAsString("IsInvoiced", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_SystemNameCode As String
				Get
					If Me.IsColumnNull("SystemNameCode") Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString("SystemNameCode")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("SystemNameCode")
					else
						' SystemNameCode is free text, and no format is checked here.
						Me.SystemNameCode = MyBase.SetStringAsString("SystemNameCode", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_SystemPrintPos As String
				Get
					If Me.IsColumnNull("SystemPrintPos") Then
						Return String.Empty
					Else
						' SystemPrintPos goes through the Integer conversion, unlike RoomPrintPos,
						' which is a Double.
						Return MyBase.GetIntegerAsString("SystemPrintPos")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("SystemPrintPos")
					else
						' Example: s_SystemPrintPos = "3" goes through SetIntegerAsString, while
						' the same text on s_RoomPrintPos goes through SetDoubleAsString.
						Me.SystemPrintPos = MyBase.SetIntegerAsString("SystemPrintPos", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemPhase4 As String
				Get
					If Me.IsColumnNull("ItemPhase4") Then
						Return String.Empty
					Else
						' ItemPhase4 through ItemPhase9 are Decimal columns handled the same way.
						' Each clears to NULL on empty text.
						Return MyBase.GetDecimalAsString("ItemPhase4")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase4")
					else
						Me.ItemPhase4 = MyBase.SetDecimalAsString("ItemPhase4", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemPhase5 has the same Decimal handling as ItemPhase4, and no phase column is
			''' computed from another.
			''' </summary>
			Public Overridable Property s_ItemPhase5 As String
				Get
					If Me.IsColumnNull("ItemPhase5") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPhase5")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase5")
					else
						Me.ItemPhase5 = MyBase.SetDecimalAsString("ItemPhase5", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemPhase6 As String
				Get
					If Me.IsColumnNull("ItemPhase6") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPhase6")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase6")
					else
						Me.ItemPhase6 = MyBase.SetDecimalAsString("ItemPhase6", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemPhase7 clears to NULL on "" and reads back as "", not "0".
			''' </summary>
			Public Overridable Property s_ItemPhase7 As String
				Get
					If Me.IsColumnNull("ItemPhase7") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPhase7")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase7")
					else
						Me.ItemPhase7 = MyBase.SetDecimalAsString("ItemPhase7", Value)
					End If
				End Set
			End Property

			Public Overridable Property s_ItemPhase8 As String
				Get
					If Me.IsColumnNull("ItemPhase8") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPhase8")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase8")
					else
						Me.ItemPhase8 = MyBase.SetDecimalAsString("ItemPhase8", Value)
					End If
				End Set
			End Property

			''' <summary>
			''' ItemPhase9 is the last property in this region, and it has the same NULL and
			''' conversion handling as the others.
			''' </summary>
			Public Overridable Property s_ItemPhase9 As String
				Get
					If Me.IsColumnNull("ItemPhase9") Then
						Return String.Empty
					Else
						Return MyBase.GetDecimalAsString("ItemPhase9")
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value Then
						MyBase.SetColumnNull("ItemPhase9")
					else
						' The conversion result goes through the typed ItemPhase9 property, as in
						' every other setter in this region.
						Me.ItemPhase9 = MyBase.SetDecimalAsString("ItemPhase9", Value)
					End If
				End Set
			End Property


		#End Region

	End Class
End Namespace
