' Exposes the bid's database columns as text, so decimals, booleans, dates, a short and plain
' strings can all be read and written as String values. Each property has the same two halves. The
' getter asks the base entity whether the column is null and returns an empty string if so;
' otherwise it formats the stored value with a type-specific base helper. The setter turns an
' empty string into a database null; otherwise a base helper converts the text, and the result is
' stored through the matching typed property declared elsewhere in this partial class. Null and
' empty text are therefore interchangeable through these properties, while the typed properties
' still see real nulls.
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

#Region "Properties"
					
		''' <summary>
		''' Text view of the decimal TaxRate column. Reading a null value gives "", so callers
		''' cannot tell a null rate from an empty entry, and writing "" clears the column instead of
		''' storing zero.
		''' </summary>
		Public Overridable Property s_TaxRate As String
			Get
				' The null test comes before the formatting call, so a null column yields "" and
				' never reaches the decimal formatter. New s_ properties should keep this order.
				If Me.IsColumnNull("TaxRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("TaxRate")
				End If
			End Get
			Set(ByVal Value As String)
				' VB's = operator treats Nothing as an empty string, so both "" and Nothing take
				' this branch. Whitespace such as " " is not empty and goes on to the converter.
				If String.Empty = value Then
					Me.SetColumnNull("TaxRate")
				Else
					' The base helper converts the text to a Decimal, and the assignment runs the
					' typed TaxRate property's setter, so any logic in that setter also applies.
					' For example, "8.25" is stored as the decimal 8.25.
					Me.TaxRate = MyBase.SetDecimalAsString("TaxRate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Same decimal text pattern as s_TaxRate, for the Admin column. Because it is Overridable,
		''' a subclass can replace the conversion for this one column.
		''' </summary>
		Public Overridable Property s_Admin As String
			Get
				If Me.IsColumnNull("Admin") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("Admin")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Admin")
				Else
					' The unqualified Admin resolves to this class's typed property, just as
					' Me.Admin would, so this setter behaves exactly like the TaxRate one.
					Admin = MyBase.SetDecimalAsString("Admin", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The column key is spelled "totCable" while the property is TotCable. The string given to
		''' IsColumnNull, SetColumnNull and the helpers must name the loaded table's column, so
		''' rename them together.
		''' </summary>
		Public Overridable Property s_TotCable As String
			Get
				If Me.IsColumnNull("totCable") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totCable")
				End If
			End Get
			Set(ByVal Value As String)
				' Clearing a total with "" stores null, not 0. Code that sums totals through the
				' typed properties must therefore handle a null column.
				If String.Empty = value Then
					Me.SetColumnNull("totCable")
				Else
					TotCable = MyBase.SetDecimalAsString("totCable", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Stores whatever program total it is given. Nothing in this setter recomputes TotGrand or
		''' any other total.
		''' </summary>
		Public Overridable Property s_TotProgram As String
			Get
				If Me.IsColumnNull("totProgram") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totProgram")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totProgram")
				Else
					' Only the totProgram column changes here; neighbouring totals and flags are
					' left untouched.
					TotProgram = MyBase.SetDecimalAsString("totProgram", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the installation total, using the same null and empty rules as
		''' the other totals.
		''' </summary>
		Public Overridable Property s_TotInstallation As String
			Get
				If Me.IsColumnNull("totInstallation") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totInstallation")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totInstallation")
				Else
					' The converted value goes through the typed TotInstallation property, so a
					' change made there affects this path too.
					TotInstallation = MyBase.SetDecimalAsString("totInstallation", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the equipment total. For example, reading "1200.50" back gives
		''' the helper's decimal formatting of 1200.50.
		''' </summary>
		Public Overridable Property s_TotEquipment As String
			Get
				If Me.IsColumnNull("totEquipment") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totEquipment")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totEquipment")
				Else
					TotEquipment = MyBase.SetDecimalAsString("totEquipment", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The discounted total is kept as its own column. Setting it here neither derives nor
		''' changes any other amount.
		''' </summary>
		Public Overridable Property s_TotDiscounted As String
			Get
				If Me.IsColumnNull("totDiscounted") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totDiscounted")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totDiscounted")
				Else
					TotDiscounted = MyBase.SetDecimalAsString("totDiscounted", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the sales tax total. It is independent of s_TaxRate; changing
		''' the rate does not recompute this value.
		''' </summary>
		Public Overridable Property s_TotSalesTax As String
			Get
				If Me.IsColumnNull("totSalesTax") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totSalesTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totSalesTax")
				Else
					TotSalesTax = MyBase.SetDecimalAsString("totSalesTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the labor tax total, separate from the LaborTax rate column
		''' further below.
		''' </summary>
		Public Overridable Property s_TotLaborTax As String
			Get
				If Me.IsColumnNull("totLaborTax") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totLaborTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totLaborTax")
				Else
					TotLaborTax = MyBase.SetDecimalAsString("totLaborTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Grand total as text. It is stored exactly as given; for example, setting "" makes the
		''' column null even when the other totals are set.
		''' </summary>
		Public Overridable Property s_TotGrand As String
			Get
				If Me.IsColumnNull("totGrand") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totGrand")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totGrand")
				Else
					' The typed TotGrand property receives the converted Decimal; the text itself
					' is not kept.
					TotGrand = MyBase.SetDecimalAsString("totGrand", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The bidDesign column is handled as a decimal, so its text must convert to a number.
		''' </summary>
		Public Overridable Property s_BidDesign As String
			Get
				If Me.IsColumnNull("bidDesign") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("bidDesign")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("bidDesign")
				Else
					BidDesign = MyBase.SetDecimalAsString("bidDesign", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Text view of the Comment string column. Because an empty string reads as "", a comment
		''' stored as "" becomes null if its value is read and written back.
		''' </summary>
		Public Overridable Property s_Comment As String
			Get
				If Me.IsColumnNull("Comment") Then
					Return String.Empty
				Else
					' String columns still go through the base helper, so null handling and
					' formatting stay the same as for the numeric columns.
					Return MyBase.GetStringAsString("Comment")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Comment")
				Else
					Comment = MyBase.SetStringAsString("Comment", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' InstallHrs uses the string helpers, unlike the decimal rate next to it. No numeric
		''' parsing happens on set, so "1.5" stays the text "1.5".
		''' </summary>
		Public Overridable Property s_InstallHrs As String
			Get
				If Me.IsColumnNull("InstallHrs") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("InstallHrs")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("InstallHrs")
				Else
					InstallHrs = MyBase.SetStringAsString("InstallHrs", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the installation rate. It is separate from InstallHrs, and this
		''' code multiplies neither of them.
		''' </summary>
		Public Overridable Property s_InstallRate As String
			Get
				If Me.IsColumnNull("InstallRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("InstallRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("InstallRate")
				Else
					InstallRate = MyBase.SetDecimalAsString("InstallRate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Salesman name stored as text. Clearing it with "" removes the value as a null instead of
		''' keeping an empty string.
		''' </summary>
		Public Overridable Property s_Salesman As String
			Get
				If Me.IsColumnNull("Salesman") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("Salesman")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Salesman")
				Else
					Salesman = MyBase.SetStringAsString("Salesman", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Phone number kept as free text. No format or digit check is done here.
		''' </summary>
		Public Overridable Property s_SalesmanPhone As String
			Get
				If Me.IsColumnNull("SalesmanPhone") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("SalesmanPhone")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SalesmanPhone")
				Else
					SalesmanPhone = MyBase.SetStringAsString("SalesmanPhone", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the LaborTax rate. It does not update totLaborTax.
		''' </summary>
		Public Overridable Property s_LaborTax As String
			Get
				If Me.IsColumnNull("LaborTax") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("LaborTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("LaborTax")
				Else
					LaborTax = MyBase.SetDecimalAsString("LaborTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' JoName and the Jo* columns that follow are all plain string columns with the same
		''' pattern: "" or Nothing becomes null, and anything else is stored as given.
		''' </summary>
		Public Overridable Property s_JoName As String
			Get
				If Me.IsColumnNull("JoName") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoName")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoName")
				Else
					JoName = MyBase.SetStringAsString("JoName", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Address text. Leading or trailing spaces are kept, because only a completely empty
		''' string is treated as null.
		''' </summary>
		Public Overridable Property s_JoAddr As String
			Get
				If Me.IsColumnNull("JoAddr") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoAddr")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoAddr")
				Else
					JoAddr = MyBase.SetStringAsString("JoAddr", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' City text, stored through the typed JoCity property.
		''' </summary>
		Public Overridable Property s_JoCity As String
			Get
				If Me.IsColumnNull("JoCity") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoCity")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoCity")
				Else
					JoCity = MyBase.SetStringAsString("JoCity", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' State text. This code does no length or code validation.
		''' </summary>
		Public Overridable Property s_JoState As String
			Get
				If Me.IsColumnNull("JoState") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoState")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoState")
				Else
					JoState = MyBase.SetStringAsString("JoState", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Zip is a string column, so leading zeros such as "01234" are kept instead of being lost
		''' to numeric conversion.
		''' </summary>
		Public Overridable Property s_JoZip As String
			Get
				If Me.IsColumnNull("JoZip") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoZip")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoZip")
				Else
					JoZip = MyBase.SetStringAsString("JoZip", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Phone text, handled like SalesmanPhone.
		''' </summary>
		Public Overridable Property s_JoPhone As String
			Get
				If Me.IsColumnNull("JoPhone") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoPhone")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoPhone")
				Else
					JoPhone = MyBase.SetStringAsString("JoPhone", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Fax number text, using the same null-for-empty rule.
		''' </summary>
		Public Overridable Property s_JoFax As String
			Get
				If Me.IsColumnNull("JoFax") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoFax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoFax")
				Else
					JoFax = MyBase.SetStringAsString("JoFax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Mobile number text, using the same null-for-empty rule.
		''' </summary>
		Public Overridable Property s_JoMobile As String
			Get
				If Me.IsColumnNull("JoMobile") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoMobile")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoMobile")
				Else
					JoMobile = MyBase.SetStringAsString("JoMobile", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The only short column here. The text must convert to a 16-bit integer, so values outside
		''' -32768 to 32767 cannot be stored through this property.
		''' </summary>
		Public Overridable Property s_JoCountryCodeId As String
			Get
				If Me.IsColumnNull("JoCountryCodeId") Then
					Return String.Empty
				Else
					Return MyBase.GetShortAsString("JoCountryCodeId")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoCountryCodeId")
				Else
					' The base short helper converts the text, and the typed JoCountryCodeId
					' property receives the Int16 value.
					JoCountryCodeId = MyBase.SetShortAsString("JoCountryCodeId", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Email text. The address is not checked here.
		''' </summary>
		Public Overridable Property s_JoEmail As String
			Get
				If Me.IsColumnNull("JoEmail") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("JoEmail")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("JoEmail")
				Else
					JoEmail = MyBase.SetStringAsString("JoEmail", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Portal address text, handled as a plain string column.
		''' </summary>
		Public Overridable Property s_ClientPortalUrl As String
			Get
				If Me.IsColumnNull("ClientPortalUrl") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("ClientPortalUrl")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("ClientPortalUrl")
				Else
					ClientPortalUrl = MyBase.SetStringAsString("ClientPortalUrl", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Boolean columns are three-state through these properties: null reads as "", and
		''' otherwise the helper's true or false text is returned.
		''' </summary>
		Public Overridable Property s_IsRecurring As String
			Get
				If Me.IsColumnNull("IsRecurring") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("IsRecurring")
				End If
			End Get
			Set(ByVal Value As String)
				' Writing "" leaves IsRecurring null, which is different from false. Callers that
				' mean "not recurring" must pass a false value, not an empty string.
				If String.Empty = value Then
					Me.SetColumnNull("IsRecurring")
				Else
					IsRecurring = MyBase.SetBooleanAsString("IsRecurring", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' One of several per-category tax flags. Each flag is its own column, and setting one does
		''' not change the others or any total.
		''' </summary>
		Public Overridable Property s_IsCableTax As String
			Get
				If Me.IsColumnNull("isCableTax") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isCableTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isCableTax")
				Else
					IsCableTax = MyBase.SetBooleanAsString("isCableTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Program tax flag, following the same three-state boolean pattern.
		''' </summary>
		Public Overridable Property s_IsProgTax As String
			Get
				If Me.IsColumnNull("isProgTax") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isProgTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isProgTax")
				Else
					IsProgTax = MyBase.SetBooleanAsString("isProgTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Management tax flag, following the same three-state boolean pattern.
		''' </summary>
		Public Overridable Property s_IsMgmtTax As String
			Get
				If Me.IsColumnNull("isMgmtTax") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isMgmtTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isMgmtTax")
				Else
					IsMgmtTax = MyBase.SetBooleanAsString("isMgmtTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Installation tax flag. It does not recompute totSalesTax or totLaborTax.
		''' </summary>
		Public Overridable Property s_IsInstallTax As String
			Get
				If Me.IsColumnNull("isInstallTax") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isInstallTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isInstallTax")
				Else
					IsInstallTax = MyBase.SetBooleanAsString("isInstallTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Discount tax flag, following the same three-state boolean pattern.
		''' </summary>
		Public Overridable Property s_IsDiscTax As String
			Get
				If Me.IsColumnNull("isDiscTax") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isDiscTax")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isDiscTax")
				Else
					IsDiscTax = MyBase.SetBooleanAsString("isDiscTax", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Hide-item flag, stored through the typed IsHideItem property after conversion.
		''' </summary>
		Public Overridable Property s_IsHideItem As String
			Get
				If Me.IsColumnNull("isHideItem") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isHideItem")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isHideItem")
				Else
					IsHideItem = MyBase.SetBooleanAsString("isHideItem", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The isCreated flag and CreatedDate are separate columns; setting one here does not set
		''' the other.
		''' </summary>
		Public Overridable Property s_IsCreated As String
			Get
				If Me.IsColumnNull("isCreated") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isCreated")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isCreated")
				Else
					IsCreated = MyBase.SetBooleanAsString("isCreated", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Delivered flag. Like the other status flags, it is not linked to DeliveredDate in this
		''' code.
		''' </summary>
		Public Overridable Property s_IsDelivered As String
			Get
				If Me.IsColumnNull("isDelivered") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isDelivered")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isDelivered")
				Else
					IsDelivered = MyBase.SetBooleanAsString("isDelivered", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Sold flag. For example, setting "" nulls isSold but leaves SoldDate as it was.
		''' </summary>
		Public Overridable Property s_IsSold As String
			Get
				If Me.IsColumnNull("isSold") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isSold")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isSold")
				Else
					IsSold = MyBase.SetBooleanAsString("isSold", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Abandoned flag, independent of AbandonedDate.
		''' </summary>
		Public Overridable Property s_IsAbandoned As String
			Get
				If Me.IsColumnNull("isAbandoned") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isAbandoned")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isAbandoned")
				Else
					IsAbandoned = MyBase.SetBooleanAsString("isAbandoned", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The lock flag is only stored here. Nothing in these setters checks it before allowing
		''' other columns to change.
		''' </summary>
		Public Overridable Property s_IsLockChanges As String
			Get
				If Me.IsColumnNull("isLockChanges") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isLockChanges")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isLockChanges")
				Else
					IsLockChanges = MyBase.SetBooleanAsString("isLockChanges", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Portal flag as text, using the same three-state rule.
		''' </summary>
		Public Overridable Property s_IsSentToPortal As String
			Get
				If Me.IsColumnNull("isSentToPortal") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isSentToPortal")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isSentToPortal")
				Else
					IsSentToPortal = MyBase.SetBooleanAsString("isSentToPortal", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Boolean despite the name. Null reads as "", and otherwise the helper's boolean text is
		''' returned.
		''' </summary>
		Public Overridable Property s_PaymentPlanStatusOn As String
			Get
				If Me.IsColumnNull("PaymentPlanStatusOn") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("PaymentPlanStatusOn")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("PaymentPlanStatusOn")
				Else
					PaymentPlanStatusOn = MyBase.SetBooleanAsString("PaymentPlanStatusOn", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Date columns read as the helper's date text, or "" when null. The exact text format
		''' depends on that helper.
		''' </summary>
		Public Overridable Property s_CreatedDate As String
			Get
				If Me.IsColumnNull("CreatedDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("CreatedDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("CreatedDate")
				Else
					' The base date helper converts the text before the typed CreatedDate property
					' stores it. The text must be a date the helper can parse.
					CreatedDate = MyBase.SetDateTimeAsString("CreatedDate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Delivered date as text. Writing "" clears it.
		''' </summary>
		Public Overridable Property s_DeliveredDate As String
			Get
				If Me.IsColumnNull("DeliveredDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("DeliveredDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("DeliveredDate")
				Else
					DeliveredDate = MyBase.SetDateTimeAsString("DeliveredDate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Sold date as text. Writing "" clears it.
		''' </summary>
		Public Overridable Property s_SoldDate As String
			Get
				If Me.IsColumnNull("SoldDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("SoldDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SoldDate")
				Else
					SoldDate = MyBase.SetDateTimeAsString("SoldDate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Abandoned date as text. Writing "" clears it.
		''' </summary>
		Public Overridable Property s_AbandonedDate As String
			Get
				If Me.IsColumnNull("AbandonedDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("AbandonedDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("AbandonedDate")
				Else
					AbandonedDate = MyBase.SetDateTimeAsString("AbandonedDate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Purchase order number kept as text, so leading zeros and letters survive.
		''' </summary>
		Public Overridable Property s_PONum As String
			Get
				If Me.IsColumnNull("PONum") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("PONum")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("PONum")
				Else
					PONum = MyBase.SetStringAsString("PONum", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Free-text directions. An empty entry is stored as null.
		''' </summary>
		Public Overridable Property s_DirectionsToJobSite As String
			Get
				If Me.IsColumnNull("DirectionsToJobSite") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("DirectionsToJobSite")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("DirectionsToJobSite")
				Else
					DirectionsToJobSite = MyBase.SetStringAsString("DirectionsToJobSite", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Despite its name, Completed is a date column and is read and written with the DateTime
		''' helpers.
		''' </summary>
		Public Overridable Property s_Completed As String
			Get
				If Me.IsColumnNull("Completed") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("Completed")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("Completed")
				Else
					Completed = MyBase.SetDateTimeAsString("Completed", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' The last-edit date is set only when a caller assigns it. These setters do not stamp it
		''' when other columns change.
		''' </summary>
		Public Overridable Property s_LastEditDate As String
			Get
				If Me.IsColumnNull("LastEditDate") Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString("LastEditDate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("LastEditDate")
				Else
					LastEditDate = MyBase.SetDateTimeAsString("LastEditDate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Serial number kept as text, using the same null-for-empty rule.
		''' </summary>
		Public Overridable Property s_SerialNumber As String
			Get
				If Me.IsColumnNull("SerialNumber") Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString("SerialNumber")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("SerialNumber")
				Else
					SerialNumber = MyBase.SetStringAsString("SerialNumber", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the GST total. It is separate from totSalesTax and is not
		''' derived from GSTRate here.
		''' </summary>
		Public Overridable Property s_TotGST As String
			Get
				If Me.IsColumnNull("totGST") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totGST")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totGST")
				Else
					TotGST = MyBase.SetDecimalAsString("totGST", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the GST rate, independent of TaxRate.
		''' </summary>
		Public Overridable Property s_GSTRate As String
			Get
				If Me.IsColumnNull("GSTRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("GSTRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("GSTRate")
				Else
					GSTRate = MyBase.SetDecimalAsString("GSTRate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' GST flag as three-state text. It does not change totGST.
		''' </summary>
		Public Overridable Property s_IsGST As String
			Get
				If Me.IsColumnNull("isGST") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isGST")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isGST")
				Else
					IsGST = MyBase.SetBooleanAsString("isGST", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Flag for taxing the sell price, following the same three-state boolean pattern.
		''' </summary>
		Public Overridable Property s_IsTaxSellPrice As String
			Get
				If Me.IsColumnNull("isTaxSellPrice") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isTaxSellPrice")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isTaxSellPrice")
				Else
					IsTaxSellPrice = MyBase.SetBooleanAsString("isTaxSellPrice", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Shipping adjustment amount. It is stored separately from totShipping and not added to it
		''' here.
		''' </summary>
		Public Overridable Property s_AdjShipping As String
			Get
				If Me.IsColumnNull("AdjShipping") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("AdjShipping")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("AdjShipping")
				Else
					AdjShipping = MyBase.SetDecimalAsString("AdjShipping", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Shipping total as decimal text, with the same rule that "" means null.
		''' </summary>
		Public Overridable Property s_TotShipping As String
			Get
				If Me.IsColumnNull("totShipping") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("totShipping")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("totShipping")
				Else
					TotShipping = MyBase.SetDecimalAsString("totShipping", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Rental flag as three-state text.
		''' </summary>
		Public Overridable Property s_IsRental As String
			Get
				If Me.IsColumnNull("isRental") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isRental")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isRental")
				Else
					IsRental = MyBase.SetBooleanAsString("isRental", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Price-level flag. It is independent of PriceLevelRate, which keeps its value when the
		''' flag is cleared.
		''' </summary>
		Public Overridable Property s_IsPriceLevel As String
			Get
				If Me.IsColumnNull("isPriceLevel") Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString("isPriceLevel")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("isPriceLevel")
				Else
					IsPriceLevel = MyBase.SetBooleanAsString("isPriceLevel", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the price-level rate, stored through the typed PriceLevelRate
		''' property.
		''' </summary>
		Public Overridable Property s_PriceLevelRate As String
			Get
				If Me.IsColumnNull("PriceLevelRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("PriceLevelRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("PriceLevelRate")
				Else
					PriceLevelRate = MyBase.SetDecimalAsString("PriceLevelRate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the pre-wire rate.
		''' </summary>
		Public Overridable Property s_PreWireRate As String
			Get
				If Me.IsColumnNull("PreWireRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("PreWireRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("PreWireRate")
				Else
					PreWireRate = MyBase.SetDecimalAsString("PreWireRate", Value)
				End If
			End Set
		End Property
					
		''' <summary>
		''' Decimal text wrapper for the trim rate, the last of the rate columns handled with the
		''' same null-for-empty pattern.
		''' </summary>
		Public Overridable Property s_TrimRate As String
			Get
				If Me.IsColumnNull("TrimRate") Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString("TrimRate")
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull("TrimRate")
				Else
					TrimRate = MyBase.SetDecimalAsString("TrimRate", Value)
				End If
			End Set
		End Property
		
#End Region	
End Class
End Namespace
