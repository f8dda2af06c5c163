' Defines the SQL parameters for the bid item columns. A nested Parameters class exposes one
' Shared read-only property per column, and every getter builds a fresh SqlParameter with the
' column's name, SqlDbType and size. The class is Protected and nested inside the MustInherit
' _BidItems, which inherits the dOOdads SqlClientEntity, so only _BidItems and classes derived
' from it can reach these properties. Nothing is cached or shared between reads, so two reads of
' the same property yield two independent objects. A caller takes a parameter, sets its Value and
' adds it to a command's Parameters collection, and the command text must refer to it by the exact
' name string given here.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

#Region "Parameters Class"
    Protected Partial Class Parameters
	''' <summary>
	''' Int maps to a 32-bit Integer. The size argument of 0 is ignored here because fixed-size
	''' types take their length from the type itself. A new object comes back on every read, so this
	''' property can feed several commands at once. That matters because one SqlParameter instance
	''' can belong to only one SqlParameterCollection, and adding it to a second collection throws.
	''' </summary>
	Public Shared ReadOnly Property BidItemId() As SqlParameter
		Get
			' The returned parameter has Direction Input and no Value. If Value is left as
			' Nothing, the command reports the parameter as not supplied. A SQL NULL has to be
			' sent as DBNull.Value instead.
			Return New SqlParameter("@BidItemId", SqlDbType.Int, 0)
		End Get
	End Property

	Public Shared ReadOnly Property BidId() As SqlParameter
		Get
			' Uses the same Int typing as BidItemId. A Long beyond the 32-bit range, such as
			' 3,000,000,000, cannot be carried by this parameter and fails on conversion instead
			' of being stored.
			Return New SqlParameter("@BidId", SqlDbType.Int, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Counter() As SqlParameter
		Get
			' Float maps to the 8-byte SQL float and to Double on the .NET side. Fractional values
			' such as 2.5 pass through, but binary rounding applies: 0.1 is held only
			' approximately, so exact equality tests against these values can miss.
			Return New SqlParameter("@Counter", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Quantity() As SqlParameter
		Get
			' Quantity shares the Float typing of Counter, so fractional quantities such as 0.5
			' are accepted rather than rejected or rounded to a whole number.
			Return New SqlParameter("@Quantity", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ProductModel() As SqlParameter
		Get
			' NVarChar is Unicode, and its size counts characters, not bytes. With a Size of 50, a
			' longer input string is cut to its first 50 characters when sent rather than
			' rejected. A 60-character value therefore arrives with its last 10 characters
			' missing.
			Return New SqlParameter("@ProductModel", SqlDbType.NVarChar, 50)
		End Get
	End Property

	Public Shared ReadOnly Property Note() As SqlParameter
		Get
			' Note allows 250 characters, five times the limit of ProductModel and RoomName. Text
			' that fits here can still be cut if it is routed through one of those narrower
			' parameters.
			Return New SqlParameter("@Note", SqlDbType.NVarChar, 250)
		End Get
	End Property

	Public Shared ReadOnly Property RoomPrintPos() As SqlParameter
		Get
			' RoomPrintPos is Float, while SystemPrintPos further down is Int. A fractional
			' position such as 1.5 is carried intact here but is not a valid value for the Int
			' parameter.
			Return New SqlParameter("@RoomPrintPos", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property RoomName() As SqlParameter
		Get
			Return New SqlParameter("@RoomName", SqlDbType.NVarChar, 50)
		End Get
	End Property

	Public Shared ReadOnly Property UnitPrice() As SqlParameter
		Get
			' Money maps to Decimal and keeps four decimal places, so an input such as 19.99995
			' cannot be held at that scale and only four places reach the server. The type's range
			' is roughly plus or minus 922 trillion, far wider than ordinary prices.
			Return New SqlParameter("@UnitPrice", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property TotalPrice() As SqlParameter
		Get
			' TotalPrice is a separate Money parameter. This layer computes nothing from UnitPrice
			' and Quantity, so whatever value the caller sets is what gets sent.
			Return New SqlParameter("@TotalPrice", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Description() As SqlParameter
		Get
			' Description allows 500 Unicode characters. As with the other sized text parameters,
			' a longer value is cut to this length instead of raising an error.
			Return New SqlParameter("@Description", SqlDbType.NVarChar, 500)
		End Get
	End Property

	Public Shared ReadOnly Property Taxable() As SqlParameter
		Get
			' Bit maps to Boolean: True is sent as 1 and False as 0, and the size of 0 is ignored
			' as it is for the other fixed-size types.
			Return New SqlParameter("@Taxable", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Linked() As SqlParameter
		Get
			Return New SqlParameter("@Linked", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPreWire() As SqlParameter
		Get
			' PreWire, Trim and Finish each appear in three forms. The plain amounts here and the
			' Rt properties use Money, and the Hr properties use Float. Hours such as 1.25 may
			' therefore be fractional with binary rounding, while amounts keep the four-place
			' Decimal scale.
			Return New SqlParameter("@ItemPreWire", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemTrim() As SqlParameter
		Get
			Return New SqlParameter("@ItemTrim", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemFinish() As SqlParameter
		Get
			Return New SqlParameter("@ItemFinish", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPreWireHr() As SqlParameter
		Get
			' The Hr parameters follow the Float rules described at Counter rather than the Money
			' rules, so they do not carry exact decimal values.
			Return New SqlParameter("@ItemPreWireHr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemTrimHr() As SqlParameter
		Get
			Return New SqlParameter("@ItemTrimHr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemFinishHr() As SqlParameter
		Get
			Return New SqlParameter("@ItemFinishHr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPreWireRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPreWireRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemTrimRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemTrimRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemFinishRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemFinishRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property TaxableLabor() As SqlParameter
		Get
			' TaxableLabor is a separate Bit from Taxable, so each flag travels on its own and
			' neither one is derived from the other here.
			Return New SqlParameter("@TaxableLabor", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsHide() As SqlParameter
		Get
			Return New SqlParameter("@IsHide", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Features() As SqlParameter
		Get
			' At 700 characters, Features is the widest bounded NVarChar parameter in this class.
			' Anything past 700 characters is dropped when the value is sent.
			Return New SqlParameter("@Features", SqlDbType.NVarChar, 700)
		End Get
	End Property

	Public Shared ReadOnly Property ItemCable() As SqlParameter
		Get
			' ItemCable, ItemProgram and ItemInstall are Money amounts. Their matching Cost
			' parameters appear further down with the same Money typing.
			Return New SqlParameter("@ItemCable", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemProgram() As SqlParameter
		Get
			Return New SqlParameter("@ItemProgram", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemInstall() As SqlParameter
		Get
			Return New SqlParameter("@ItemInstall", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsOrderNow() As SqlParameter
		Get
			' The IsOrderNow, IsOrdered, IsReceived and IsInstalled flags are independent Bit
			' parameters. No ordering or consistency between them is enforced at this layer.
			Return New SqlParameter("@IsOrderNow", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsOrdered() As SqlParameter
		Get
			Return New SqlParameter("@IsOrdered", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsReceived() As SqlParameter
		Get
			Return New SqlParameter("@IsReceived", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsInstalled() As SqlParameter
		Get
			Return New SqlParameter("@IsInstalled", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Phase() As SqlParameter
		Get
			' VarChar is the non-Unicode type. Characters that the database code page cannot
			' represent may be replaced during conversion, which the NVarChar parameters avoid.
			Return New SqlParameter("@Phase", SqlDbType.VarChar, 100)
		End Get
	End Property

	Public Shared ReadOnly Property Width() As SqlParameter
		Get
			' Width, Height, Depth and Weight are sent as text of up to 25 characters rather than
			' as numbers. Whatever string the caller sets is passed along with no numeric
			' validation at this layer.
			Return New SqlParameter("@Width", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property Height() As SqlParameter
		Get
			Return New SqlParameter("@Height", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property Depth() As SqlParameter
		Get
			Return New SqlParameter("@Depth", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property Weight() As SqlParameter
		Get
			Return New SqlParameter("@Weight", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property ProductUnitPrice() As SqlParameter
		Get
			Return New SqlParameter("@ProductUnitPrice", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemMFGNumber() As SqlParameter
		Get
			' ItemMFGNumber and ItemMFGName both allow 200 Unicode characters, while ItemSupplier
			' below allows only 70. A supplier string longer than 70 characters is cut.
			Return New SqlParameter("@ItemMFGNumber", SqlDbType.NVarChar, 200)
		End Get
	End Property

	Public Shared ReadOnly Property ItemSupplier() As SqlParameter
		Get
			Return New SqlParameter("@ItemSupplier", SqlDbType.NVarChar, 70)
		End Get
	End Property

	Public Shared ReadOnly Property ItemMFGName() As SqlParameter
		Get
			Return New SqlParameter("@ItemMFGName", SqlDbType.NVarChar, 200)
		End Get
	End Property

	Public Shared ReadOnly Property ItemImage() As SqlParameter
		Get
			' Image carries binary data, normally a Byte array. The size 2147483647 is
			' Integer.MaxValue, the largest value Size can take, so in practice no cap applies.
			Return New SqlParameter("@ItemImage", SqlDbType.Image, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property ProductUrl() As SqlParameter
		Get
			' ProductUrl is non-Unicode VarChar limited to 500 characters, so longer strings lose
			' their tail when sent.
			Return New SqlParameter("@ProductUrl", SqlDbType.VarChar, 500)
		End Get
	End Property

	Public Shared ReadOnly Property UnitType() As SqlParameter
		Get
			' Char with size 2 is a fixed-length type, and RentUnit further down uses the same
			' two-character width.
			Return New SqlParameter("@UnitType", SqlDbType.Char, 2)
		End Get
	End Property

	Public Shared ReadOnly Property IsTaxSellPrice() As SqlParameter
		Get
			Return New SqlParameter("@IsTaxSellPrice", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property QBId() As SqlParameter
		Get
			' QBId is text of up to 25 characters, whereas QBtype near the end of the class is an
			' Int. The two are typed independently.
			Return New SqlParameter("@QBId", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property ProdSerial() As SqlParameter
		Get
			' ProdSerial is also limited to 25 non-Unicode characters, so a longer serial string
			' is cut to its first 25 characters.
			Return New SqlParameter("@ProdSerial", SqlDbType.VarChar, 25)
		End Get
	End Property

	Public Shared ReadOnly Property IsOption() As SqlParameter
		Get
			Return New SqlParameter("@IsOption", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemShipping() As SqlParameter
		Get
			Return New SqlParameter("@ItemShipping", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property RentTerm() As SqlParameter
		Get
			' RentTerm is Float, while the four ItemRent rate parameters that follow are Money.
			Return New SqlParameter("@RentTerm", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property RentUnit() As SqlParameter
		Get
			Return New SqlParameter("@RentUnit", SqlDbType.Char, 2)
		End Get
	End Property

	Public Shared ReadOnly Property IsPriceLevel() As SqlParameter
		Get
			Return New SqlParameter("@IsPriceLevel", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemRentDyRate() As SqlParameter
		Get
			Return New SqlParameter("@ItemRentDyRate", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemRentWkRate() As SqlParameter
		Get
			Return New SqlParameter("@ItemRentWkRate", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemRentMoRate() As SqlParameter
		Get
			Return New SqlParameter("@ItemRentMoRate", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemRentYrRate() As SqlParameter
		Get
			Return New SqlParameter("@ItemRentYrRate", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property UnitPriceBase() As SqlParameter
		Get
			' UnitPriceBase and ProductUnitPriceBase mirror UnitPrice and ProductUnitPrice with
			' the same Money typing. This layer performs no conversion between a base amount and
			' its counterpart.
			Return New SqlParameter("@UnitPriceBase", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsInvoiceNow() As SqlParameter
		Get
			Return New SqlParameter("@IsInvoiceNow", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsInvoiced() As SqlParameter
		Get
			Return New SqlParameter("@IsInvoiced", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property SystemNameCode() As SqlParameter
		Get
			' SystemNameCode allows only 3 characters. A five-character code would arrive as its
			' first three characters.
			Return New SqlParameter("@SystemNameCode", SqlDbType.NVarChar, 3)
		End Get
	End Property

	Public Shared ReadOnly Property SystemPrintPos() As SqlParameter
		Get
			' Int cannot hold fractional positions, unlike the Float RoomPrintPos.
			Return New SqlParameter("@SystemPrintPos", SqlDbType.Int, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase4() As SqlParameter
		Get
			' Phases 4 through 10 each repeat the same layout as PreWire, Trim and Finish. For
			' each phase there is a Money amount, a Float Hr, a Money Rt and a Money CostRt.
			Return New SqlParameter("@ItemPhase4", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase5() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase5", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase6() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase6", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase7() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase7", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase8() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase8", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase9() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase9", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase10() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase10", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase4Hr() As SqlParameter
		Get
			' The phase hour parameters are Float, matching ItemPreWireHr, ItemTrimHr and
			' ItemFinishHr.
			Return New SqlParameter("@ItemPhase4Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase5Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase5Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase6Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase6Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase7Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase7Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase8Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase8Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase9Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase9Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase10Hr() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase10Hr", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase4Rt() As SqlParameter
		Get
			' The phase Rt parameters use Money, so they keep four decimal places like the
			' PreWire, Trim and Finish Rt parameters.
			Return New SqlParameter("@ItemPhase4Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase5Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase5Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase6Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase6Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase7Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase7Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase8Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase8Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase9Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase9Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase10Rt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase10Rt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase4CostRt() As SqlParameter
		Get
			' The CostRt parameters for phases 4 through 10 use Money, the same typing as the Rt
			' parameters. The Rt and CostRt values are sent as separate parameters.
			Return New SqlParameter("@ItemPhase4CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase5CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase5CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase6CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase6CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase7CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase7CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase8CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase8CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase9CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase9CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPhase10CostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemPhase10CostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemPrewireCostRt() As SqlParameter
		Get
			' This name is spelled Prewire, with a lowercase w, while ItemPreWire and
			' ItemPreWireRt use an uppercase W. Command text has to use the exact spelling shown
			' in each string.
			Return New SqlParameter("@ItemPrewireCostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemTrimCostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemTrimCostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemFinishCostRt() As SqlParameter
		Get
			Return New SqlParameter("@ItemFinishCostRt", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property TotalLabor() As SqlParameter
		Get
			' TotalLabor is Float, not Money, so it follows the Hr typing and carries Double
			' precision rather than the four-place scale of the amounts.
			Return New SqlParameter("@TotalLabor", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemCableCost() As SqlParameter
		Get
			' The Cost counterparts of ItemCable, ItemProgram and ItemInstall are also Money.
			Return New SqlParameter("@ItemCableCost", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemProgramCost() As SqlParameter
		Get
			Return New SqlParameter("@ItemProgramCost", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ItemInstallCost() As SqlParameter
		Get
			Return New SqlParameter("@ItemInstallCost", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsAllocated() As SqlParameter
		Get
			Return New SqlParameter("@IsAllocated", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property IsExRate() As SqlParameter
		Get
			Return New SqlParameter("@IsExRate", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ProductUnitPriceBase() As SqlParameter
		Get
			Return New SqlParameter("@ProductUnitPriceBase", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property ReceivedQty() As SqlParameter
		Get
			' ReceivedQty and BackOrderQty are Float, like Quantity, so partial amounts such as
			' 2.5 can be sent.
			Return New SqlParameter("@ReceivedQty", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property BackOrderQty() As SqlParameter
		Get
			Return New SqlParameter("@BackOrderQty", SqlDbType.Float, 0)
		End Get
	End Property

	Public Shared ReadOnly Property LastUpdateUserId() As SqlParameter
		Get
			' LastUpdateUserId is an Int, just like the BidItemId and BidId keys.
			Return New SqlParameter("@LastUpdateUserId", SqlDbType.Int, 0)
		End Get
	End Property

	Public Shared ReadOnly Property LastUpdateDateTime() As SqlParameter
		Get
			' DateTime maps to SQL datetime, which has a precision of about 3.33 milliseconds, so
			' finer ticks are rounded. Its lower bound is above DateTime.MinValue, so an
			' uninitialized DateTime value fails when sent.
			Return New SqlParameter("@LastUpdateDateTime", SqlDbType.DateTime, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset01DE() As SqlParameter
		Get
			' Asset01 through Asset20 make up twenty pairs, each with a Bit DE flag and a VarChar
			' Data parameter. The two members of a pair are independent parameters, and nothing
			' here ties the flag to its data.
			Return New SqlParameter("@Asset01DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset01Data() As SqlParameter
		Get
			' The Data parameters use VarChar with Integer.MaxValue as their size, so in practice
			' no truncation occurs. They are still non-Unicode, so code-page limits apply to their
			' text.
			Return New SqlParameter("@Asset01Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset02DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset02DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset02Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset02Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset03DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset03DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset03Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset03Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset04DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset04DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset04Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset04Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset05DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset05DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset05Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset05Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset06DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset06DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset06Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset06Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset07DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset07DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset07Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset07Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset08DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset08DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset08Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset08Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset09DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset09DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset09Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset09Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset10DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset10DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset10Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset10Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset11DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset11DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset11Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset11Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset12DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset12DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset12Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset12Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset13DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset13DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset13Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset13Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset14DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset14DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset14Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset14Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset15DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset15DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset15Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset15Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset16DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset16DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset16Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset16Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset17DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset17DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset17Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset17Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset18DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset18DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset18Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset18Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset19DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset19DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset19Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset19Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property Asset20DE() As SqlParameter
		Get
			Return New SqlParameter("@Asset20DE", SqlDbType.Bit, 0)
		End Get
	End Property

	Public Shared ReadOnly Property Asset20Data() As SqlParameter
		Get
			Return New SqlParameter("@Asset20Data", SqlDbType.VarChar, 2147483647)
		End Get
	End Property

	Public Shared ReadOnly Property QBtype() As SqlParameter
		Get
			' QBtype is an Int, unlike the VarChar QBId.
			Return New SqlParameter("@QBtype", SqlDbType.Int, 0)
		End Get
	End Property

	Public Shared ReadOnly Property MSRP() As SqlParameter
		Get
			' MSRP and MAP are Money amounts with the same four-place scale as the price
			' parameters above.
			Return New SqlParameter("@MSRP", SqlDbType.Money, 0)
		End Get
	End Property

	Public Shared ReadOnly Property MAP() As SqlParameter
		Get
			' MAP is the last parameter in the class. Its name string has to match the command
			' text exactly, as with every other property here.
			Return New SqlParameter("@MAP", SqlDbType.Money, 0)
		End Get
	End Property

    End Class
#End Region

End Class
End Namespace
