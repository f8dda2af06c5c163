' Gives a dOOdads SqlClientEntity class a nested AggregateClause that hands out one
' AggregateParameter per column of the owning entity. Every column property follows the same path.
' On first read it asks the shared TearOff object for that column's parameter, stores the result
' in its own backing field, and returns that stored instance on every later read. The TearOff
' object is also created lazily, once per clause, and is given the clause rather than the entity,
' so all column properties of one clause go through the same tear-off. Because results are cached
' per clause, anything a caller sets on a returned parameter stays attached to it for as long as
' that clause instance lives.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

    Partial Public Class AggregateClause

        ''' <summary>
        ''' Takes the entity whose columns this clause serves; there is no null check, so a Nothing
        ''' entity is stored as given and any problem would appear only where the stored reference
        ''' is later used.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            ' The entity is held in a field rather than passed to each property, so every
            ' parameter this clause hands out is tied to this one entity for the clause's
            ' lifetime.
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Shared source for every column parameter below; each column getter reads it through this
		''' property, never through its backing field, which guarantees the tear-off exists before
		''' any column asks it for a parameter.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				' The tear-off is created on first use only, so a clause whose column properties
				' are never read never allocates one.
				If _tearOff Is Nothing Then
					' The tear-off receives the clause itself, not the entity, so it works with
					' the same object that owns the cached column parameters.
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				' After the first call the same instance comes back every time; reading TearOff
				' twice yields one object, not two.
				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' Trace of the pattern every column property repeats. The first read of BidItemId finds
		''' its backing field Nothing and reads TearOff, which creates the tear-off if this is the
		''' first column touched. It then takes TearOff.BidItemId, stores it and returns it. A
		''' second read finds the field set and returns the stored object without touching TearOff
		''' at all.
		''' </summary>
		Public ReadOnly Property BidItemId() As AggregateParameter 
			Get
				' Nothing is the only "not yet fetched" signal; if TearOff.BidItemId itself
				' returned Nothing, the field would stay Nothing and the next read would ask the
				' tear-off again.
				If _BidItemId_W Is Nothing Then
					_BidItemId_W = TearOff.BidItemId
				End If
				' Callers receive the cached object itself, so changes one caller makes to it are
				' seen by the next caller of BidItemId on this clause.
				Return _BidItemId_W
			End Get
		End Property

		''' <summary>
		''' BidId has its own backing field, separate from BidItemId's; the two columns never share
		''' a parameter object even though their names overlap.
		''' </summary>
		Public ReadOnly Property BidId() As AggregateParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		''' <summary>
		''' Reading Counter fetches only Counter's parameter; it does not force any other column's
		''' parameter to be created.
		''' </summary>
		Public ReadOnly Property Counter() As AggregateParameter 
			Get
				If _Counter_W Is Nothing Then
					_Counter_W = TearOff.Counter
				End If
				Return _Counter_W
			End Get
		End Property

		''' <summary>
		''' Each column getter touches only its own backing field and TearOff, so properties can be
		''' read in any order, and only the ones actually read end up holding a cached parameter.
		''' </summary>
		Public ReadOnly Property Quantity() As AggregateParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		''' <summary>
		''' These properties are ReadOnly, so the only way a value reaches this backing field is
		''' this first read through TearOff; outside code cannot swap in a different parameter.
		''' </summary>
		Public ReadOnly Property ProductModel() As AggregateParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property Note() As AggregateParameter 
			Get
				If _Note_W Is Nothing Then
					_Note_W = TearOff.Note
				End If
				Return _Note_W
			End Get
		End Property

		Public ReadOnly Property RoomPrintPos() As AggregateParameter 
			Get
				If _RoomPrintPos_W Is Nothing Then
					_RoomPrintPos_W = TearOff.RoomPrintPos
				End If
				Return _RoomPrintPos_W
			End Get
		End Property

		Public ReadOnly Property RoomName() As AggregateParameter 
			Get
				If _RoomName_W Is Nothing Then
					_RoomName_W = TearOff.RoomName
				End If
				Return _RoomName_W
			End Get
		End Property

		''' <summary>
		''' UnitPrice and TotalPrice each hold a separate parameter; nothing here derives one from
		''' the other, because this clause does no arithmetic and only hands out per-column objects.
		''' </summary>
		Public ReadOnly Property UnitPrice() As AggregateParameter 
			Get
				If _UnitPrice_W Is Nothing Then
					_UnitPrice_W = TearOff.UnitPrice
				End If
				Return _UnitPrice_W
			End Get
		End Property

		Public ReadOnly Property TotalPrice() As AggregateParameter 
			Get
				If _TotalPrice_W Is Nothing Then
					_TotalPrice_W = TearOff.TotalPrice
				End If
				Return _TotalPrice_W
			End Get
		End Property

		Public ReadOnly Property Description() As AggregateParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		''' <summary>
		''' Whatever TearOff.Taxable yields on first access is returned unchanged on every later
		''' read.
		''' </summary>
		Public ReadOnly Property Taxable() As AggregateParameter 
			Get
				If _Taxable_W Is Nothing Then
					_Taxable_W = TearOff.Taxable
				End If
				Return _Taxable_W
			End Get
		End Property

		Public ReadOnly Property Linked() As AggregateParameter 
			Get
				If _Linked_W Is Nothing Then
					_Linked_W = TearOff.Linked
				End If
				Return _Linked_W
			End Get
		End Property

		''' <summary>
		''' The ItemPreWire, ItemTrim and ItemFinish properties and their Hr and Rt counterparts
		''' below are separate columns, each with its own cached parameter; a shared name stem does
		''' not mean shared state.
		''' </summary>
		Public ReadOnly Property ItemPreWire() As AggregateParameter 
			Get
				If _ItemPreWire_W Is Nothing Then
					_ItemPreWire_W = TearOff.ItemPreWire
				End If
				Return _ItemPreWire_W
			End Get
		End Property

		Public ReadOnly Property ItemTrim() As AggregateParameter 
			Get
				If _ItemTrim_W Is Nothing Then
					_ItemTrim_W = TearOff.ItemTrim
				End If
				Return _ItemTrim_W
			End Get
		End Property

		Public ReadOnly Property ItemFinish() As AggregateParameter 
			Get
				If _ItemFinish_W Is Nothing Then
					_ItemFinish_W = TearOff.ItemFinish
				End If
				Return _ItemFinish_W
			End Get
		End Property

		''' <summary>
		''' Caching here is per property, not per family: reading ItemPreWireHr leaves ItemPreWire
		''' uncached if it has not been read yet.
		''' </summary>
		Public ReadOnly Property ItemPreWireHr() As AggregateParameter 
			Get
				If _ItemPreWireHr_W Is Nothing Then
					_ItemPreWireHr_W = TearOff.ItemPreWireHr
				End If
				Return _ItemPreWireHr_W
			End Get
		End Property

		Public ReadOnly Property ItemTrimHr() As AggregateParameter 
			Get
				If _ItemTrimHr_W Is Nothing Then
					_ItemTrimHr_W = TearOff.ItemTrimHr
				End If
				Return _ItemTrimHr_W
			End Get
		End Property

		Public ReadOnly Property ItemFinishHr() As AggregateParameter 
			Get
				If _ItemFinishHr_W Is Nothing Then
					_ItemFinishHr_W = TearOff.ItemFinishHr
				End If
				Return _ItemFinishHr_W
			End Get
		End Property

		Public ReadOnly Property ItemPreWireRt() As AggregateParameter 
			Get
				If _ItemPreWireRt_W Is Nothing Then
					_ItemPreWireRt_W = TearOff.ItemPreWireRt
				End If
				Return _ItemPreWireRt_W
			End Get
		End Property

		Public ReadOnly Property ItemTrimRt() As AggregateParameter 
			Get
				If _ItemTrimRt_W Is Nothing Then
					_ItemTrimRt_W = TearOff.ItemTrimRt
				End If
				Return _ItemTrimRt_W
			End Get
		End Property

		Public ReadOnly Property ItemFinishRt() As AggregateParameter 
			Get
				If _ItemFinishRt_W Is Nothing Then
					_ItemFinishRt_W = TearOff.ItemFinishRt
				End If
				Return _ItemFinishRt_W
			End Get
		End Property

		''' <summary>
		''' TaxableLabor is cached independently of Taxable; reading one never fills the other's
		''' backing field.
		''' </summary>
		Public ReadOnly Property TaxableLabor() As AggregateParameter 
			Get
				If _TaxableLabor_W Is Nothing Then
					_TaxableLabor_W = TearOff.TaxableLabor
				End If
				Return _TaxableLabor_W
			End Get
		End Property

		''' <summary>
		''' Adding a column to this clause takes a matching member on TearOffAggregateParameter plus
		''' its own backing field, written with the same check, fetch and return steps as the
		''' getters here.
		''' </summary>
		Public ReadOnly Property IsHide() As AggregateParameter 
			Get
				If _IsHide_W Is Nothing Then
					_IsHide_W = TearOff.IsHide
				End If
				Return _IsHide_W
			End Get
		End Property

		Public ReadOnly Property Features() As AggregateParameter 
			Get
				If _Features_W Is Nothing Then
					_Features_W = TearOff.Features
				End If
				Return _Features_W
			End Get
		End Property

		Public ReadOnly Property ItemCable() As AggregateParameter 
			Get
				If _ItemCable_W Is Nothing Then
					_ItemCable_W = TearOff.ItemCable
				End If
				Return _ItemCable_W
			End Get
		End Property

		Public ReadOnly Property ItemProgram() As AggregateParameter 
			Get
				If _ItemProgram_W Is Nothing Then
					_ItemProgram_W = TearOff.ItemProgram
				End If
				Return _ItemProgram_W
			End Get
		End Property

		Public ReadOnly Property ItemInstall() As AggregateParameter 
			Get
				If _ItemInstall_W Is Nothing Then
					_ItemInstall_W = TearOff.ItemInstall
				End If
				Return _ItemInstall_W
			End Get
		End Property

		''' <summary>
		''' IsOrderNow, IsOrdered, IsReceived and IsInstalled are independent parameters; nothing in
		''' this clause ties their values together or enforces any order between them.
		''' </summary>
		Public ReadOnly Property IsOrderNow() As AggregateParameter 
			Get
				If _IsOrderNow_W Is Nothing Then
					_IsOrderNow_W = TearOff.IsOrderNow
				End If
				Return _IsOrderNow_W
			End Get
		End Property

		Public ReadOnly Property IsOrdered() As AggregateParameter 
			Get
				If _IsOrdered_W Is Nothing Then
					_IsOrdered_W = TearOff.IsOrdered
				End If
				Return _IsOrdered_W
			End Get
		End Property

		Public ReadOnly Property IsReceived() As AggregateParameter 
			Get
				If _IsReceived_W Is Nothing Then
					_IsReceived_W = TearOff.IsReceived
				End If
				Return _IsReceived_W
			End Get
		End Property

		Public ReadOnly Property IsInstalled() As AggregateParameter 
			Get
				If _IsInstalled_W Is Nothing Then
					_IsInstalled_W = TearOff.IsInstalled
				End If
				Return _IsInstalled_W
			End Get
		End Property

		Public ReadOnly Property Phase() As AggregateParameter 
			Get
				If _Phase_W Is Nothing Then
					_Phase_W = TearOff.Phase
				End If
				Return _Phase_W
			End Get
		End Property

		''' <summary>
		''' Width, Height, Depth and Weight follow the pattern with no shared computation; each
		''' getter reads exactly one member from TearOff.
		''' </summary>
		Public ReadOnly Property Width() As AggregateParameter 
			Get
				If _Width_W Is Nothing Then
					_Width_W = TearOff.Width
				End If
				Return _Width_W
			End Get
		End Property

		Public ReadOnly Property Height() As AggregateParameter 
			Get
				If _Height_W Is Nothing Then
					_Height_W = TearOff.Height
				End If
				Return _Height_W
			End Get
		End Property

		Public ReadOnly Property Depth() As AggregateParameter 
			Get
				If _Depth_W Is Nothing Then
					_Depth_W = TearOff.Depth
				End If
				Return _Depth_W
			End Get
		End Property

		Public ReadOnly Property Weight() As AggregateParameter 
			Get
				If _Weight_W Is Nothing Then
					_Weight_W = TearOff.Weight
				End If
				Return _Weight_W
			End Get
		End Property

		''' <summary>
		''' ProductUnitPrice is distinct from UnitPrice and UnitPriceBase; the three getters read
		''' three different TearOff members and fill three different backing fields.
		''' </summary>
		Public ReadOnly Property ProductUnitPrice() As AggregateParameter 
			Get
				If _ProductUnitPrice_W Is Nothing Then
					_ProductUnitPrice_W = TearOff.ProductUnitPrice
				End If
				Return _ProductUnitPrice_W
			End Get
		End Property

		Public ReadOnly Property ItemMFGNumber() As AggregateParameter 
			Get
				If _ItemMFGNumber_W Is Nothing Then
					_ItemMFGNumber_W = TearOff.ItemMFGNumber
				End If
				Return _ItemMFGNumber_W
			End Get
		End Property

		Public ReadOnly Property ItemSupplier() As AggregateParameter 
			Get
				If _ItemSupplier_W Is Nothing Then
					_ItemSupplier_W = TearOff.ItemSupplier
				End If
				Return _ItemSupplier_W
			End Get
		End Property

		Public ReadOnly Property ItemMFGName() As AggregateParameter 
			Get
				If _ItemMFGName_W Is Nothing Then
					_ItemMFGName_W = TearOff.ItemMFGName
				End If
				Return _ItemMFGName_W
			End Get
		End Property

		Public ReadOnly Property ItemImage() As AggregateParameter 
			Get
				If _ItemImage_W Is Nothing Then
					_ItemImage_W = TearOff.ItemImage
				End If
				Return _ItemImage_W
			End Get
		End Property

		Public ReadOnly Property ProductUrl() As AggregateParameter 
			Get
				If _ProductUrl_W Is Nothing Then
					_ProductUrl_W = TearOff.ProductUrl
				End If
				Return _ProductUrl_W
			End Get
		End Property

		Public ReadOnly Property UnitType() As AggregateParameter 
			Get
				If _UnitType_W Is Nothing Then
					_UnitType_W = TearOff.UnitType
				End If
				Return _UnitType_W
			End Get
		End Property

		Public ReadOnly Property IsTaxSellPrice() As AggregateParameter 
			Get
				If _IsTaxSellPrice_W Is Nothing Then
					_IsTaxSellPrice_W = TearOff.IsTaxSellPrice
				End If
				Return _IsTaxSellPrice_W
			End Get
		End Property

		''' <summary>
		''' QBId is used as named; it is fetched and cached exactly like the other columns.
		''' </summary>
		Public ReadOnly Property QBId() As AggregateParameter 
			Get
				If _QBId_W Is Nothing Then
					_QBId_W = TearOff.QBId
				End If
				Return _QBId_W
			End Get
		End Property

		Public ReadOnly Property ProdSerial() As AggregateParameter 
			Get
				If _ProdSerial_W Is Nothing Then
					_ProdSerial_W = TearOff.ProdSerial
				End If
				Return _ProdSerial_W
			End Get
		End Property

		Public ReadOnly Property IsOption() As AggregateParameter 
			Get
				If _IsOption_W Is Nothing Then
					_IsOption_W = TearOff.IsOption
				End If
				Return _IsOption_W
			End Get
		End Property

		Public ReadOnly Property ItemShipping() As AggregateParameter 
			Get
				If _ItemShipping_W Is Nothing Then
					_ItemShipping_W = TearOff.ItemShipping
				End If
				Return _ItemShipping_W
			End Get
		End Property

		''' <summary>
		''' RentTerm and RentUnit are separate parameters; this clause does not combine them into
		''' any single value.
		''' </summary>
		Public ReadOnly Property RentTerm() As AggregateParameter 
			Get
				If _RentTerm_W Is Nothing Then
					_RentTerm_W = TearOff.RentTerm
				End If
				Return _RentTerm_W
			End Get
		End Property

		Public ReadOnly Property RentUnit() As AggregateParameter 
			Get
				If _RentUnit_W Is Nothing Then
					_RentUnit_W = TearOff.RentUnit
				End If
				Return _RentUnit_W
			End Get
		End Property

		Public ReadOnly Property IsPriceLevel() As AggregateParameter 
			Get
				If _IsPriceLevel_W Is Nothing Then
					_IsPriceLevel_W = TearOff.IsPriceLevel
				End If
				Return _IsPriceLevel_W
			End Get
		End Property

		''' <summary>
		''' The four ItemRent rate properties below are separate columns; no rate is computed from
		''' another here, each is a straight cached read from TearOff.
		''' </summary>
		Public ReadOnly Property ItemRentDyRate() As AggregateParameter 
			Get
				If _ItemRentDyRate_W Is Nothing Then
					_ItemRentDyRate_W = TearOff.ItemRentDyRate
				End If
				Return _ItemRentDyRate_W
			End Get
		End Property

		Public ReadOnly Property ItemRentWkRate() As AggregateParameter 
			Get
				If _ItemRentWkRate_W Is Nothing Then
					_ItemRentWkRate_W = TearOff.ItemRentWkRate
				End If
				Return _ItemRentWkRate_W
			End Get
		End Property

		Public ReadOnly Property ItemRentMoRate() As AggregateParameter 
			Get
				If _ItemRentMoRate_W Is Nothing Then
					_ItemRentMoRate_W = TearOff.ItemRentMoRate
				End If
				Return _ItemRentMoRate_W
			End Get
		End Property

		Public ReadOnly Property ItemRentYrRate() As AggregateParameter 
			Get
				If _ItemRentYrRate_W Is Nothing Then
					_ItemRentYrRate_W = TearOff.ItemRentYrRate
				End If
				Return _ItemRentYrRate_W
			End Get
		End Property

		Public ReadOnly Property UnitPriceBase() As AggregateParameter 
			Get
				If _UnitPriceBase_W Is Nothing Then
					_UnitPriceBase_W = TearOff.UnitPriceBase
				End If
				Return _UnitPriceBase_W
			End Get
		End Property

		''' <summary>
		''' IsInvoiceNow and IsInvoiced, like the ordering flags above, are unrelated as far as this
		''' clause is concerned; each getter caches only its own parameter.
		''' </summary>
		Public ReadOnly Property IsInvoiceNow() As AggregateParameter 
			Get
				If _IsInvoiceNow_W Is Nothing Then
					_IsInvoiceNow_W = TearOff.IsInvoiceNow
				End If
				Return _IsInvoiceNow_W
			End Get
		End Property

		Public ReadOnly Property IsInvoiced() As AggregateParameter 
			Get
				If _IsInvoiced_W Is Nothing Then
					_IsInvoiced_W = TearOff.IsInvoiced
				End If
				Return _IsInvoiced_W
			End Get
		End Property

		Public ReadOnly Property SystemNameCode() As AggregateParameter 
			Get
				If _SystemNameCode_W Is Nothing Then
					_SystemNameCode_W = TearOff.SystemNameCode
				End If
				Return _SystemNameCode_W
			End Get
		End Property

		Public ReadOnly Property SystemPrintPos() As AggregateParameter 
			Get
				If _SystemPrintPos_W Is Nothing Then
					_SystemPrintPos_W = TearOff.SystemPrintPos
				End If
				Return _SystemPrintPos_W
			End Get
		End Property

		''' <summary>
		''' ItemPhase4 through ItemPhase10 are written out one property per number, with no loop or
		''' index behind them; a parameter for another number would need its own property and
		''' backing field.
		''' </summary>
		Public ReadOnly Property ItemPhase4() As AggregateParameter 
			Get
				If _ItemPhase4_W Is Nothing Then
					_ItemPhase4_W = TearOff.ItemPhase4
				End If
				Return _ItemPhase4_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase5() As AggregateParameter 
			Get
				If _ItemPhase5_W Is Nothing Then
					_ItemPhase5_W = TearOff.ItemPhase5
				End If
				Return _ItemPhase5_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase6() As AggregateParameter 
			Get
				If _ItemPhase6_W Is Nothing Then
					_ItemPhase6_W = TearOff.ItemPhase6
				End If
				Return _ItemPhase6_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase7() As AggregateParameter 
			Get
				If _ItemPhase7_W Is Nothing Then
					_ItemPhase7_W = TearOff.ItemPhase7
				End If
				Return _ItemPhase7_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase8() As AggregateParameter 
			Get
				If _ItemPhase8_W Is Nothing Then
					_ItemPhase8_W = TearOff.ItemPhase8
				End If
				Return _ItemPhase8_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase9() As AggregateParameter 
			Get
				If _ItemPhase9_W Is Nothing Then
					_ItemPhase9_W = TearOff.ItemPhase9
				End If
				Return _ItemPhase9_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase10() As AggregateParameter 
			Get
				If _ItemPhase10_W Is Nothing Then
					_ItemPhase10_W = TearOff.ItemPhase10
				End If
				Return _ItemPhase10_W
			End Get
		End Property

		''' <summary>
		''' The Hr series repeats the numbered phases with its own backing fields, so ItemPhase4Hr
		''' and ItemPhase4 never share a cached object.
		''' </summary>
		Public ReadOnly Property ItemPhase4Hr() As AggregateParameter 
			Get
				If _ItemPhase4Hr_W Is Nothing Then
					_ItemPhase4Hr_W = TearOff.ItemPhase4Hr
				End If
				Return _ItemPhase4Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase5Hr() As AggregateParameter 
			Get
				If _ItemPhase5Hr_W Is Nothing Then
					_ItemPhase5Hr_W = TearOff.ItemPhase5Hr
				End If
				Return _ItemPhase5Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase6Hr() As AggregateParameter 
			Get
				If _ItemPhase6Hr_W Is Nothing Then
					_ItemPhase6Hr_W = TearOff.ItemPhase6Hr
				End If
				Return _ItemPhase6Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase7Hr() As AggregateParameter 
			Get
				If _ItemPhase7Hr_W Is Nothing Then
					_ItemPhase7Hr_W = TearOff.ItemPhase7Hr
				End If
				Return _ItemPhase7Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase8Hr() As AggregateParameter 
			Get
				If _ItemPhase8Hr_W Is Nothing Then
					_ItemPhase8Hr_W = TearOff.ItemPhase8Hr
				End If
				Return _ItemPhase8Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase9Hr() As AggregateParameter 
			Get
				If _ItemPhase9Hr_W Is Nothing Then
					_ItemPhase9Hr_W = TearOff.ItemPhase9Hr
				End If
				Return _ItemPhase9Hr_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase10Hr() As AggregateParameter 
			Get
				If _ItemPhase10Hr_W Is Nothing Then
					_ItemPhase10Hr_W = TearOff.ItemPhase10Hr
				End If
				Return _ItemPhase10Hr_W
			End Get
		End Property

		''' <summary>
		''' The Rt series is a third independent set over the same phase numbers, fetched lazily in
		''' the same way.
		''' </summary>
		Public ReadOnly Property ItemPhase4Rt() As AggregateParameter 
			Get
				If _ItemPhase4Rt_W Is Nothing Then
					_ItemPhase4Rt_W = TearOff.ItemPhase4Rt
				End If
				Return _ItemPhase4Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase5Rt() As AggregateParameter 
			Get
				If _ItemPhase5Rt_W Is Nothing Then
					_ItemPhase5Rt_W = TearOff.ItemPhase5Rt
				End If
				Return _ItemPhase5Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase6Rt() As AggregateParameter 
			Get
				If _ItemPhase6Rt_W Is Nothing Then
					_ItemPhase6Rt_W = TearOff.ItemPhase6Rt
				End If
				Return _ItemPhase6Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase7Rt() As AggregateParameter 
			Get
				If _ItemPhase7Rt_W Is Nothing Then
					_ItemPhase7Rt_W = TearOff.ItemPhase7Rt
				End If
				Return _ItemPhase7Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase8Rt() As AggregateParameter 
			Get
				If _ItemPhase8Rt_W Is Nothing Then
					_ItemPhase8Rt_W = TearOff.ItemPhase8Rt
				End If
				Return _ItemPhase8Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase9Rt() As AggregateParameter 
			Get
				If _ItemPhase9Rt_W Is Nothing Then
					_ItemPhase9Rt_W = TearOff.ItemPhase9Rt
				End If
				Return _ItemPhase9Rt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase10Rt() As AggregateParameter 
			Get
				If _ItemPhase10Rt_W Is Nothing Then
					_ItemPhase10Rt_W = TearOff.ItemPhase10Rt
				End If
				Return _ItemPhase10Rt_W
			End Get
		End Property

		''' <summary>
		''' The CostRt series is a fourth set; reading ItemPhase4CostRt does not create or touch the
		''' ItemPhase4Rt parameter.
		''' </summary>
		Public ReadOnly Property ItemPhase4CostRt() As AggregateParameter 
			Get
				If _ItemPhase4CostRt_W Is Nothing Then
					_ItemPhase4CostRt_W = TearOff.ItemPhase4CostRt
				End If
				Return _ItemPhase4CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase5CostRt() As AggregateParameter 
			Get
				If _ItemPhase5CostRt_W Is Nothing Then
					_ItemPhase5CostRt_W = TearOff.ItemPhase5CostRt
				End If
				Return _ItemPhase5CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase6CostRt() As AggregateParameter 
			Get
				If _ItemPhase6CostRt_W Is Nothing Then
					_ItemPhase6CostRt_W = TearOff.ItemPhase6CostRt
				End If
				Return _ItemPhase6CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase7CostRt() As AggregateParameter 
			Get
				If _ItemPhase7CostRt_W Is Nothing Then
					_ItemPhase7CostRt_W = TearOff.ItemPhase7CostRt
				End If
				Return _ItemPhase7CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase8CostRt() As AggregateParameter 
			Get
				If _ItemPhase8CostRt_W Is Nothing Then
					_ItemPhase8CostRt_W = TearOff.ItemPhase8CostRt
				End If
				Return _ItemPhase8CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase9CostRt() As AggregateParameter 
			Get
				If _ItemPhase9CostRt_W Is Nothing Then
					_ItemPhase9CostRt_W = TearOff.ItemPhase9CostRt
				End If
				Return _ItemPhase9CostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemPhase10CostRt() As AggregateParameter 
			Get
				If _ItemPhase10CostRt_W Is Nothing Then
					_ItemPhase10CostRt_W = TearOff.ItemPhase10CostRt
				End If
				Return _ItemPhase10CostRt_W
			End Get
		End Property

		''' <summary>
		''' The lowercase w in Prewire here, beside PreWire elsewhere, has no effect on binding,
		''' because Visual Basic identifiers ignore case; TearOff's member is resolved by name
		''' regardless of casing.
		''' </summary>
		Public ReadOnly Property ItemPrewireCostRt() As AggregateParameter 
			Get
				If _ItemPrewireCostRt_W Is Nothing Then
					_ItemPrewireCostRt_W = TearOff.ItemPrewireCostRt
				End If
				Return _ItemPrewireCostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemTrimCostRt() As AggregateParameter 
			Get
				If _ItemTrimCostRt_W Is Nothing Then
					_ItemTrimCostRt_W = TearOff.ItemTrimCostRt
				End If
				Return _ItemTrimCostRt_W
			End Get
		End Property

		Public ReadOnly Property ItemFinishCostRt() As AggregateParameter 
			Get
				If _ItemFinishCostRt_W Is Nothing Then
					_ItemFinishCostRt_W = TearOff.ItemFinishCostRt
				End If
				Return _ItemFinishCostRt_W
			End Get
		End Property

		''' <summary>
		''' TotalLabor is not summed from the labor columns above; this clause fetches it from
		''' TearOff like every other column and does no arithmetic.
		''' </summary>
		Public ReadOnly Property TotalLabor() As AggregateParameter 
			Get
				If _TotalLabor_W Is Nothing Then
					_TotalLabor_W = TearOff.TotalLabor
				End If
				Return _TotalLabor_W
			End Get
		End Property

		''' <summary>
		''' ItemCableCost, ItemProgramCost and ItemInstallCost each pair with a column above by name
		''' only; their parameters are cached separately from ItemCable, ItemProgram and
		''' ItemInstall.
		''' </summary>
		Public ReadOnly Property ItemCableCost() As AggregateParameter 
			Get
				If _ItemCableCost_W Is Nothing Then
					_ItemCableCost_W = TearOff.ItemCableCost
				End If
				Return _ItemCableCost_W
			End Get
		End Property

		Public ReadOnly Property ItemProgramCost() As AggregateParameter 
			Get
				If _ItemProgramCost_W Is Nothing Then
					_ItemProgramCost_W = TearOff.ItemProgramCost
				End If
				Return _ItemProgramCost_W
			End Get
		End Property

		Public ReadOnly Property ItemInstallCost() As AggregateParameter 
			Get
				If _ItemInstallCost_W Is Nothing Then
					_ItemInstallCost_W = TearOff.ItemInstallCost
				End If
				Return _ItemInstallCost_W
			End Get
		End Property

		''' <summary>
		''' The cache lives as long as this clause instance, so creating a new AggregateClause
		''' starts every column uncached again, with a fresh tear-off on first use.
		''' </summary>
		Public ReadOnly Property IsAllocated() As AggregateParameter 
			Get
				If _IsAllocated_W Is Nothing Then
					_IsAllocated_W = TearOff.IsAllocated
				End If
				Return _IsAllocated_W
			End Get
		End Property


    End Class

End Class
End Namespace
