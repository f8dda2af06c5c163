' Exposes the entity's columns as tear-off aggregate parameters. Each property getter builds a
' fresh AggregateParameter from a column name string and the matching member of Parameters. It
' then appends that parameter to the entity's Query through _clause._entity and hands it back.
' Because the getter itself does the registering, just reading a property changes the pending
' query, and reading one twice registers two separate parameters for the same column. The getters
' keep no state of their own. The only state they touch is the aggregate parameter list reached
' through the entity's Query. Every property follows the same three steps, so they differ only in
' the column literal and the Parameters member they pass.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

		#Region "Aggregate Clause"
		Partial Public Class AggregateClause

			Partial Public Class TearOffAggregateParameter

				''' <summary>
				''' Reading this property is an action, not a lookup: each Get builds and registers
				''' a new parameter. Code that reads IsHide once to set it up and again to inspect
				''' it therefore leaves two entries in the query's aggregate list.
				''' </summary>
				Public ReadOnly Property IsHide() As AggregateParameter
					Get
						' The column literal is spelled isHide, with a lower-case first letter,
						' unlike the property. It is this string, not the property name, that is
						' handed to the query, so searches by exact case for IsHide will not find
						' it.
						Dim where As AggregateParameter = New AggregateParameter("isHide", Parameters.IsHide)
						' Registration happens before the value is returned, so the parameter is
						' added to the entity's query even if the caller ignores the result. The
						' chain needs _clause, its _entity and that entity's Query to be set. If
						' any of them is Nothing, the getter throws a NullReferenceException
						' before anything is added.
						Me._clause._entity.Query.AddAggregateParameter(where)
						' Nothing is stored in a field, so the next read builds another
						' AggregateParameter from scratch rather than returning this one.
						Return where
					End Get
				End Property

				''' <summary>
				''' Worked example: reading Features and then IsHide calls AddAggregateParameter
				''' twice. The first call uses the column literal Features and the second uses
				''' isHide. The sequence of property reads decides the sequence of those calls.
				''' </summary>
				Public ReadOnly Property Features() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Features", Parameters.Features)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ItemCable, ItemProgram and ItemInstall share this pattern. Each has a cost
				''' column further down (ItemCableCost, ItemProgramCost, ItemInstallCost) with its
				''' own property, so registering one does not register the other.
				''' </summary>
				Public ReadOnly Property ItemCable() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemCable", Parameters.ItemCable)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemProgram() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemProgram", Parameters.ItemProgram)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemInstall() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemInstall", Parameters.ItemInstall)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' IsOrderNow through IsInstalled form a run of flag-named columns. Nothing in
				''' these getters checks a column's type, so any column can be registered regardless
				''' of what it holds.
				''' </summary>
				Public ReadOnly Property IsOrderNow() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsOrderNow", Parameters.IsOrderNow)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsOrdered() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsOrdered", Parameters.IsOrdered)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsReceived() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsReceived", Parameters.IsReceived)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsInstalled() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsInstalled", Parameters.IsInstalled)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Phase is a column of its own, apart from the numbered ItemPhase4 to ItemPhase10
				''' families below. Reading Phase registers only the column literally named Phase.
				''' </summary>
				Public ReadOnly Property Phase() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Phase", Parameters.Phase)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Width, Height, Depth and Weight each register one column per read. To aggregate
				''' all four, a caller reads each property in turn, which adds four parameters, one
				''' per column.
				''' </summary>
				Public ReadOnly Property Width() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Width", Parameters.Width)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Height() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Height", Parameters.Height)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Depth() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Depth", Parameters.Depth)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Weight() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Weight", Parameters.Weight)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ProductUnitPrice, UnitPriceBase and ProductUnitPriceBase are distinct columns
				''' with distinct literals. The getter never checks that the literal and the
				''' Parameters member name the same column. An edit that changes one without the
				''' other would pair a column name with another column's parameter.
				''' </summary>
				Public ReadOnly Property ProductUnitPrice() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ProductUnitPrice", Parameters.ProductUnitPrice)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemMFGNumber() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemMFGNumber", Parameters.ItemMFGNumber)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemSupplier() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemSupplier", Parameters.ItemSupplier)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemMFGName() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemMFGName", Parameters.ItemMFGName)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemImage() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemImage", Parameters.ItemImage)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ProductUrl, like the other text-looking columns near it, goes through the same
				''' path. The getter neither reads nor validates any column value; it only describes
				''' which column the aggregate targets.
				''' </summary>
				Public ReadOnly Property ProductUrl() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ProductUrl", Parameters.ProductUrl)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property UnitType() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("UnitType", Parameters.UnitType)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsTaxSellPrice", Parameters.IsTaxSellPrice)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' QBId is used exactly as written, in both the literal and the Parameters member.
				''' Every getter relies on that matching spelling to keep the column name and its
				''' parameter paired.
				''' </summary>
				Public ReadOnly Property QBId() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("QBId", Parameters.QBId)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProdSerial() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ProdSerial", Parameters.ProdSerial)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsOption() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsOption", Parameters.IsOption)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemShipping() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemShipping", Parameters.ItemShipping)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' RentTerm and RentUnit sit beside the four ItemRent rate columns that follow.
				''' Each is a separate parameter, and no single property covers the whole group.
				''' </summary>
				Public ReadOnly Property RentTerm() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("RentTerm", Parameters.RentTerm)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RentUnit() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("RentUnit", Parameters.RentUnit)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsPriceLevel() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsPriceLevel", Parameters.IsPriceLevel)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ItemRentDyRate, ItemRentWkRate, ItemRentMoRate and ItemRentYrRate keep their
				''' short spellings in both the literal and the Parameters member. Renaming a
				''' property alone leaves the column name sent to the query unchanged, because only
				''' the literal reaches it.
				''' </summary>
				Public ReadOnly Property ItemRentDyRate() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemRentDyRate", Parameters.ItemRentDyRate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentWkRate() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemRentWkRate", Parameters.ItemRentWkRate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentMoRate() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemRentMoRate", Parameters.ItemRentMoRate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentYrRate() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemRentYrRate", Parameters.ItemRentYrRate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property UnitPriceBase() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("UnitPriceBase", Parameters.UnitPriceBase)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' IsInvoiceNow and IsInvoiced have names like IsOrderNow and IsOrdered above, yet
				''' every getter stands alone. Reading one never registers its partner.
				''' </summary>
				Public ReadOnly Property IsInvoiceNow() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsInvoiceNow", Parameters.IsInvoiceNow)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsInvoiced() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsInvoiced", Parameters.IsInvoiced)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' SystemNameCode and SystemPrintPos are independent columns. Registering both
				''' takes two reads and yields two parameters, with no link between them in this
				''' code.
				''' </summary>
				Public ReadOnly Property SystemNameCode() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("SystemNameCode", Parameters.SystemNameCode)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property SystemPrintPos() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("SystemPrintPos", Parameters.SystemPrintPos)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' The numbered phase columns start at 4 and run to 10, in four families of seven:
				''' ItemPhaseN, ItemPhaseNHr, ItemPhaseNRt and ItemPhaseNCostRt. There is no indexed
				''' accessor, so a loop over phases must name each property. For example, phases 4
				''' to 6 of the Hr family means reading ItemPhase4Hr, ItemPhase5Hr and ItemPhase6Hr,
				''' which adds three parameters.
				''' </summary>
				Public ReadOnly Property ItemPhase4() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase4", Parameters.ItemPhase4)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase5() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase5", Parameters.ItemPhase5)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase6() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase6", Parameters.ItemPhase6)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase7() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase7", Parameters.ItemPhase7)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase8() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase8", Parameters.ItemPhase8)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase9() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase9", Parameters.ItemPhase9)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase10() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase10", Parameters.ItemPhase10)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' The Hr family begins here and repeats phases 4 to 10. Each literal is the plain
				''' phase name with Hr appended, matched by the same suffix on the Parameters
				''' member.
				''' </summary>
				Public ReadOnly Property ItemPhase4Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase4Hr", Parameters.ItemPhase4Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase5Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase5Hr", Parameters.ItemPhase5Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase6Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase6Hr", Parameters.ItemPhase6Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase7Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase7Hr", Parameters.ItemPhase7Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase8Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase8Hr", Parameters.ItemPhase8Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase9Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase9Hr", Parameters.ItemPhase9Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase10Hr() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase10Hr", Parameters.ItemPhase10Hr)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' The Rt family follows the same numbering. ItemPhase4Rt and ItemPhase4CostRt are
				''' different columns, so aggregating one says nothing about the other.
				''' </summary>
				Public ReadOnly Property ItemPhase4Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase4Rt", Parameters.ItemPhase4Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase5Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase5Rt", Parameters.ItemPhase5Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase6Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase6Rt", Parameters.ItemPhase6Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase7Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase7Rt", Parameters.ItemPhase7Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase8Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase8Rt", Parameters.ItemPhase8Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase9Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase9Rt", Parameters.ItemPhase9Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase10Rt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase10Rt", Parameters.ItemPhase10Rt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' The CostRt family is the last of the four numbered runs, again covering phases 4
				''' to 10. Adding a phase 11 would mean one new property in each family, each with
				''' its own literal and Parameters member.
				''' </summary>
				Public ReadOnly Property ItemPhase4CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase4CostRt", Parameters.ItemPhase4CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase5CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase5CostRt", Parameters.ItemPhase5CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase6CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase6CostRt", Parameters.ItemPhase6CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase7CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase7CostRt", Parameters.ItemPhase7CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase8CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase8CostRt", Parameters.ItemPhase8CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase9CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase9CostRt", Parameters.ItemPhase9CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPhase10CostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPhase10CostRt", Parameters.ItemPhase10CostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ItemPrewireCostRt, ItemTrimCostRt and ItemFinishCostRt share the CostRt suffix
				''' but carry names instead of phase numbers. They sit outside the numbered 4 to 10
				''' sequence.
				''' </summary>
				Public ReadOnly Property ItemPrewireCostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemPrewireCostRt", Parameters.ItemPrewireCostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemTrimCostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemTrimCostRt", Parameters.ItemTrimCostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemFinishCostRt() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemFinishCostRt", Parameters.ItemFinishCostRt)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' TotalLabor is a column of its own. The getter does not work it out from the
				''' phase or cost columns; it only registers the column for aggregation.
				''' </summary>
				Public ReadOnly Property TotalLabor() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("TotalLabor", Parameters.TotalLabor)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemCableCost() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemCableCost", Parameters.ItemCableCost)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemProgramCost() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemProgramCost", Parameters.ItemProgramCost)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemInstallCost() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ItemInstallCost", Parameters.ItemInstallCost)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' IsAllocated and IsExRate follow the same build, register and return steps. The
				''' getter performs no condition on the flag value, since no value is read here at
				''' all.
				''' </summary>
				Public ReadOnly Property IsAllocated() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsAllocated", Parameters.IsAllocated)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsExRate() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("IsExRate", Parameters.IsExRate)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProductUnitPriceBase() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ProductUnitPriceBase", Parameters.ProductUnitPriceBase)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' ReceivedQty and BackOrderQty are separate columns, and no relationship between
				''' them is enforced in these getters.
				''' </summary>
				Public ReadOnly Property ReceivedQty() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("ReceivedQty", Parameters.ReceivedQty)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property BackOrderQty() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("BackOrderQty", Parameters.BackOrderQty)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' LastUpdateUserId and LastUpdateDateTime are exposed like any other column. These
				''' getters neither set nor stamp them; the only thing any getter here writes to is
				''' the query's aggregate list.
				''' </summary>
				Public ReadOnly Property LastUpdateUserId() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("LastUpdateUserId", Parameters.LastUpdateUserId)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property LastUpdateDateTime() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("LastUpdateDateTime", Parameters.LastUpdateDateTime)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Asset01DE is the last property and uses the same three steps. Extending the
				''' aggregate surface to a new column means repeating them with a matching literal
				''' and Parameters member.
				''' </summary>
				Public ReadOnly Property Asset01DE() As AggregateParameter
					Get
						Dim where As AggregateParameter = New AggregateParameter("Asset01DE", Parameters.Asset01DE)
						Me._clause._entity.Query.AddAggregateParameter(where)
						Return where
					End Get
				End Property

			End Class
		End Class
		#End Region	

End Class
End Namespace
