' Builds filter conditions for bid item queries on the MyGeneration dOOdads SQL Server entity
' base, and lets them be cleared again. Each tear-off property getter pairs a column name with its
' matching parameter definition in a new WhereParameter, registers that object with the owning
' entity's Query through the enclosing WhereClause, and returns it to the caller. WhereClauseReset
' undoes conditions in two places: it empties the clause's own per-column fields, then flushes the
' where parameters held by the entity's Query. A TearOffWhereParameter must be constructed with
' its WhereClause first, because every property reaches the query only through that stored clause.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

		Partial Public Class WhereClause

#Region "WhereClause Reset"

		''' <summary>
		''' Returns the clause to a state with no conditions, so the same entity can run a new,
		''' unfiltered or differently filtered query. Call it between queries. Otherwise the
		''' conditions from the last load are combined with any new ones.
		''' </summary>
		Public Sub WhereClauseReset()

			' Each per-column field of the clause is set to Nothing, one line per column. The
			' tear-off properties below never read or write these fields, so this part of the
			' reset affects only conditions built through the clause's own members. A column added
			' to the entity needs its own line here, or its old condition would survive a reset.
			Me._BidItemId_W = Nothing
			Me._BidId_W = Nothing
			Me._Counter_W = Nothing
			Me._Quantity_W = Nothing
			Me._ProductModel_W = Nothing
			Me._Note_W = Nothing
			Me._RoomPrintPos_W = Nothing
			Me._RoomName_W = Nothing
			Me._UnitPrice_W = Nothing
			Me._TotalPrice_W = Nothing
			Me._Description_W = Nothing
			Me._Taxable_W = Nothing
			Me._Linked_W = Nothing
			Me._ItemPreWire_W = Nothing
			Me._ItemTrim_W = Nothing
			Me._ItemFinish_W = Nothing
			Me._ItemPreWireHr_W = Nothing
			Me._ItemTrimHr_W = Nothing
			Me._ItemFinishHr_W = Nothing
			Me._ItemPreWireRt_W = Nothing
			Me._ItemTrimRt_W = Nothing
			Me._ItemFinishRt_W = Nothing
			Me._TaxableLabor_W = Nothing
			Me._IsHide_W = Nothing
			Me._Features_W = Nothing
			Me._ItemCable_W = Nothing
			Me._ItemProgram_W = Nothing
			Me._ItemInstall_W = Nothing
			Me._IsOrderNow_W = Nothing
			Me._IsOrdered_W = Nothing
			Me._IsReceived_W = Nothing
			Me._IsInstalled_W = Nothing
			Me._Phase_W = Nothing
			Me._Width_W = Nothing
			Me._Height_W = Nothing
			Me._Depth_W = Nothing
			Me._Weight_W = Nothing
			Me._ProductUnitPrice_W = Nothing
			Me._ItemMFGNumber_W = Nothing
			Me._ItemSupplier_W = Nothing
			Me._ItemMFGName_W = Nothing
			Me._ItemImage_W = Nothing
			Me._ProductUrl_W = Nothing
			Me._UnitType_W = Nothing
			Me._IsTaxSellPrice_W = Nothing
			Me._QBId_W = Nothing
			Me._ProdSerial_W = Nothing
			Me._IsOption_W = Nothing
			Me._ItemShipping_W = Nothing
			Me._RentTerm_W = Nothing
			Me._RentUnit_W = Nothing
			Me._IsPriceLevel_W = Nothing
			Me._ItemRentDyRate_W = Nothing
			Me._ItemRentWkRate_W = Nothing
			Me._ItemRentMoRate_W = Nothing
			Me._ItemRentYrRate_W = Nothing
			Me._UnitPriceBase_W = Nothing
			Me._IsInvoiceNow_W = Nothing
			Me._IsInvoiced_W = Nothing
			Me._SystemNameCode_W = Nothing
			Me._SystemPrintPos_W = Nothing
			Me._ItemPhase4_W = Nothing
			Me._ItemPhase5_W = Nothing
			Me._ItemPhase6_W = Nothing
			Me._ItemPhase7_W = Nothing
			Me._ItemPhase8_W = Nothing
			Me._ItemPhase9_W = Nothing
			Me._ItemPhase10_W = Nothing
			Me._ItemPhase4Hr_W = Nothing
			Me._ItemPhase5Hr_W = Nothing
			Me._ItemPhase6Hr_W = Nothing
			Me._ItemPhase7Hr_W = Nothing
			Me._ItemPhase8Hr_W = Nothing
			Me._ItemPhase9Hr_W = Nothing
			Me._ItemPhase10Hr_W = Nothing
			Me._ItemPhase4Rt_W = Nothing
			Me._ItemPhase5Rt_W = Nothing
			Me._ItemPhase6Rt_W = Nothing
			Me._ItemPhase7Rt_W = Nothing
			Me._ItemPhase8Rt_W = Nothing
			Me._ItemPhase9Rt_W = Nothing
			Me._ItemPhase10Rt_W = Nothing
			Me._ItemPhase4CostRt_W = Nothing
			Me._ItemPhase5CostRt_W = Nothing
			Me._ItemPhase6CostRt_W = Nothing
			Me._ItemPhase7CostRt_W = Nothing
			Me._ItemPhase8CostRt_W = Nothing
			Me._ItemPhase9CostRt_W = Nothing
			Me._ItemPhase10CostRt_W = Nothing
			Me._ItemPrewireCostRt_W = Nothing
			Me._ItemTrimCostRt_W = Nothing
			Me._ItemFinishCostRt_W = Nothing
			Me._TotalLabor_W = Nothing
			Me._ItemCableCost_W = Nothing
			Me._ItemProgramCost_W = Nothing
			Me._ItemInstallCost_W = Nothing
			Me._IsAllocated_W = Nothing
			Me._IsExRate_W = Nothing
			Me._ProductUnitPriceBase_W = Nothing
			Me._ReceivedQty_W = Nothing
			Me._BackOrderQty_W = Nothing
			Me._LastUpdateUserId_W = Nothing
			Me._LastUpdateDateTime_W = Nothing
			Me._Asset01DE_W = Nothing
			Me._Asset01Data_W = Nothing
			Me._Asset02DE_W = Nothing
			Me._Asset02Data_W = Nothing
			Me._Asset03DE_W = Nothing
			Me._Asset03Data_W = Nothing
			Me._Asset04DE_W = Nothing
			Me._Asset04Data_W = Nothing
			Me._Asset05DE_W = Nothing
			Me._Asset05Data_W = Nothing
			Me._Asset06DE_W = Nothing
			Me._Asset06Data_W = Nothing
			Me._Asset07DE_W = Nothing
			Me._Asset07Data_W = Nothing
			Me._Asset08DE_W = Nothing
			Me._Asset08Data_W = Nothing
			Me._Asset09DE_W = Nothing
			Me._Asset09Data_W = Nothing
			Me._Asset10DE_W = Nothing
			Me._Asset10Data_W = Nothing
			Me._Asset11DE_W = Nothing
			Me._Asset11Data_W = Nothing
			Me._Asset12DE_W = Nothing
			Me._Asset12Data_W = Nothing
			Me._Asset13DE_W = Nothing
			Me._Asset13Data_W = Nothing
			Me._Asset14DE_W = Nothing
			Me._Asset14Data_W = Nothing
			Me._Asset15DE_W = Nothing
			Me._Asset15Data_W = Nothing
			Me._Asset16DE_W = Nothing
			Me._Asset16Data_W = Nothing
			Me._Asset17DE_W = Nothing
			Me._Asset17Data_W = Nothing
			Me._Asset18DE_W = Nothing
			Me._Asset18Data_W = Nothing
			Me._Asset19DE_W = Nothing
			Me._Asset19Data_W = Nothing
			Me._Asset20DE_W = Nothing
			Me._Asset20Data_W = Nothing
			Me._QBtype_W = Nothing
			Me._MSRP_W = Nothing
			Me._MAP_W = Nothing
			Me._IsOrderRequested_W = Nothing
			Me._IsOrderApproved_W = Nothing
			Me._JobLineStatus_W = Nothing
			Me._AllocatedQty_W = Nothing
			Me._ShippedQty_W = Nothing
			Me._InstalledQty_W = Nothing
			Me._TransferSource_W = Nothing
			Me._TransferDestination_W = Nothing
			Me._TransferSendDate_W = Nothing
			Me._TransferSendUserID_W = Nothing
			Me._TransferSendQty_W = Nothing
			Me._TransferReceiveDate_W = Nothing
			Me._TransferReceiveUserID_W = Nothing
			Me._TransferReceiveQty_W = Nothing
			Me._AssetToken_W = Nothing
			Me._IsAsset_W = Nothing
			Me._ShipTo_W = Nothing
			' Flushing runs after the fields are cleared and is the only step that removes
			' parameters added through TearOffWhereParameter, since those exist only in the
			' query's list. Without it, tear-off conditions from an earlier query would still
			' apply after a reset.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
#End Region	

			Partial Public Class TearOffWhereParameter

				''' <summary>
				''' Keeps the clause so every property can reach the entity's Query as
				''' _clause._entity.Query. Nothing checks the argument here. A Nothing clause is
				''' accepted and only fails, with a NullReferenceException, when a property is first
				''' read.
				''' </summary>
				Public Sub New(ByVal clause As WhereClause)
					' The clause is stored once and never replaced, so all parameters torn off
					' from this instance go to the query of the entity that owns this clause.
					Me._clause = clause
				End Sub
		
	
				''' <summary>
				''' A getter with a side effect: every read builds a fresh WhereParameter and adds
				''' it to the query. Reading BidItemId once adds one condition on that column.
				''' Reading it again, even just to inspect it, adds a second, separate one rather
				''' than returning the first.
				''' </summary>
				Public ReadOnly Property BidItemId() As WhereParameter
					Get
						' The column name and the parameter definition are taken from the same
						' member name in ColumnNames and Parameters. Pairing one column's name
						' with another column's parameter would filter one column with the other's
						' parameter definition.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.BidItemId, Parameters.BidItemId)
						' The parameter is registered before it is returned, so the condition is
						' part of the query even if the caller discards the returned object. The
						' query keeps it until WhereClauseReset flushes the list.
						Me._clause._entity.Query.AddWhereParemeter(where)
						' The caller gets back the same object that was just registered and can
						' configure it further before the query runs.
						Return where
					End Get
				End Property

				''' <summary>
				''' Each read of BidId adds its own parameter. For example, reading BidId twice and
				''' Quantity once leaves three new entries in the query's where list, two of them on
				''' BidId. Keep the returned object in a local variable when it must be configured
				''' in more than one step.
				''' </summary>
				Public ReadOnly Property BidId() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Counter() As WhereParameter
					Get
						' Follows the same build, register and return steps as BidItemId, only for
						' the Counter column. Every property in this class differs only in which
						' ColumnNames and Parameters members it passes.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Counter, Parameters.Counter)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Quantity() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Quantity, Parameters.Quantity)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProductModel() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductModel, Parameters.ProductModel)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Note() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Note, Parameters.Note)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RoomPrintPos() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomPrintPos, Parameters.RoomPrintPos)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RoomName() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomName, Parameters.RoomName)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property UnitPrice() As WhereParameter
					Get
						' The WhereParameter constructor receives the UnitPrice parameter
						' definition, so the condition is built from that definition rather than
						' from anything chosen here.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitPrice, Parameters.UnitPrice)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property TotalPrice() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.TotalPrice, Parameters.TotalPrice)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Description() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Taxable() As WhereParameter
					Get
						' Reading Taxable registers a condition immediately. Tools that read every
						' property, such as a debugger watch or a property grid, would add one
						' condition per column they touch.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Taxable, Parameters.Taxable)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Linked() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Linked, Parameters.Linked)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPreWire() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemPreWire, Parameters.ItemPreWire)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemTrim() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemTrim, Parameters.ItemTrim)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemFinish() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemFinish, Parameters.ItemFinish)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPreWireHr() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemPreWireHr, Parameters.ItemPreWireHr)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemTrimHr() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemTrimHr, Parameters.ItemTrimHr)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemFinishHr() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemFinishHr, Parameters.ItemFinishHr)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemPreWireRt() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemPreWireRt, Parameters.ItemPreWireRt)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemTrimRt() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemTrimRt, Parameters.ItemTrimRt)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemFinishRt() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemFinishRt, Parameters.ItemFinishRt)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property TaxableLabor() As WhereParameter
					Get
						' TaxableLabor is a separate column from Taxable, and each has its own
						' ColumnNames and Parameters entry. Filtering on one does not filter on
						' the other.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxableLabor, Parameters.TaxableLabor)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsHide() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsHide, Parameters.IsHide)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Features() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Features, Parameters.Features)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemCable() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemCable, Parameters.ItemCable)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemProgram() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemProgram, Parameters.ItemProgram)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemInstall() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemInstall, Parameters.ItemInstall)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsOrderNow() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOrderNow, Parameters.IsOrderNow)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsOrdered() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOrdered, Parameters.IsOrdered)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsReceived() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsReceived, Parameters.IsReceived)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsInstalled() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsInstalled, Parameters.IsInstalled)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Phase() As WhereParameter
					Get
						' Like every getter here, Phase keeps no reference to the parameter it
						' created. The only lasting link is the entry in the entity's query list.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Phase, Parameters.Phase)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Width() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Width, Parameters.Width)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Height() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Height, Parameters.Height)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Depth() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Depth, Parameters.Depth)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Weight() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Weight, Parameters.Weight)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProductUnitPrice() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductUnitPrice, Parameters.ProductUnitPrice)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemMFGNumber() As WhereParameter
					Get
						' ItemMFGNumber follows the same build, register and return steps. No
						' state in this class changes between reads, so the order in which
						' different properties are read only affects the order of entries in the
						' query list.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemMFGNumber, Parameters.ItemMFGNumber)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemSupplier() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemSupplier, Parameters.ItemSupplier)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemMFGName() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemMFGName, Parameters.ItemMFGName)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemImage() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemImage, Parameters.ItemImage)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProductUrl() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductUrl, Parameters.ProductUrl)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property UnitType() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitType, Parameters.UnitType)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsTaxSellPrice() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsTaxSellPrice, Parameters.IsTaxSellPrice)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property QBId() As WhereParameter
					Get
						' The QBId condition goes to the same query as all other tear-off
						' parameters from this instance, because each getter resolves the query
						' through the one stored clause.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.QBId, Parameters.QBId)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ProdSerial() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ProdSerial, Parameters.ProdSerial)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsOption() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOption, Parameters.IsOption)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemShipping() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemShipping, Parameters.ItemShipping)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RentTerm() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.RentTerm, Parameters.RentTerm)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property RentUnit() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.RentUnit, Parameters.RentUnit)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsPriceLevel() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsPriceLevel, Parameters.IsPriceLevel)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentDyRate() As WhereParameter
					Get
						' The four rental rate properties, from ItemRentDyRate through
						' ItemRentYrRate, each register a separate parameter. Filtering on several
						' of them means reading each property once and configuring each returned
						' object.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemRentDyRate, Parameters.ItemRentDyRate)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentWkRate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemRentWkRate, Parameters.ItemRentWkRate)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentMoRate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemRentMoRate, Parameters.ItemRentMoRate)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property ItemRentYrRate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemRentYrRate, Parameters.ItemRentYrRate)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property UnitPriceBase() As WhereParameter
					Get
						' UnitPriceBase is a different column from UnitPrice, with its own
						' definitions. A condition on one leaves the other unfiltered.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitPriceBase, Parameters.UnitPriceBase)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property IsInvoiceNow() As WhereParameter
					Get
						' IsInvoiceNow builds, registers and returns its parameter in the same way
						' as the properties above. Its condition also stays in the query until the
						' next WhereClauseReset flushes the list.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.IsInvoiceNow, Parameters.IsInvoiceNow)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' The only field of TearOffWhereParameter, set once by the constructor. All
				''' properties depend on it to reach the entity's Query.
				''' </summary>
				Private _clause as WhereClause
			End Class
		End Class
End Class
End Namespace
