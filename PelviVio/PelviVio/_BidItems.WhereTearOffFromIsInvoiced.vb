' Builds equality filters on single columns for the bid items entity's tear-off where clause.
' Every getter does the same three steps: it builds a WhereParameter from a column name string and
' the matching Parameters entry, registers it on the entity's Query through the owning clause, and
' returns that same object. Because registration happens inside the getter, each read of any
' property adds one more condition, so reading a property twice leaves two conditions on that
' column. No database work happens here; the getters only build objects and queue them on the
' shared query.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

	#Region "Where Clause"
    Partial Public Class WhereClause

		#Region "TearOff's"
		Partial Public Class TearOffWhereParameter

	
			''' <summary>
			''' Filters on IsInvoiced. The getter changes the query, so any evaluation of it
			''' registers a new condition, including one run by a debugger watch or a property grid.
			''' </summary>
			Public ReadOnly Property IsInvoiced() As WhereParameter
				Get
					' Three inputs define the condition. The string literal names the column to
					' filter, Parameters.IsInvoiced gives the parameter definition for that
					' column, and Operand.Equal sets the comparison that the condition starts
					' with.
					Dim where As WhereParameter = New WhereParameter("IsInvoiced", Parameters.IsInvoiced, WhereParameter.Operand.Equal)
					' Registration goes through the owning where clause to its entity and that
					' entity's Query, so every property in this class adds to one shared list of
					' conditions. Nothing here looks for an earlier entry on the same column, so
					' repeated reads add more entries.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' The caller gets back the object that is already registered, not a copy of
					' it. A value or comparison set on it afterwards therefore changes the queued
					' condition.
					Return where
				End Get
			End Property

			''' <summary>
			''' Uses the same pattern for SystemNameCode. Only the read count matters for order: two
			''' reads here give two separate equality conditions on this column, and each needs its
			''' own value.
			''' </summary>
			Public ReadOnly Property SystemNameCode() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("SystemNameCode", Parameters.SystemNameCode, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on SystemPrintPos. It is registered the moment the property is read and
			''' starts with an Equal comparison, which the caller works with through the returned
			''' object.
			''' </summary>
			Public ReadOnly Property SystemPrintPos() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("SystemPrintPos", Parameters.SystemPrintPos, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ItemPhase4 through ItemPhase10 form a run of seven numbered columns. Each getter
			''' differs only in its column string and in the Parameters entry paired with it, and
			''' these two name the same column in every case.
			''' </summary>
			Public ReadOnly Property ItemPhase4() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase4", Parameters.ItemPhase4, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase5. To combine it with ItemPhase4 in one query, read both
			''' properties once each, which leaves two queued conditions.
			''' </summary>
			Public ReadOnly Property ItemPhase5() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase5", Parameters.ItemPhase5, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase6 with the same build, register and return steps. The new
			''' condition is appended after any conditions earlier reads have already queued.
			''' </summary>
			Public ReadOnly Property ItemPhase6() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase6", Parameters.ItemPhase6, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase7. The column string and the Parameters member must stay paired;
			''' if one is renamed, the other has to change with it.
			''' </summary>
			Public ReadOnly Property ItemPhase7() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase7", Parameters.ItemPhase7, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase8() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase8", Parameters.ItemPhase8, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase9() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase9", Parameters.ItemPhase9, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase10, the last member of the unsuffixed phase run. Its literal
			''' uses no zero padding, which is unlike the Asset properties further down.
			''' </summary>
			Public ReadOnly Property ItemPhase10() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase10", Parameters.ItemPhase10, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The Hr series covers phases 4 through 10 again, with one property per phase. Each
			''' builds its condition in exactly the same way as the unsuffixed phase properties.
			''' </summary>
			Public ReadOnly Property ItemPhase4Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase4Hr", Parameters.ItemPhase4Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase5Hr. Its only difference from ItemPhase5 is the column literal
			''' and the matching Parameters entry.
			''' </summary>
			Public ReadOnly Property ItemPhase5Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase5Hr", Parameters.ItemPhase5Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase6Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase6Hr", Parameters.ItemPhase6Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase7Hr. Each read appends a new equality condition, even when one
			''' for this column is already queued.
			''' </summary>
			Public ReadOnly Property ItemPhase7Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase7Hr", Parameters.ItemPhase7Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase8Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase8Hr", Parameters.ItemPhase8Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase9Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase9Hr", Parameters.ItemPhase9Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase10Hr, which closes the Hr series. Like the rest, it returns the
			''' registered object so the caller can set its value.
			''' </summary>
			Public ReadOnly Property ItemPhase10Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase10Hr", Parameters.ItemPhase10Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The Rt series covers phases 4 through 10 with the same register-on-read behaviour.
			''' To filter on ItemPhase4Rt and ItemPhase5Rt together, read each once, which leaves
			''' two conditions queued.
			''' </summary>
			Public ReadOnly Property ItemPhase4Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase4Rt", Parameters.ItemPhase4Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase5Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase5Rt", Parameters.ItemPhase5Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase6Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase6Rt", Parameters.ItemPhase6Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase7Rt. The getter has no parameters of its own and no branching,
			''' so its only effect is the single registration.
			''' </summary>
			Public ReadOnly Property ItemPhase7Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase7Rt", Parameters.ItemPhase7Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase8Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase8Rt", Parameters.ItemPhase8Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase9Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase9Rt", Parameters.ItemPhase9Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase10Rt, the last of the Rt series.
			''' </summary>
			Public ReadOnly Property ItemPhase10Rt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase10Rt", Parameters.ItemPhase10Rt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The CostRt series covers phases 4 through 10. It is followed by three CostRt
			''' properties with the same shape, named Prewire, Trim and Finish instead of numbered.
			''' </summary>
			Public ReadOnly Property ItemPhase4CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase4CostRt", Parameters.ItemPhase4CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase5CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase5CostRt", Parameters.ItemPhase5CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase6CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase6CostRt", Parameters.ItemPhase6CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase7CostRt. The queued object is returned rather than kept in a
			''' field, so the only reference this class leaves behind is the one inside the query.
			''' </summary>
			Public ReadOnly Property ItemPhase7CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase7CostRt", Parameters.ItemPhase7CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase8CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase8CostRt", Parameters.ItemPhase8CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemPhase9CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase9CostRt", Parameters.ItemPhase9CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPhase10CostRt, which ends the numbered CostRt series.
			''' </summary>
			Public ReadOnly Property ItemPhase10CostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPhase10CostRt", Parameters.ItemPhase10CostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemPrewireCostRt, the first of the three named CostRt columns.
			''' </summary>
			Public ReadOnly Property ItemPrewireCostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemPrewireCostRt", Parameters.ItemPrewireCostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemTrimCostRt. Its build, register and return steps are identical to
			''' those of the numbered CostRt properties.
			''' </summary>
			Public ReadOnly Property ItemTrimCostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemTrimCostRt", Parameters.ItemTrimCostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ItemFinishCostRt, the last of the three named CostRt columns.
			''' </summary>
			Public ReadOnly Property ItemFinishCostRt() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemFinishCostRt", Parameters.ItemFinishCostRt, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on TotalLabor. The condition starts as Equal, so a numeric value matches
			''' only when it is exactly the same, unless the caller changes the comparison on the
			''' returned object.
			''' </summary>
			Public ReadOnly Property TotalLabor() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("TotalLabor", Parameters.TotalLabor, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ItemCableCost, ItemProgramCost and ItemInstallCost follow next, each with its own
			''' single-column equality filter.
			''' </summary>
			Public ReadOnly Property ItemCableCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemCableCost", Parameters.ItemCableCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemProgramCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemProgramCost", Parameters.ItemProgramCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ItemInstallCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ItemInstallCost", Parameters.ItemInstallCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on IsAllocated. Reading it adds a condition on this column with the Equal
			''' comparison, just as every other getter here does.
			''' </summary>
			Public ReadOnly Property IsAllocated() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("IsAllocated", Parameters.IsAllocated, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on IsExRate. Like IsAllocated, it registers a new condition each time it is
			''' read.
			''' </summary>
			Public ReadOnly Property IsExRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("IsExRate", Parameters.IsExRate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ProductUnitPriceBase. An equality test on a price column matches only
			''' rows whose stored value is identical to the given one.
			''' </summary>
			Public ReadOnly Property ProductUnitPriceBase() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ProductUnitPriceBase", Parameters.ProductUnitPriceBase, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on ReceivedQty. ReceivedQty and BackOrderQty each queue their own
			''' independent condition when read.
			''' </summary>
			Public ReadOnly Property ReceivedQty() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ReceivedQty", Parameters.ReceivedQty, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BackOrderQty() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("BackOrderQty", Parameters.BackOrderQty, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on LastUpdateUserId. The getter adds the condition with the same steps as
			''' every other property in this class.
			''' </summary>
			Public ReadOnly Property LastUpdateUserId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("LastUpdateUserId", Parameters.LastUpdateUserId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on LastUpdateDateTime. An equality test on a date-time column matches only
			''' stored values that are exactly the same, down to the time part.
			''' </summary>
			Public ReadOnly Property LastUpdateDateTime() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("LastUpdateDateTime", Parameters.LastUpdateDateTime, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Assets 01 to 12 each get a DE property followed by a Data property, making twelve
			''' pairs and 24 getters. Each getter registers its own independent condition when read.
			''' </summary>
			Public ReadOnly Property Asset01DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset01DE", Parameters.Asset01DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on Asset01Data, the partner of Asset01DE. Filtering on both columns takes
			''' one read of each property.
			''' </summary>
			Public ReadOnly Property Asset01Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset01Data", Parameters.Asset01Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset02DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset02DE", Parameters.Asset02DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset02Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset02Data", Parameters.Asset02Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset03DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset03DE", Parameters.Asset03DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset03Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset03Data", Parameters.Asset03Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset04DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset04DE", Parameters.Asset04DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset04Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset04Data", Parameters.Asset04Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset05DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset05DE", Parameters.Asset05DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on Asset05Data. Each read appends another equality condition for the
			''' Asset05Data column.
			''' </summary>
			Public ReadOnly Property Asset05Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset05Data", Parameters.Asset05Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset06DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset06DE", Parameters.Asset06DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset06Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset06Data", Parameters.Asset06Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset07DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset07DE", Parameters.Asset07DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset07Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset07Data", Parameters.Asset07Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset08DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset08DE", Parameters.Asset08DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset08Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset08Data", Parameters.Asset08Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset09DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset09DE", Parameters.Asset09DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset09Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset09Data", Parameters.Asset09Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on Asset10DE. From here the two-digit numbers need no leading zero, but the
			''' column literals keep the same width as Asset01 to Asset09.
			''' </summary>
			Public ReadOnly Property Asset10DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset10DE", Parameters.Asset10DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset10Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset10Data", Parameters.Asset10Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset11DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset11DE", Parameters.Asset11DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset11Data() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset11Data", Parameters.Asset11Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on Asset12DE, the start of the last pair.
			''' </summary>
			Public ReadOnly Property Asset12DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset12DE", Parameters.Asset12DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Filters on Asset12Data, the last builder in this class.
			''' </summary>
			Public ReadOnly Property Asset12Data() As WhereParameter
				Get
					' The column literal and the Parameters member name the same column, and this
					' pairing holds for every property above.
					Dim where As WhereParameter = New WhereParameter("Asset12Data", Parameters.Asset12Data, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					' As with every other getter here, it returns the registered object, so a
					' caller can assign a value straight onto the result of the property read.
					Return where
				End Get
			End Property


		End Class
		#End Region	

	End Class	

#End Region	

End Class
End Namespace
