' Gives the _BidItems entity a nested WhereClause whose read-only properties each hand out one
' WhereParameter per column for filtering queries. Every property getter checks its own private
' backing field and, on first use, takes the parameter from the shared TearOff object and caches
' it. Later reads return that same instance, so any operator or value set on it stays in place.
' TearOff is itself built on demand, with this WhereClause passed to its constructor, and the
' constructor only records the owning BusinessEntity. No call order is required, because any
' property may be read first and will create what it needs.
#Region "Using statements"

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
Partial Public MustInherit Class _BidItems
	Inherits SqlClientEntity

	#Region "Where Clause"
    Partial Public Class WhereClause

		''' <summary>
		''' BidItemId sets the pattern repeated by every property below: test the backing field,
		''' fill it from TearOff once, then return it. A change to how one parameter is obtained
		''' usually has to be made the same way in all of them to keep the properties consistent.
		''' </summary>
		Public ReadOnly Property BidItemId() As WhereParameter 
			Get
				' The Nothing test makes the cache work. Every backing field starts as Nothing, so
				' only the first read reaches TearOff, and each later read skips straight to the
				' Return.
				If _BidItemId_W Is Nothing Then
					' Reading the TearOff property rather than the _tearOff field makes sure the
					' tear-off exists before it is asked for the parameter. This line therefore
					' works even when BidItemId is the first filter touched on a fresh
					' WhereClause.
					_BidItemId_W = TearOff.BidItemId
				End If
				' Returns the cached object itself rather than a fresh one. A value set on it
				' through one read is seen on every later read of BidItemId from this same
				' WhereClause.
				Return _BidItemId_W
			End Get
		End Property

		''' <summary>
		''' Worked trace on a new WhereClause. The first read of BidId finds _BidId_W as Nothing,
		''' reading TearOff builds _tearOff, and TearOff.BidId is stored in _BidId_W. A second read
		''' finds the field set and returns it with no call into TearOff at all.
		''' </summary>
		Public ReadOnly Property BidId() As WhereParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		''' <summary>
		''' Being ReadOnly, Counter cannot be given a different parameter by callers. They can only
		''' work with the object cached here, which keeps every read of this filter pointing at one
		''' object.
		''' </summary>
		Public ReadOnly Property Counter() As WhereParameter 
			Get
				' If TearOff.Counter returned Nothing, the field would stay Nothing, and the next
				' read would ask TearOff again instead of caching the empty result.
				If _Counter_W Is Nothing Then
					_Counter_W = TearOff.Counter
				End If
				Return _Counter_W
			End Get
		End Property

		''' <summary>
		''' Each property owns a separate field, so reading Quantity neither creates nor resets the
		''' parameters of other columns. Parameters only come into being for the columns actually
		''' read.
		''' </summary>
		Public ReadOnly Property Quantity() As WhereParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property ProductModel() As WhereParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property Note() As WhereParameter 
			Get
				If _Note_W Is Nothing Then
					_Note_W = TearOff.Note
				End If
				Return _Note_W
			End Get
		End Property

		Public ReadOnly Property RoomPrintPos() As WhereParameter 
			Get
				If _RoomPrintPos_W Is Nothing Then
					_RoomPrintPos_W = TearOff.RoomPrintPos
				End If
				Return _RoomPrintPos_W
			End Get
		End Property

		Public ReadOnly Property RoomName() As WhereParameter 
			Get
				If _RoomName_W Is Nothing Then
					_RoomName_W = TearOff.RoomName
				End If
				Return _RoomName_W
			End Get
		End Property

		Public ReadOnly Property UnitPrice() As WhereParameter 
			Get
				If _UnitPrice_W Is Nothing Then
					_UnitPrice_W = TearOff.UnitPrice
				End If
				Return _UnitPrice_W
			End Get
		End Property

		Public ReadOnly Property TotalPrice() As WhereParameter 
			Get
				If _TotalPrice_W Is Nothing Then
					_TotalPrice_W = TearOff.TotalPrice
				End If
				Return _TotalPrice_W
			End Get
		End Property

		Public ReadOnly Property Description() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		''' <summary>
		''' Taxable and TaxableLabor draw from different TearOff members into different fields, so a
		''' filter placed on one leaves the other untouched.
		''' </summary>
		Public ReadOnly Property Taxable() As WhereParameter 
			Get
				If _Taxable_W Is Nothing Then
					_Taxable_W = TearOff.Taxable
				End If
				Return _Taxable_W
			End Get
		End Property

		Public ReadOnly Property Linked() As WhereParameter 
			Get
				If _Linked_W Is Nothing Then
					_Linked_W = TearOff.Linked
				End If
				Return _Linked_W
			End Get
		End Property

		Public ReadOnly Property ItemPreWire() As WhereParameter 
			Get
				If _ItemPreWire_W Is Nothing Then
					_ItemPreWire_W = TearOff.ItemPreWire
				End If
				Return _ItemPreWire_W
			End Get
		End Property

		Public ReadOnly Property ItemTrim() As WhereParameter 
			Get
				If _ItemTrim_W Is Nothing Then
					_ItemTrim_W = TearOff.ItemTrim
				End If
				Return _ItemTrim_W
			End Get
		End Property

		Public ReadOnly Property ItemFinish() As WhereParameter 
			Get
				If _ItemFinish_W Is Nothing Then
					_ItemFinish_W = TearOff.ItemFinish
				End If
				Return _ItemFinish_W
			End Get
		End Property

		Public ReadOnly Property ItemPreWireHr() As WhereParameter 
			Get
				If _ItemPreWireHr_W Is Nothing Then
					_ItemPreWireHr_W = TearOff.ItemPreWireHr
				End If
				Return _ItemPreWireHr_W
			End Get
		End Property

		Public ReadOnly Property ItemTrimHr() As WhereParameter 
			Get
				If _ItemTrimHr_W Is Nothing Then
					_ItemTrimHr_W = TearOff.ItemTrimHr
				End If
				Return _ItemTrimHr_W
			End Get
		End Property

		Public ReadOnly Property ItemFinishHr() As WhereParameter 
			Get
				If _ItemFinishHr_W Is Nothing Then
					_ItemFinishHr_W = TearOff.ItemFinishHr
				End If
				Return _ItemFinishHr_W
			End Get
		End Property

		Public ReadOnly Property ItemPreWireRt() As WhereParameter 
			Get
				If _ItemPreWireRt_W Is Nothing Then
					_ItemPreWireRt_W = TearOff.ItemPreWireRt
				End If
				Return _ItemPreWireRt_W
			End Get
		End Property

		Public ReadOnly Property ItemTrimRt() As WhereParameter 
			Get
				If _ItemTrimRt_W Is Nothing Then
					_ItemTrimRt_W = TearOff.ItemTrimRt
				End If
				Return _ItemTrimRt_W
			End Get
		End Property

		Public ReadOnly Property ItemFinishRt() As WhereParameter 
			Get
				If _ItemFinishRt_W Is Nothing Then
					_ItemFinishRt_W = TearOff.ItemFinishRt
				End If
				Return _ItemFinishRt_W
			End Get
		End Property

		Public ReadOnly Property TaxableLabor() As WhereParameter 
			Get
				If _TaxableLabor_W Is Nothing Then
					_TaxableLabor_W = TearOff.TaxableLabor
				End If
				Return _TaxableLabor_W
			End Get
		End Property

		Public ReadOnly Property IsHide() As WhereParameter 
			Get
				If _IsHide_W Is Nothing Then
					_IsHide_W = TearOff.IsHide
				End If
				Return _IsHide_W
			End Get
		End Property

		Public ReadOnly Property Features() As WhereParameter 
			Get
				If _Features_W Is Nothing Then
					_Features_W = TearOff.Features
				End If
				Return _Features_W
			End Get
		End Property

		Public ReadOnly Property ItemCable() As WhereParameter 
			Get
				If _ItemCable_W Is Nothing Then
					_ItemCable_W = TearOff.ItemCable
				End If
				Return _ItemCable_W
			End Get
		End Property

		Public ReadOnly Property ItemProgram() As WhereParameter 
			Get
				If _ItemProgram_W Is Nothing Then
					_ItemProgram_W = TearOff.ItemProgram
				End If
				Return _ItemProgram_W
			End Get
		End Property

		Public ReadOnly Property ItemInstall() As WhereParameter 
			Get
				If _ItemInstall_W Is Nothing Then
					_ItemInstall_W = TearOff.ItemInstall
				End If
				Return _ItemInstall_W
			End Get
		End Property

		Public ReadOnly Property IsOrderNow() As WhereParameter 
			Get
				If _IsOrderNow_W Is Nothing Then
					_IsOrderNow_W = TearOff.IsOrderNow
				End If
				Return _IsOrderNow_W
			End Get
		End Property

		Public ReadOnly Property IsOrdered() As WhereParameter 
			Get
				If _IsOrdered_W Is Nothing Then
					_IsOrdered_W = TearOff.IsOrdered
				End If
				Return _IsOrdered_W
			End Get
		End Property

		Public ReadOnly Property IsReceived() As WhereParameter 
			Get
				If _IsReceived_W Is Nothing Then
					_IsReceived_W = TearOff.IsReceived
				End If
				Return _IsReceived_W
			End Get
		End Property

		Public ReadOnly Property IsInstalled() As WhereParameter 
			Get
				If _IsInstalled_W Is Nothing Then
					_IsInstalled_W = TearOff.IsInstalled
				End If
				Return _IsInstalled_W
			End Get
		End Property

		''' <summary>
		''' The member read from TearOff must exist on TearOffWhereParameter with a type assignable
		''' to WhereParameter. Renaming a column such as Phase here means the matching member has to
		''' be renamed there too, or the class will not compile.
		''' </summary>
		Public ReadOnly Property Phase() As WhereParameter 
			Get
				If _Phase_W Is Nothing Then
					_Phase_W = TearOff.Phase
				End If
				Return _Phase_W
			End Get
		End Property

		Public ReadOnly Property Width() As WhereParameter 
			Get
				If _Width_W Is Nothing Then
					_Width_W = TearOff.Width
				End If
				Return _Width_W
			End Get
		End Property

		Public ReadOnly Property Height() As WhereParameter 
			Get
				If _Height_W Is Nothing Then
					_Height_W = TearOff.Height
				End If
				Return _Height_W
			End Get
		End Property

		Public ReadOnly Property Depth() As WhereParameter 
			Get
				If _Depth_W Is Nothing Then
					_Depth_W = TearOff.Depth
				End If
				Return _Depth_W
			End Get
		End Property

		Public ReadOnly Property Weight() As WhereParameter 
			Get
				If _Weight_W Is Nothing Then
					_Weight_W = TearOff.Weight
				End If
				Return _Weight_W
			End Get
		End Property

		Public ReadOnly Property ProductUnitPrice() As WhereParameter 
			Get
				If _ProductUnitPrice_W Is Nothing Then
					_ProductUnitPrice_W = TearOff.ProductUnitPrice
				End If
				Return _ProductUnitPrice_W
			End Get
		End Property

		Public ReadOnly Property ItemMFGNumber() As WhereParameter 
			Get
				If _ItemMFGNumber_W Is Nothing Then
					_ItemMFGNumber_W = TearOff.ItemMFGNumber
				End If
				Return _ItemMFGNumber_W
			End Get
		End Property

		Public ReadOnly Property ItemSupplier() As WhereParameter 
			Get
				If _ItemSupplier_W Is Nothing Then
					_ItemSupplier_W = TearOff.ItemSupplier
				End If
				Return _ItemSupplier_W
			End Get
		End Property

		Public ReadOnly Property ItemMFGName() As WhereParameter 
			Get
				If _ItemMFGName_W Is Nothing Then
					_ItemMFGName_W = TearOff.ItemMFGName
				End If
				Return _ItemMFGName_W
			End Get
		End Property

		Public ReadOnly Property ItemImage() As WhereParameter 
			Get
				If _ItemImage_W Is Nothing Then
					_ItemImage_W = TearOff.ItemImage
				End If
				Return _ItemImage_W
			End Get
		End Property

		Public ReadOnly Property ProductUrl() As WhereParameter 
			Get
				If _ProductUrl_W Is Nothing Then
					_ProductUrl_W = TearOff.ProductUrl
				End If
				Return _ProductUrl_W
			End Get
		End Property

		Public ReadOnly Property UnitType() As WhereParameter 
			Get
				If _UnitType_W Is Nothing Then
					_UnitType_W = TearOff.UnitType
				End If
				Return _UnitType_W
			End Get
		End Property

		Public ReadOnly Property IsTaxSellPrice() As WhereParameter 
			Get
				If _IsTaxSellPrice_W Is Nothing Then
					_IsTaxSellPrice_W = TearOff.IsTaxSellPrice
				End If
				Return _IsTaxSellPrice_W
			End Get
		End Property

		''' <summary>
		''' After the first read, a call such as QBId costs only a field comparison and a return, so
		''' repeated reads in a loop do not rebuild anything.
		''' </summary>
		Public ReadOnly Property QBId() As WhereParameter 
			Get
				If _QBId_W Is Nothing Then
					_QBId_W = TearOff.QBId
				End If
				Return _QBId_W
			End Get
		End Property

		Public ReadOnly Property ProdSerial() As WhereParameter 
			Get
				If _ProdSerial_W Is Nothing Then
					_ProdSerial_W = TearOff.ProdSerial
				End If
				Return _ProdSerial_W
			End Get
		End Property

		Public ReadOnly Property IsOption() As WhereParameter 
			Get
				If _IsOption_W Is Nothing Then
					_IsOption_W = TearOff.IsOption
				End If
				Return _IsOption_W
			End Get
		End Property

		Public ReadOnly Property ItemShipping() As WhereParameter 
			Get
				If _ItemShipping_W Is Nothing Then
					_ItemShipping_W = TearOff.ItemShipping
				End If
				Return _ItemShipping_W
			End Get
		End Property

		Public ReadOnly Property RentTerm() As WhereParameter 
			Get
				If _RentTerm_W Is Nothing Then
					_RentTerm_W = TearOff.RentTerm
				End If
				Return _RentTerm_W
			End Get
		End Property

		Public ReadOnly Property RentUnit() As WhereParameter 
			Get
				If _RentUnit_W Is Nothing Then
					_RentUnit_W = TearOff.RentUnit
				End If
				Return _RentUnit_W
			End Get
		End Property

		Public ReadOnly Property IsPriceLevel() As WhereParameter 
			Get
				If _IsPriceLevel_W Is Nothing Then
					_IsPriceLevel_W = TearOff.IsPriceLevel
				End If
				' The getter for IsPriceLevel follows the same test, fill and return steps as the
				' rest. Its backing field is declared with the others below.
				Return _IsPriceLevel_W
			End Get
		End Property


	
		''' <summary>
		''' Backing fields for the column parameters, one per name, each spelled as an underscore,
		''' the column name and a _W suffix. Each starts as Nothing, which is the state every getter
		''' tests before asking TearOff.
		''' </summary>
		Private _BidItemId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _Counter_W As WhereParameter = Nothing
		Private _Quantity_W As WhereParameter = Nothing
		Private _ProductModel_W As WhereParameter = Nothing
		Private _Note_W As WhereParameter = Nothing
		Private _RoomPrintPos_W As WhereParameter = Nothing
		Private _RoomName_W As WhereParameter = Nothing
		Private _UnitPrice_W As WhereParameter = Nothing
		Private _TotalPrice_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		Private _Taxable_W As WhereParameter = Nothing
		Private _Linked_W As WhereParameter = Nothing
		Private _ItemPreWire_W As WhereParameter = Nothing
		Private _ItemTrim_W As WhereParameter = Nothing
		Private _ItemFinish_W As WhereParameter = Nothing
		Private _ItemPreWireHr_W As WhereParameter = Nothing
		Private _ItemTrimHr_W As WhereParameter = Nothing
		Private _ItemFinishHr_W As WhereParameter = Nothing
		Private _ItemPreWireRt_W As WhereParameter = Nothing
		Private _ItemTrimRt_W As WhereParameter = Nothing
		Private _ItemFinishRt_W As WhereParameter = Nothing
		Private _TaxableLabor_W As WhereParameter = Nothing
		Private _IsHide_W As WhereParameter = Nothing
		Private _Features_W As WhereParameter = Nothing
		Private _ItemCable_W As WhereParameter = Nothing
		Private _ItemProgram_W As WhereParameter = Nothing
		Private _ItemInstall_W As WhereParameter = Nothing
		Private _IsOrderNow_W As WhereParameter = Nothing
		Private _IsOrdered_W As WhereParameter = Nothing
		Private _IsReceived_W As WhereParameter = Nothing
		Private _IsInstalled_W As WhereParameter = Nothing
		Private _Phase_W As WhereParameter = Nothing
		Private _Width_W As WhereParameter = Nothing
		Private _Height_W As WhereParameter = Nothing
		Private _Depth_W As WhereParameter = Nothing
		Private _Weight_W As WhereParameter = Nothing
		Private _ProductUnitPrice_W As WhereParameter = Nothing
		Private _ItemMFGNumber_W As WhereParameter = Nothing
		Private _ItemSupplier_W As WhereParameter = Nothing
		Private _ItemMFGName_W As WhereParameter = Nothing
		Private _ItemImage_W As WhereParameter = Nothing
		Private _ProductUrl_W As WhereParameter = Nothing
		Private _UnitType_W As WhereParameter = Nothing
		Private _IsTaxSellPrice_W As WhereParameter = Nothing
		Private _QBId_W As WhereParameter = Nothing
		Private _ProdSerial_W As WhereParameter = Nothing
		Private _IsOption_W As WhereParameter = Nothing
		Private _ItemShipping_W As WhereParameter = Nothing
		Private _RentTerm_W As WhereParameter = Nothing
		Private _RentUnit_W As WhereParameter = Nothing
		Private _IsPriceLevel_W As WhereParameter = Nothing
		''' <summary>
		''' These declarations follow the same naming and Nothing starting value. A field here holds
		''' a parameter only once some getter assigns it.
		''' </summary>
		Private _ItemRentDyRate_W As WhereParameter = Nothing
		Private _ItemRentWkRate_W As WhereParameter = Nothing
		Private _ItemRentMoRate_W As WhereParameter = Nothing
		Private _ItemRentYrRate_W As WhereParameter = Nothing
		Private _UnitPriceBase_W As WhereParameter = Nothing
		Private _IsInvoiceNow_W As WhereParameter = Nothing
		Private _IsInvoiced_W As WhereParameter = Nothing
		Private _SystemNameCode_W As WhereParameter = Nothing
		Private _SystemPrintPos_W As WhereParameter = Nothing
		Private _ItemPhase4_W As WhereParameter = Nothing
		Private _ItemPhase5_W As WhereParameter = Nothing
		Private _ItemPhase6_W As WhereParameter = Nothing
		Private _ItemPhase7_W As WhereParameter = Nothing
		Private _ItemPhase8_W As WhereParameter = Nothing
		Private _ItemPhase9_W As WhereParameter = Nothing
		Private _ItemPhase10_W As WhereParameter = Nothing
		Private _ItemPhase4Hr_W As WhereParameter = Nothing
		Private _ItemPhase5Hr_W As WhereParameter = Nothing
		Private _ItemPhase6Hr_W As WhereParameter = Nothing
		Private _ItemPhase7Hr_W As WhereParameter = Nothing
		Private _ItemPhase8Hr_W As WhereParameter = Nothing
		Private _ItemPhase9Hr_W As WhereParameter = Nothing
		Private _ItemPhase10Hr_W As WhereParameter = Nothing
		Private _ItemPhase4Rt_W As WhereParameter = Nothing
		Private _ItemPhase5Rt_W As WhereParameter = Nothing
		Private _ItemPhase6Rt_W As WhereParameter = Nothing
		Private _ItemPhase7Rt_W As WhereParameter = Nothing
		Private _ItemPhase8Rt_W As WhereParameter = Nothing
		Private _ItemPhase9Rt_W As WhereParameter = Nothing
		Private _ItemPhase10Rt_W As WhereParameter = Nothing
		Private _ItemPhase4CostRt_W As WhereParameter = Nothing
		Private _ItemPhase5CostRt_W As WhereParameter = Nothing
		Private _ItemPhase6CostRt_W As WhereParameter = Nothing
		Private _ItemPhase7CostRt_W As WhereParameter = Nothing
		Private _ItemPhase8CostRt_W As WhereParameter = Nothing
		Private _ItemPhase9CostRt_W As WhereParameter = Nothing
		Private _ItemPhase10CostRt_W As WhereParameter = Nothing
		Private _ItemPrewireCostRt_W As WhereParameter = Nothing
		Private _ItemTrimCostRt_W As WhereParameter = Nothing
		Private _ItemFinishCostRt_W As WhereParameter = Nothing
		Private _TotalLabor_W As WhereParameter = Nothing
		Private _ItemCableCost_W As WhereParameter = Nothing
		Private _ItemProgramCost_W As WhereParameter = Nothing
		Private _ItemInstallCost_W As WhereParameter = Nothing
		Private _IsAllocated_W As WhereParameter = Nothing
		Private _IsExRate_W As WhereParameter = Nothing
		Private _ProductUnitPriceBase_W As WhereParameter = Nothing
		Private _ReceivedQty_W As WhereParameter = Nothing
		Private _BackOrderQty_W As WhereParameter = Nothing
		Private _LastUpdateUserId_W As WhereParameter = Nothing
		Private _LastUpdateDateTime_W As WhereParameter = Nothing
		Private _Asset01DE_W As WhereParameter = Nothing
		Private _Asset01Data_W As WhereParameter = Nothing
		Private _Asset02DE_W As WhereParameter = Nothing
		Private _Asset02Data_W As WhereParameter = Nothing
		Private _Asset03DE_W As WhereParameter = Nothing
		Private _Asset03Data_W As WhereParameter = Nothing
		Private _Asset04DE_W As WhereParameter = Nothing
		Private _Asset04Data_W As WhereParameter = Nothing
		Private _Asset05DE_W As WhereParameter = Nothing
		Private _Asset05Data_W As WhereParameter = Nothing
		Private _Asset06DE_W As WhereParameter = Nothing
		Private _Asset06Data_W As WhereParameter = Nothing
		Private _Asset07DE_W As WhereParameter = Nothing
		Private _Asset07Data_W As WhereParameter = Nothing
		Private _Asset08DE_W As WhereParameter = Nothing
		Private _Asset08Data_W As WhereParameter = Nothing
		Private _Asset09DE_W As WhereParameter = Nothing
		Private _Asset09Data_W As WhereParameter = Nothing
		Private _Asset10DE_W As WhereParameter = Nothing
		Private _Asset10Data_W As WhereParameter = Nothing
		Private _Asset11DE_W As WhereParameter = Nothing
		Private _Asset11Data_W As WhereParameter = Nothing
		Private _Asset12DE_W As WhereParameter = Nothing
		Private _Asset12Data_W As WhereParameter = Nothing
		Private _Asset13DE_W As WhereParameter = Nothing
		Private _Asset13Data_W As WhereParameter = Nothing
		Private _Asset14DE_W As WhereParameter = Nothing
		Private _Asset14Data_W As WhereParameter = Nothing
		Private _Asset15DE_W As WhereParameter = Nothing
		Private _Asset15Data_W As WhereParameter = Nothing
		Private _Asset16DE_W As WhereParameter = Nothing
		Private _Asset16Data_W As WhereParameter = Nothing
		Private _Asset17DE_W As WhereParameter = Nothing
		Private _Asset17Data_W As WhereParameter = Nothing
		Private _Asset18DE_W As WhereParameter = Nothing
		Private _Asset18Data_W As WhereParameter = Nothing
		Private _Asset19DE_W As WhereParameter = Nothing
		Private _Asset19Data_W As WhereParameter = Nothing
		Private _Asset20DE_W As WhereParameter = Nothing
		Private _Asset20Data_W As WhereParameter = Nothing
		Private _QBtype_W As WhereParameter = Nothing
		Private _MSRP_W As WhereParameter = Nothing
		Private _MAP_W As WhereParameter = Nothing
		Private _IsOrderRequested_W As WhereParameter = Nothing
		Private _IsOrderApproved_W As WhereParameter = Nothing
		Private _JobLineStatus_W As WhereParameter = Nothing
		Private _AllocatedQty_W As WhereParameter = Nothing
		Private _ShippedQty_W As WhereParameter = Nothing
		Private _InstalledQty_W As WhereParameter = Nothing
		Private _TransferSource_W As WhereParameter = Nothing
		Private _TransferDestination_W As WhereParameter = Nothing
		Private _TransferSendDate_W As WhereParameter = Nothing
		Private _TransferSendUserID_W As WhereParameter = Nothing
		Private _TransferSendQty_W As WhereParameter = Nothing
		Private _TransferReceiveDate_W As WhereParameter = Nothing
		Private _TransferReceiveUserID_W As WhereParameter = Nothing
		Private _TransferReceiveQty_W As WhereParameter = Nothing
		Private _AssetToken_W As WhereParameter = Nothing
		Private _IsAsset_W As WhereParameter = Nothing
		Private _ShipTo_W As WhereParameter = Nothing

		''' <summary>
		''' Holds the business entity handed to the constructor. Within this class it is set once
		''' and not reassigned.
		''' </summary>
		Private _entity As BusinessEntity
		''' <summary>
		''' Stays Nothing until TearOff is first read, then is kept for the life of this
		''' WhereClause, so every column property takes its parameter from the same tear-off
		''' instance.
		''' </summary>
		Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' Only records the entity. No tear-off or column parameter is made here, so building a
        ''' WhereClause is cheap, and nothing exists for a column until its property is read.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Lazily builds the single TearOffWhereParameter behind all the column properties. The
		''' column getters read it through this property, so it is created on whichever getter runs
		''' first.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
		Get
			If _tearOff Is Nothing Then
				' Passing Me ties the tear-off to this WhereClause. Since _tearOff is only
				' assigned here, each WhereClause gets its own tear-off and none is shared between
				' instances by this class.
				_tearOff = new TearOffWhereParameter(Me)
			End If

			' Later reads return the stored tear-off, so parameters fetched at different times all
			' come from one object.
			Return _tearOff
		End Get
		End Property

    End Class	
	
	#End Region	

End Class
End Namespace
