' Gives each listed column of a product entity a plain-text view, so that callers such as form
' fields can read and write values without handling column types or database nulls. Every s_
' property follows the same two-way rule. The getter returns an empty string when the column is
' null, and otherwise asks the base entity class to format the column for its type. The setter
' stores null for an empty string; otherwise it passes the text to the base-class conversion
' helper for that type and assigns the result to the typed property of the same name. Because the
' two sides mirror each other, a null that is read and written back stays null. The accessors keep
' no state of their own, and each touches only the column named in its string literals.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
	Inherits SqlClientEntity

#Region "Properties" 
#Region "s_Category"
		''' <summary>
		''' Text view of Category. Null maps to "" on read and "" maps to null on write, so through
		''' this property a stored empty string and a null look the same.
		''' </summary>
		Public Overridable Property s_Category() As String
			Get
				' The null test must come before the base getter, because the base getter is only
				' meant for a present value. This check is what turns a database null into "" for
				' display.
				If Me.IsColumnNull("Category") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Category")
				End If
			End Get
			Set(ByVal Value As String)
				' VB's = operator treats a Nothing string as equal to an empty one, so assigning
				' Nothing also clears the column instead of reaching the conversion helper.
				If String.Empty = value Then
					Me.SetColumnNull("Category")
				Else
					' Non-empty text goes through the string helper for the column. Its result is
					' assigned to the typed Category property rather than written directly, so any
					' logic in that property's setter also runs.
					Me.Category =  Me.SetStringAsString("Category", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_InstallNotes"
		''' <summary>
		''' Follows the same rules as s_Category for InstallNotes. A note made only of spaces is not
		''' equal to String.Empty, so it is stored as text rather than turned into null.
		''' </summary>
		Public Overridable Property s_InstallNotes() As String
			Get
				If Me.IsColumnNull("InstallNotes") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("InstallNotes")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("InstallNotes")
				Else
					Me.InstallNotes =  Me.SetStringAsString("InstallNotes", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Visible"
		''' <summary>
		''' Boolean column exposed as text. How true and false are spelled is decided entirely by
		''' GetBooleanAsString, so code that compares the returned string must use whatever form
		''' that helper produces.
		''' </summary>
		Public Overridable Property s_Visible() As String
			Get
				If Me.IsColumnNull("Visible") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Visible")
				End If
			End Get
			Set(ByVal Value As String)
				' Clearing the flag with "" leaves it null, which is a third state apart from true
				' and false. Reading it back gives "", not a false value.
				If String.Empty = value Then
					Me.SetColumnNull("Visible")
				Else
					' Text such as a checkbox value is interpreted by SetBooleanAsString. Nothing
					' here checks the text first, so unrecognised input is left to that helper.
					Me.Visible =  Me.SetBooleanAsString("Visible", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Created"
		''' <summary>
		''' Date column exposed as text. GetDateTimeAsString chooses the output format, so text
		''' written here should be in a form that SetDateTimeAsString can parse.
		''' </summary>
		Public Overridable Property s_Created() As String
			Get
				If Me.IsColumnNull("Created") then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("Created")
				End If
			End Get
			Set(ByVal Value As String)
				' Worked case: s_Created = "" calls SetColumnNull("Created"). On the next read,
				' IsColumnNull("Created") is true, so the getter returns "" without touching the
				' date helper.
				If String.Empty = value Then
					Me.SetColumnNull("Created")
				Else
					Me.Created =  Me.SetDateTimeAsString("Created", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Updated"
		''' <summary>
		''' Same date handling as s_Created for Updated. This property does not stamp the current
		''' time itself; the value changes only when a caller assigns text.
		''' </summary>
		Public Overridable Property s_Updated() As String
			Get
				If Me.IsColumnNull("Updated") then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("Updated")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Updated")
				Else
					Me.Updated =  Me.SetDateTimeAsString("Updated", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_LastDateAddedToBid"
		''' <summary>
		''' Date column for LastDateAddedToBid, with the same null and empty-string rules as the
		''' other date accessors.
		''' </summary>
		Public Overridable Property s_LastDateAddedToBid() As String
			Get
				If Me.IsColumnNull("LastDateAddedToBid") then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("LastDateAddedToBid")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("LastDateAddedToBid")
				Else
					' Any non-empty text, including whitespace, reaches SetDateTimeAsString, which
					' performs the date conversion.
					Me.LastDateAddedToBid =  Me.SetDateTimeAsString("LastDateAddedToBid", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Inventory"
		''' <summary>
		''' Integer column as text. Worked case: assigning "12" fails the empty check and calls
		''' SetIntegerAsString("Inventory", "12"), whose result goes to Inventory. Assigning ""
		''' stores null, which reads back as "" rather than "0".
		''' </summary>
		Public Overridable Property s_Inventory() As String
			Get
				If Me.IsColumnNull("Inventory") then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("Inventory")
				End If
			End Get
			Set(ByVal Value As String)
				' Zero and empty differ here: "0" is a real stored number, while "" means the
				' column is null.
				If String.Empty = value Then
					Me.SetColumnNull("Inventory")
				Else
					Me.Inventory =  Me.SetIntegerAsString("Inventory", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Reserve"
		''' <summary>
		''' Integer text view of Reserve. It is independent of Inventory; neither accessor reads or
		''' adjusts the other.
		''' </summary>
		Public Overridable Property s_Reserve() As String
			Get
				If Me.IsColumnNull("Reserve") then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("Reserve")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Reserve")
				Else
					' Conversion of the text to a number is left to SetIntegerAsString; no range
					' or sign check is made here.
					Me.Reserve =  Me.SetIntegerAsString("Reserve", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Warehouse"
		''' <summary>
		''' Integer text view of Warehouse, following the same null-to-empty mapping as the other
		''' integer columns.
		''' </summary>
		Public Overridable Property s_Warehouse() As String
			Get
				If Me.IsColumnNull("Warehouse") then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("Warehouse")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Warehouse")
				Else
					Me.Warehouse =  Me.SetIntegerAsString("Warehouse", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RecNum"
		''' <summary>
		''' Integer text view of RecNum. Assigning "" nulls this column just like any other, since
		''' this property gives it no special handling.
		''' </summary>
		Public Overridable Property s_RecNum() As String
			Get
				If Me.IsColumnNull("RecNum") then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("RecNum")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RecNum")
				Else
					Me.RecNum =  Me.SetIntegerAsString("RecNum", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Code"
		''' <summary>
		''' String text view of Code. Reading a null Code and reading an empty Code both give "".
		''' </summary>
		Public Overridable Property s_Code() As String
			Get
				If Me.IsColumnNull("Code") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Code")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Code")
				Else
					Me.Code =  Me.SetStringAsString("Code", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_ProductUrl"
		''' <summary>
		''' String text view of ProductUrl. The text is stored as given, with no format check.
		''' </summary>
		Public Overridable Property s_ProductUrl() As String
			Get
				If Me.IsColumnNull("ProductUrl") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("ProductUrl")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ProductUrl")
				Else
					Me.ProductUrl =  Me.SetStringAsString("ProductUrl", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_QBId"
		''' <summary>
		''' String text view of QBId, stored through the string helper without validation.
		''' </summary>
		Public Overridable Property s_QBId() As String
			Get
				If Me.IsColumnNull("QBId") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("QBId")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("QBId")
				Else
					Me.QBId =  Me.SetStringAsString("QBId", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Unit"
		''' <summary>
		''' String text view of Unit. It is separate from UnitType and RentUnit, and each keeps its
		''' own column.
		''' </summary>
		Public Overridable Property s_Unit() As String
			Get
				If Me.IsColumnNull("Unit") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Unit")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Unit")
				Else
					Me.Unit =  Me.SetStringAsString("Unit", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RackUnits"
		''' <summary>
		''' RackUnits is read and written through the byte helpers, unlike the count columns above,
		''' which use the integer helpers. Text for this column is therefore converted by
		''' SetByteAsString.
		''' </summary>
		Public Overridable Property s_RackUnits() As String
			Get
				If Me.IsColumnNull("RackUnits") then
					Return String.Empty
				Else
					Return MyBase.GetByteAsString("RackUnits")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RackUnits")
				Else
					' Text that SetByteAsString cannot convert is not caught here, so any failure
					' comes from that helper.
					Me.RackUnits =  Me.SetByteAsString("RackUnits", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_FieldBuyQty"
		''' <summary>
		''' Integer text view of FieldBuyQty. Empty text nulls the column rather than setting it to
		''' zero.
		''' </summary>
		Public Overridable Property s_FieldBuyQty() As String
			Get
				If Me.IsColumnNull("FieldBuyQty") then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString("FieldBuyQty")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("FieldBuyQty")
				Else
					Me.FieldBuyQty =  Me.SetIntegerAsString("FieldBuyQty", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_UnitType"
		''' <summary>
		''' String text view of UnitType, with the same empty-equals-null rule as the other string
		''' columns.
		''' </summary>
		Public Overridable Property s_UnitType() As String
			Get
				If Me.IsColumnNull("UnitType") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("UnitType")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("UnitType")
				Else
					Me.UnitType =  Me.SetStringAsString("UnitType", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsTaxSellPrice"
		''' <summary>
		''' Boolean text view of IsTaxSellPrice. Null reads as "", so callers must treat "" as
		''' neither true nor false.
		''' </summary>
		Public Overridable Property s_IsTaxSellPrice() As String
			Get
				If Me.IsColumnNull("IsTaxSellPrice") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsTaxSellPrice")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsTaxSellPrice")
				Else
					Me.IsTaxSellPrice =  Me.SetBooleanAsString("IsTaxSellPrice", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_MSRP"
		''' <summary>
		''' Money-style column read and written through the decimal helpers. The hour columns
		''' further down use the double helpers instead.
		''' </summary>
		Public Overridable Property s_MSRP() As String
			Get
				If Me.IsColumnNull("MSRP") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("MSRP")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("MSRP")
				Else
					' Example: s_MSRP = "0" stores a zero price, while s_MSRP = "" stores null,
					' and the two read back differently.
					Me.MSRP =  Me.SetDecimalAsString("MSRP", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_MAP"
		''' <summary>
		''' Decimal text view of MAP, kept separate from MSRP; neither accessor touches the other
		''' column.
		''' </summary>
		Public Overridable Property s_MAP() As String
			Get
				If Me.IsColumnNull("MAP") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("MAP")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("MAP")
				Else
					Me.MAP =  Me.SetDecimalAsString("MAP", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsDiscontinued"
		''' <summary>
		''' Boolean text view of IsDiscontinued. Clearing it with "" leaves null rather than false.
		''' </summary>
		Public Overridable Property s_IsDiscontinued() As String
			Get
				If Me.IsColumnNull("IsDiscontinued") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsDiscontinued")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsDiscontinued")
				Else
					Me.IsDiscontinued =  Me.SetBooleanAsString("IsDiscontinued", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_QBItem"
		''' <summary>
		''' String text view of QBItem, independent of QBId.
		''' </summary>
		Public Overridable Property s_QBItem() As String
			Get
				If Me.IsColumnNull("QBItem") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("QBItem")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("QBItem")
				Else
					Me.QBItem =  Me.SetStringAsString("QBItem", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsPriceLevel"
		''' <summary>
		''' Boolean text view of IsPriceLevel, with the usual third state of null shown as "".
		''' </summary>
		Public Overridable Property s_IsPriceLevel() As String
			Get
				If Me.IsColumnNull("IsPriceLevel") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsPriceLevel")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsPriceLevel")
				Else
					Me.IsPriceLevel =  Me.SetBooleanAsString("IsPriceLevel", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Shipping"
		''' <summary>
		''' Decimal text view of Shipping. Empty text nulls the column instead of writing 0.
		''' </summary>
		Public Overridable Property s_Shipping() As String
			Get
				If Me.IsColumnNull("Shipping") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("Shipping")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Shipping")
				Else
					Me.Shipping =  Me.SetDecimalAsString("Shipping", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RentUnit"
		''' <summary>
		''' String text view of RentUnit, stored as given.
		''' </summary>
		Public Overridable Property s_RentUnit() As String
			Get
				If Me.IsColumnNull("RentUnit") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("RentUnit")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RentUnit")
				Else
					Me.RentUnit =  Me.SetStringAsString("RentUnit", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RentDyRate"
		''' <summary>
		''' Decimal text view of RentDyRate. The four rent rate columns are stored separately, and
		''' none is computed from another here.
		''' </summary>
		Public Overridable Property s_RentDyRate() As String
			Get
				If Me.IsColumnNull("RentDyRate") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("RentDyRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RentDyRate")
				Else
					Me.RentDyRate =  Me.SetDecimalAsString("RentDyRate", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RentWkRate"
		''' <summary>
		''' Decimal text view of RentWkRate. Assigning it does not change RentDyRate, RentMoRate or
		''' RentYrRate.
		''' </summary>
		Public Overridable Property s_RentWkRate() As String
			Get
				If Me.IsColumnNull("RentWkRate") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("RentWkRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RentWkRate")
				Else
					Me.RentWkRate =  Me.SetDecimalAsString("RentWkRate", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RentMoRate"
		''' <summary>
		''' Decimal text view of RentMoRate, with the same null and empty mapping as the other rate
		''' columns.
		''' </summary>
		Public Overridable Property s_RentMoRate() As String
			Get
				If Me.IsColumnNull("RentMoRate") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("RentMoRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RentMoRate")
				Else
					Me.RentMoRate =  Me.SetDecimalAsString("RentMoRate", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_RentYrRate"
		''' <summary>
		''' Decimal text view of RentYrRate. Only this column changes when it is assigned.
		''' </summary>
		Public Overridable Property s_RentYrRate() As String
			Get
				If Me.IsColumnNull("RentYrRate") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("RentYrRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("RentYrRate")
				Else
					Me.RentYrRate =  Me.SetDecimalAsString("RentYrRate", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsOption"
		''' <summary>
		''' Boolean text view of IsOption. Its text form comes from GetBooleanAsString.
		''' </summary>
		Public Overridable Property s_IsOption() As String
			Get
				If Me.IsColumnNull("IsOption") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsOption")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsOption")
				Else
					Me.IsOption =  Me.SetBooleanAsString("IsOption", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_User1"
		''' <summary>
		''' Free string column User1. Assigning "" nulls it, so an empty value cannot be stored as a
		''' non-null string through this property.
		''' </summary>
		Public Overridable Property s_User1() As String
			Get
				If Me.IsColumnNull("User1") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("User1")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("User1")
				Else
					Me.User1 =  Me.SetStringAsString("User1", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_User2"
		''' <summary>
		''' Free string column User2, handled the same way as User1.
		''' </summary>
		Public Overridable Property s_User2() As String
			Get
				If Me.IsColumnNull("User2") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("User2")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("User2")
				Else
					Me.User2 =  Me.SetStringAsString("User2", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_User3"
		''' <summary>
		''' Free string column User3, handled the same way as User1.
		''' </summary>
		Public Overridable Property s_User3() As String
			Get
				If Me.IsColumnNull("User3") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("User3")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("User3")
				Else
					Me.User3 =  Me.SetStringAsString("User3", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_User4"
		''' <summary>
		''' Free string column User4, handled the same way as User1.
		''' </summary>
		Public Overridable Property s_User4() As String
			Get
				If Me.IsColumnNull("User4") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("User4")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("User4")
				Else
					Me.User4 =  Me.SetStringAsString("User4", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsExRate"
		''' <summary>
		''' Boolean text view of IsExRate, with null read as "".
		''' </summary>
		Public Overridable Property s_IsExRate() As String
			Get
				If Me.IsColumnNull("IsExRate") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsExRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsExRate")
				Else
					Me.IsExRate =  Me.SetBooleanAsString("IsExRate", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_UnitCostBase"
		''' <summary>
		''' Decimal text view of UnitCostBase. Margin is not recomputed when this changes, because
		''' each accessor touches one column only.
		''' </summary>
		Public Overridable Property s_UnitCostBase() As String
			Get
				If Me.IsColumnNull("UnitCostBase") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("UnitCostBase")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("UnitCostBase")
				Else
					Me.UnitCostBase =  Me.SetDecimalAsString("UnitCostBase", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Margin"
		''' <summary>
		''' Decimal text view of Margin, stored as entered through SetDecimalAsString with no range
		''' check here.
		''' </summary>
		Public Overridable Property s_Margin() As String
			Get
				If Me.IsColumnNull("Margin") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("Margin")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Margin")
				Else
					Me.Margin =  Me.SetDecimalAsString("Margin", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_SystemNameCode"
		''' <summary>
		''' String text view of SystemNameCode.
		''' </summary>
		Public Overridable Property s_SystemNameCode() As String
			Get
				If Me.IsColumnNull("SystemNameCode") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("SystemNameCode")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SystemNameCode")
				Else
					Me.SystemNameCode =  Me.SetStringAsString("SystemNameCode", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_ShapeElevation"
		''' <summary>
		''' String text view of ShapeElevation. The stored text is passed through unchanged.
		''' </summary>
		Public Overridable Property s_ShapeElevation() As String
			Get
				If Me.IsColumnNull("ShapeElevation") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("ShapeElevation")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ShapeElevation")
				Else
					Me.ShapeElevation =  Me.SetStringAsString("ShapeElevation", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_ShapeFloorPlan"
		''' <summary>
		''' String text view of ShapeFloorPlan, kept separately from ShapeElevation.
		''' </summary>
		Public Overridable Property s_ShapeFloorPlan() As String
			Get
				If Me.IsColumnNull("ShapeFloorPlan") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("ShapeFloorPlan")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ShapeFloorPlan")
				Else
					Me.ShapeFloorPlan =  Me.SetStringAsString("ShapeFloorPlan", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_StencilElevation"
		''' <summary>
		''' String text view of StencilElevation.
		''' </summary>
		Public Overridable Property s_StencilElevation() As String
			Get
				If Me.IsColumnNull("StencilElevation") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("StencilElevation")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("StencilElevation")
				Else
					Me.StencilElevation =  Me.SetStringAsString("StencilElevation", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_StencilFloorPlan"
		''' <summary>
		''' String text view of StencilFloorPlan.
		''' </summary>
		Public Overridable Property s_StencilFloorPlan() As String
			Get
				If Me.IsColumnNull("StencilFloorPlan") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("StencilFloorPlan")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("StencilFloorPlan")
				Else
					Me.StencilFloorPlan =  Me.SetStringAsString("StencilFloorPlan", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsHide"
		''' <summary>
		''' Boolean text view of IsHide. It is a separate column from Visible, and neither accessor
		''' sets the other.
		''' </summary>
		Public Overridable Property s_IsHide() As String
			Get
				If Me.IsColumnNull("IsHide") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsHide")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsHide")
				Else
					Me.IsHide =  Me.SetBooleanAsString("IsHide", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_ChkUnitRecalc"
		''' <summary>
		''' Boolean text view of ChkUnitRecalc. Setting it only stores the flag; no recalculation
		''' happens in this property.
		''' </summary>
		Public Overridable Property s_ChkUnitRecalc() As String
			Get
				If Me.IsColumnNull("ChkUnitRecalc") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("ChkUnitRecalc")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ChkUnitRecalc")
				Else
					Me.ChkUnitRecalc =  Me.SetBooleanAsString("ChkUnitRecalc", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase4Hr"
		''' <summary>
		''' Phase4Hr goes through the double helpers, unlike the cost columns, which use the decimal
		''' helpers.
		''' </summary>
		Public Overridable Property s_Phase4Hr() As String
			Get
				If Me.IsColumnNull("Phase4Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase4Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase4Hr")
				Else
					' SetDoubleAsString does the parsing; a value like "1.5" is passed to it
					' unchanged.
					Me.Phase4Hr =  Me.SetDoubleAsString("Phase4Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase5Hr"
		''' <summary>
		''' Double text view of Phase5Hr, with the same rules as Phase4Hr.
		''' </summary>
		Public Overridable Property s_Phase5Hr() As String
			Get
				If Me.IsColumnNull("Phase5Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase5Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase5Hr")
				Else
					Me.Phase5Hr =  Me.SetDoubleAsString("Phase5Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase6Hr"
		''' <summary>
		''' Double text view of Phase6Hr, with the same rules as Phase4Hr.
		''' </summary>
		Public Overridable Property s_Phase6Hr() As String
			Get
				If Me.IsColumnNull("Phase6Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase6Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase6Hr")
				Else
					Me.Phase6Hr =  Me.SetDoubleAsString("Phase6Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase7Hr"
		''' <summary>
		''' Double text view of Phase7Hr, with the same rules as Phase4Hr.
		''' </summary>
		Public Overridable Property s_Phase7Hr() As String
			Get
				If Me.IsColumnNull("Phase7Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase7Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase7Hr")
				Else
					Me.Phase7Hr =  Me.SetDoubleAsString("Phase7Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase8Hr"
		''' <summary>
		''' Double text view of Phase8Hr, with the same rules as Phase4Hr.
		''' </summary>
		Public Overridable Property s_Phase8Hr() As String
			Get
				If Me.IsColumnNull("Phase8Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase8Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase8Hr")
				Else
					Me.Phase8Hr =  Me.SetDoubleAsString("Phase8Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase9Hr"
		''' <summary>
		''' Double text view of Phase9Hr, with the same rules as Phase4Hr.
		''' </summary>
		Public Overridable Property s_Phase9Hr() As String
			Get
				If Me.IsColumnNull("Phase9Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase9Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase9Hr")
				Else
					Me.Phase9Hr =  Me.SetDoubleAsString("Phase9Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Phase10Hr"
		''' <summary>
		''' Double text view of Phase10Hr, the last of the phase-hour columns, all of which follow
		''' one shape.
		''' </summary>
		Public Overridable Property s_Phase10Hr() As String
			Get
				If Me.IsColumnNull("Phase10Hr") then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString("Phase10Hr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Phase10Hr")
				Else
					Me.Phase10Hr =  Me.SetDoubleAsString("Phase10Hr", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_CableHardCost"
		''' <summary>
		''' Decimal text view of CableHardCost.
		''' </summary>
		Public Overridable Property s_CableHardCost() As String
			Get
				If Me.IsColumnNull("CableHardCost") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("CableHardCost")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("CableHardCost")
				Else
					Me.CableHardCost =  Me.SetDecimalAsString("CableHardCost", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_ProgramCost"
		''' <summary>
		''' Decimal text view of ProgramCost. It is independent of InstallCost and CableHardCost.
		''' </summary>
		Public Overridable Property s_ProgramCost() As String
			Get
				If Me.IsColumnNull("ProgramCost") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("ProgramCost")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ProgramCost")
				Else
					Me.ProgramCost =  Me.SetDecimalAsString("ProgramCost", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_InstallCost"
		''' <summary>
		''' Decimal text view of InstallCost. Empty text nulls it rather than writing 0.
		''' </summary>
		Public Overridable Property s_InstallCost() As String
			Get
				If Me.IsColumnNull("InstallCost") then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("InstallCost")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("InstallCost")
				Else
					Me.InstallCost =  Me.SetDecimalAsString("InstallCost", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_IsFavorite"
		''' <summary>
		''' Boolean text view of IsFavorite.
		''' </summary>
		Public Overridable Property s_IsFavorite() As String
			Get
				If Me.IsColumnNull("IsFavorite") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsFavorite")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("IsFavorite")
				Else
					Me.IsFavorite =  Me.SetBooleanAsString("IsFavorite", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Tier"
		''' <summary>
		''' String text view of Tier, stored as given.
		''' </summary>
		Public Overridable Property s_Tier() As String
			Get
				If Me.IsColumnNull("Tier") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Tier")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Tier")
				Else
					Me.Tier =  Me.SetStringAsString("Tier", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_UPC"
		''' <summary>
		''' String text view of UPC. Since it is kept as text, leading zeros in the entered value
		''' reach the string helper unchanged.
		''' </summary>
		Public Overridable Property s_UPC() As String
			Get
				If Me.IsColumnNull("UPC") then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("UPC")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("UPC")
				Else
					Me.UPC =  Me.SetStringAsString("UPC", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_UseAssetTracking"
		''' <summary>
		''' Boolean text view of UseAssetTracking. The Asset0nDE flags below are separate columns
		''' that this property does not change.
		''' </summary>
		Public Overridable Property s_UseAssetTracking() As String
			Get
				If Me.IsColumnNull("UseAssetTracking") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("UseAssetTracking")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("UseAssetTracking")
				Else
					Me.UseAssetTracking =  Me.SetBooleanAsString("UseAssetTracking", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Asset01DE"
		''' <summary>
		''' Boolean text view of Asset01DE. It and the next three flags share one pattern, differing
		''' only in column name.
		''' </summary>
		Public Overridable Property s_Asset01DE() As String
			Get
				If Me.IsColumnNull("Asset01DE") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset01DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Asset01DE")
				Else
					' The column name string must match in every call of the accessor; a mismatch
					' would read one column and write another.
					Me.Asset01DE =  Me.SetBooleanAsString("Asset01DE", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Asset02DE"
		''' <summary>
		''' Boolean text view of Asset02DE.
		''' </summary>
		Public Overridable Property s_Asset02DE() As String
			Get
				If Me.IsColumnNull("Asset02DE") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset02DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Asset02DE")
				Else
					Me.Asset02DE =  Me.SetBooleanAsString("Asset02DE", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Asset03DE"
		''' <summary>
		''' Boolean text view of Asset03DE.
		''' </summary>
		Public Overridable Property s_Asset03DE() As String
			Get
				If Me.IsColumnNull("Asset03DE") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset03DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Asset03DE")
				Else
					Me.Asset03DE =  Me.SetBooleanAsString("Asset03DE", value)
				End If
			End Set
		End Property
#End Region	

#Region "s_Asset04DE"
		''' <summary>
		''' Boolean text view of Asset04DE, the last accessor, with the same null, empty and
		''' conversion rules as the rest.
		''' </summary>
		Public Overridable Property s_Asset04DE() As String
			Get
				If Me.IsColumnNull("Asset04DE") then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("Asset04DE")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Asset04DE")
				Else
					Me.Asset04DE =  Me.SetBooleanAsString("Asset04DE", value)
				End If
			End Set
		End Property
#End Region	


#End Region  
End Class
End Namespace
