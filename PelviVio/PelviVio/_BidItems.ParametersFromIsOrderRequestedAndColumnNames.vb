' Describes, for the bid-item entity built on dOOdads' SqlClientEntity, how each column is named
' and typed for SQL Server. The nested Parameters class hands out SqlParameter objects for
' seventeen columns, with names, types and sizes fixed here and values left for callers to set.
' ColumnNames holds one string constant per column, and the same strings serve as the keys and
' values of the table that ToPropertyName builds. ToPropertyName fills that shared table on its
' first call under a lock, then only reads it, so callers need no set-up step before using it.
' Each column name maps to itself except "isHide", which maps to "IsHide".
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity
		
	#Region "Parameters"
	Protected Partial Class Parameters 
		
		''' <summary>
		''' Each getter builds a new SqlParameter on every read and never caches one, so two
		''' commands can each take their own copy. A single SqlParameter instance cannot sit in two
		''' SqlParameterCollections at once. The parameter name is the column name with "@"
		''' prefixed. For Bit the size of 0 is not a limit, because the provider takes the size from
		''' the fixed-length type.
		''' </summary>
		Public Shared ReadOnly Property IsOrderRequested As SqlParameter
			Get
				' Only the name, type and size are set here, so the Value stays unset until the
				' caller assigns it before the command runs.
				Return New SqlParameter("@IsOrderRequested", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsOrderApproved As SqlParameter
			Get
				Return New SqlParameter("@IsOrderApproved", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property JobLineStatus As SqlParameter
			Get
				' This is the only parameter in the class with a two-character limit, so a status
				' written here must fit in two VarChar (non-Unicode) characters.
				Return New SqlParameter("@JobLineStatus", SqlDbType.VarChar, 2)
			End Get
		End Property

		Public Shared ReadOnly Property AllocatedQty As SqlParameter
			Get
				' SqlDbType.Float is SQL Server's 8-byte float, which a .NET Double holds, so the
				' quantity parameters carry fractional amounts, not only whole units.
				Return New SqlParameter("@AllocatedQty", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property ShippedQty As SqlParameter
			Get
				Return New SqlParameter("@ShippedQty", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property InstalledQty As SqlParameter
			Get
				Return New SqlParameter("@InstalledQty", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferSource As SqlParameter
			Get
				' NVarChar is the Unicode string type, so this 25 counts characters, not bytes.
				' The destination parameter below uses the same type and size.
				Return New SqlParameter("@TransferSource", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property TransferDestination As SqlParameter
			Get
				Return New SqlParameter("@TransferDestination", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property TransferSendDate As SqlParameter
			Get
				' The DateTime type fixes its own storage size, so 0 is passed again. A .NET
				' DateTime value can be given directly.
				Return New SqlParameter("@TransferSendDate", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferSendUserID As SqlParameter
			Get
				' Int is a 32-bit integer, so the user id assigned here must fit in an Int32.
				Return New SqlParameter("@TransferSendUserID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferSendQty As SqlParameter
			Get
				Return New SqlParameter("@TransferSendQty", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferReceiveDate As SqlParameter
			Get
				Return New SqlParameter("@TransferReceiveDate", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferReceiveUserID As SqlParameter
			Get
				Return New SqlParameter("@TransferReceiveUserID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TransferReceiveQty As SqlParameter
			Get
				Return New SqlParameter("@TransferReceiveQty", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property AssetToken As SqlParameter
			Get
				' UniqueIdentifier takes a System.Guid value, and its fixed 16-byte size is why 0
				' is passed.
				Return New SqlParameter("@AssetToken", SqlDbType.UniqueIdentifier, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsAsset As SqlParameter
			Get
				' Bit parameters such as this one take a Boolean value, which SQL Server stores as
				' 0 or 1.
				Return New SqlParameter("@IsAsset", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property ShipTo As SqlParameter
			Get
				' VarChar is non-Unicode, unlike the NVarChar transfer parameters, although all
				' three have a limit of 25.
				Return New SqlParameter("@ShipTo", SqlDbType.VarChar, 25)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Gives the exact column names, for use wherever code indexes a row by name and as the keys of
	''' ToPropertyName's table. Because these are Const, other code compiled against them gets the
	''' strings built in, so a renamed column means changing the constant here.
	''' </summary>
	Public class ColumnNames
		
		''' <summary>
		''' Most constants have a value equal to their own name, and that is why the table below
		''' maps almost every key to itself.
		''' </summary>
		Public Const BidItemId As String = "BidItemId"
		Public Const BidId As String = "BidId"
		Public Const Counter As String = "Counter"
		Public Const Quantity As String = "Quantity"
		Public Const ProductModel As String = "ProductModel"
		Public Const Note As String = "Note"
		Public Const RoomPrintPos As String = "RoomPrintPos"
		Public Const RoomName As String = "RoomName"
		Public Const UnitPrice As String = "UnitPrice"
		Public Const TotalPrice As String = "TotalPrice"
		Public Const Description As String = "Description"
		Public Const Taxable As String = "Taxable"
		Public Const Linked As String = "Linked"
		Public Const ItemPreWire As String = "ItemPreWire"
		Public Const ItemTrim As String = "ItemTrim"
		Public Const ItemFinish As String = "ItemFinish"
		Public Const ItemPreWireHr As String = "ItemPreWireHr"
		Public Const ItemTrimHr As String = "ItemTrimHr"
		Public Const ItemFinishHr As String = "ItemFinishHr"
		Public Const ItemPreWireRt As String = "ItemPreWireRt"
		Public Const ItemTrimRt As String = "ItemTrimRt"
		Public Const ItemFinishRt As String = "ItemFinishRt"
		Public Const TaxableLabor As String = "TaxableLabor"
		''' <summary>
		''' This is the only constant whose value differs in case from its name. The value is
		''' "isHide" with a lowercase i, and ToPropertyName maps that key to "IsHide".
		''' </summary>
		Public Const IsHide As String = "isHide"
		Public Const Features As String = "Features"
		Public Const ItemCable As String = "ItemCable"
		Public Const ItemProgram As String = "ItemProgram"
		Public Const ItemInstall As String = "ItemInstall"
		Public Const IsOrderNow As String = "IsOrderNow"
		Public Const IsOrdered As String = "IsOrdered"
		Public Const IsReceived As String = "IsReceived"
		Public Const IsInstalled As String = "IsInstalled"
		Public Const Phase As String = "Phase"
		Public Const Width As String = "Width"
		Public Const Height As String = "Height"
		Public Const Depth As String = "Depth"
		Public Const Weight As String = "Weight"
		Public Const ProductUnitPrice As String = "ProductUnitPrice"
		Public Const ItemMFGNumber As String = "ItemMFGNumber"
		Public Const ItemSupplier As String = "ItemSupplier"
		Public Const ItemMFGName As String = "ItemMFGName"
		Public Const ItemImage As String = "ItemImage"
		Public Const ProductUrl As String = "ProductUrl"
		Public Const UnitType As String = "UnitType"
		Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
		''' <summary>
		''' The constants keep the column spelling exactly, including case such as QBId here and
		''' QBtype further down. Lookups in ToPropertyName are case-sensitive, so a caller must pass
		''' these exact strings.
		''' </summary>
		Public Const QBId As String = "QBId"
		Public Const ProdSerial As String = "ProdSerial"
		Public Const IsOption As String = "IsOption"
		Public Const ItemShipping As String = "ItemShipping"
		Public Const RentTerm As String = "RentTerm"
		Public Const RentUnit As String = "RentUnit"
		Public Const IsPriceLevel As String = "IsPriceLevel"
		Public Const ItemRentDyRate As String = "ItemRentDyRate"
		Public Const ItemRentWkRate As String = "ItemRentWkRate"
		Public Const ItemRentMoRate As String = "ItemRentMoRate"
		Public Const ItemRentYrRate As String = "ItemRentYrRate"
		Public Const UnitPriceBase As String = "UnitPriceBase"
		Public Const IsInvoiceNow As String = "IsInvoiceNow"
		Public Const IsInvoiced As String = "IsInvoiced"
		Public Const SystemNameCode As String = "SystemNameCode"
		Public Const SystemPrintPos As String = "SystemPrintPos"
		Public Const ItemPhase4 As String = "ItemPhase4"
		Public Const ItemPhase5 As String = "ItemPhase5"
		Public Const ItemPhase6 As String = "ItemPhase6"
		Public Const ItemPhase7 As String = "ItemPhase7"
		Public Const ItemPhase8 As String = "ItemPhase8"
		Public Const ItemPhase9 As String = "ItemPhase9"
		Public Const ItemPhase10 As String = "ItemPhase10"
		Public Const ItemPhase4Hr As String = "ItemPhase4Hr"
		Public Const ItemPhase5Hr As String = "ItemPhase5Hr"
		Public Const ItemPhase6Hr As String = "ItemPhase6Hr"
		Public Const ItemPhase7Hr As String = "ItemPhase7Hr"
		Public Const ItemPhase8Hr As String = "ItemPhase8Hr"
		Public Const ItemPhase9Hr As String = "ItemPhase9Hr"
		Public Const ItemPhase10Hr As String = "ItemPhase10Hr"
		Public Const ItemPhase4Rt As String = "ItemPhase4Rt"
		Public Const ItemPhase5Rt As String = "ItemPhase5Rt"
		Public Const ItemPhase6Rt As String = "ItemPhase6Rt"
		Public Const ItemPhase7Rt As String = "ItemPhase7Rt"
		Public Const ItemPhase8Rt As String = "ItemPhase8Rt"
		Public Const ItemPhase9Rt As String = "ItemPhase9Rt"
		Public Const ItemPhase10Rt As String = "ItemPhase10Rt"
		Public Const ItemPhase4CostRt As String = "ItemPhase4CostRt"
		Public Const ItemPhase5CostRt As String = "ItemPhase5CostRt"
		Public Const ItemPhase6CostRt As String = "ItemPhase6CostRt"
		Public Const ItemPhase7CostRt As String = "ItemPhase7CostRt"
		Public Const ItemPhase8CostRt As String = "ItemPhase8CostRt"
		Public Const ItemPhase9CostRt As String = "ItemPhase9CostRt"
		Public Const ItemPhase10CostRt As String = "ItemPhase10CostRt"
		Public Const ItemPrewireCostRt As String = "ItemPrewireCostRt"
		Public Const ItemTrimCostRt As String = "ItemTrimCostRt"
		Public Const ItemFinishCostRt As String = "ItemFinishCostRt"
		Public Const TotalLabor As String = "TotalLabor"
		Public Const ItemCableCost As String = "ItemCableCost"
		Public Const ItemProgramCost As String = "ItemProgramCost"
		Public Const ItemInstallCost As String = "ItemInstallCost"
		Public Const IsAllocated As String = "IsAllocated"
		Public Const IsExRate As String = "IsExRate"
		Public Const ProductUnitPriceBase As String = "ProductUnitPriceBase"
		Public Const ReceivedQty As String = "ReceivedQty"
		Public Const BackOrderQty As String = "BackOrderQty"
		Public Const LastUpdateUserId As String = "LastUpdateUserId"
		Public Const LastUpdateDateTime As String = "LastUpdateDateTime"
		''' <summary>
		''' Twenty pairs follow, from Asset01DE/Asset01Data to Asset20DE/Asset20Data. Each has its
		''' own constant and its own entry in ToPropertyName, so a twenty-first pair would need both
		''' added.
		''' </summary>
		Public Const Asset01DE As String = "Asset01DE"
		Public Const Asset01Data As String = "Asset01Data"
		Public Const Asset02DE As String = "Asset02DE"
		Public Const Asset02Data As String = "Asset02Data"
		Public Const Asset03DE As String = "Asset03DE"
		Public Const Asset03Data As String = "Asset03Data"
		Public Const Asset04DE As String = "Asset04DE"
		Public Const Asset04Data As String = "Asset04Data"
		Public Const Asset05DE As String = "Asset05DE"
		Public Const Asset05Data As String = "Asset05Data"
		Public Const Asset06DE As String = "Asset06DE"
		Public Const Asset06Data As String = "Asset06Data"
		Public Const Asset07DE As String = "Asset07DE"
		Public Const Asset07Data As String = "Asset07Data"
		Public Const Asset08DE As String = "Asset08DE"
		Public Const Asset08Data As String = "Asset08Data"
		Public Const Asset09DE As String = "Asset09DE"
		Public Const Asset09Data As String = "Asset09Data"
		Public Const Asset10DE As String = "Asset10DE"
		Public Const Asset10Data As String = "Asset10Data"
		Public Const Asset11DE As String = "Asset11DE"
		Public Const Asset11Data As String = "Asset11Data"
		Public Const Asset12DE As String = "Asset12DE"
		Public Const Asset12Data As String = "Asset12Data"
		Public Const Asset13DE As String = "Asset13DE"
		Public Const Asset13Data As String = "Asset13Data"
		Public Const Asset14DE As String = "Asset14DE"
		Public Const Asset14Data As String = "Asset14Data"
		Public Const Asset15DE As String = "Asset15DE"
		Public Const Asset15Data As String = "Asset15Data"
		Public Const Asset16DE As String = "Asset16DE"
		Public Const Asset16Data As String = "Asset16Data"
		Public Const Asset17DE As String = "Asset17DE"
		Public Const Asset17Data As String = "Asset17Data"
		Public Const Asset18DE As String = "Asset18DE"
		Public Const Asset18Data As String = "Asset18Data"
		Public Const Asset19DE As String = "Asset19DE"
		Public Const Asset19Data As String = "Asset19Data"
		Public Const Asset20DE As String = "Asset20DE"
		Public Const Asset20Data As String = "Asset20Data"
		Public Const QBtype As String = "QBtype"
		Public Const MSRP As String = "MSRP"
		Public Const MAP As String = "MAP"
		''' <summary>
		''' The seventeen constants from here to ShipTo are the columns that the Parameters class
		''' also covers, and each one matches the parameter name there after its "@" prefix.
		''' </summary>
		Public Const IsOrderRequested As String = "IsOrderRequested"
		Public Const IsOrderApproved As String = "IsOrderApproved"
		Public Const JobLineStatus As String = "JobLineStatus"
		Public Const AllocatedQty As String = "AllocatedQty"
		Public Const ShippedQty As String = "ShippedQty"
		Public Const InstalledQty As String = "InstalledQty"
		Public Const TransferSource As String = "TransferSource"
		Public Const TransferDestination As String = "TransferDestination"
		Public Const TransferSendDate As String = "TransferSendDate"
		Public Const TransferSendUserID As String = "TransferSendUserID"
		Public Const TransferSendQty As String = "TransferSendQty"
		Public Const TransferReceiveDate As String = "TransferReceiveDate"
		Public Const TransferReceiveUserID As String = "TransferReceiveUserID"
		Public Const TransferReceiveQty As String = "TransferReceiveQty"
		Public Const AssetToken As String = "AssetToken"
		Public Const IsAsset As String = "IsAsset"
		Public Const ShipTo As String = "ShipTo"


		''' <summary>
		''' Returns the property name for a column name. On the first call the whole table is built.
		''' Later calls find ht already set and skip to the lookup. For example,
		''' ToPropertyName("ShipTo") returns "ShipTo", and ToPropertyName("isHide") returns
		''' "IsHide". A name that is not a key, including "IsHide" with a capital I, returns
		''' Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock is taken on the ColumnNames Type object, so every caller in the process
			' shares one lock. That way, if two threads make the first call together, only one
			' builds the table while the other waits and then sees it already set. Every call
			' takes the lock for a moment, even once the table exists.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				' ht is assigned before the entries are added, but only code inside this lock
				' tests ht. Any caller that gets past the lock therefore finds the table
				' completely filled.
				ht = new Hashtable

				' The key uses the short, unqualified name of the constant, and the value uses the
				' fully qualified name of the same constant. This gives an identity mapping from
				' column name to property name. A new column needs its constant above and a line
				' like this one, or its lookup returns Nothing.
				ht(BidItemId) = _BidItems.ColumnNames.BidItemId
				ht(BidId) = _BidItems.ColumnNames.BidId
				ht(Counter) = _BidItems.ColumnNames.Counter
				ht(Quantity) = _BidItems.ColumnNames.Quantity
				ht(ProductModel) = _BidItems.ColumnNames.ProductModel
				ht(Note) = _BidItems.ColumnNames.Note
				ht(RoomPrintPos) = _BidItems.ColumnNames.RoomPrintPos
				ht(RoomName) = _BidItems.ColumnNames.RoomName
				ht(UnitPrice) = _BidItems.ColumnNames.UnitPrice
				ht(TotalPrice) = _BidItems.ColumnNames.TotalPrice
				ht(Description) = _BidItems.ColumnNames.Description
				ht(Taxable) = _BidItems.ColumnNames.Taxable
				ht(Linked) = _BidItems.ColumnNames.Linked
				ht(ItemPreWire) = _BidItems.ColumnNames.ItemPreWire
				ht(ItemTrim) = _BidItems.ColumnNames.ItemTrim
				ht(ItemFinish) = _BidItems.ColumnNames.ItemFinish
				ht(ItemPreWireHr) = _BidItems.ColumnNames.ItemPreWireHr
				ht(ItemTrimHr) = _BidItems.ColumnNames.ItemTrimHr
				ht(ItemFinishHr) = _BidItems.ColumnNames.ItemFinishHr
				ht(ItemPreWireRt) = _BidItems.ColumnNames.ItemPreWireRt
				ht(ItemTrimRt) = _BidItems.ColumnNames.ItemTrimRt
				ht(ItemFinishRt) = _BidItems.ColumnNames.ItemFinishRt
				ht(TaxableLabor) = _BidItems.ColumnNames.TaxableLabor
				' Here the key is the lowercase column string "isHide" and the value is the
				' literal "IsHide", so this one column gets a property name that differs from its
				' column name.
				ht(IsHide) = "IsHide"
				ht(Features) = _BidItems.ColumnNames.Features
				ht(ItemCable) = _BidItems.ColumnNames.ItemCable
				ht(ItemProgram) = _BidItems.ColumnNames.ItemProgram
				ht(ItemInstall) = _BidItems.ColumnNames.ItemInstall
				ht(IsOrderNow) = _BidItems.ColumnNames.IsOrderNow
				ht(IsOrdered) = _BidItems.ColumnNames.IsOrdered
				ht(IsReceived) = _BidItems.ColumnNames.IsReceived
				ht(IsInstalled) = _BidItems.ColumnNames.IsInstalled
				ht(Phase) = _BidItems.ColumnNames.Phase
				ht(Width) = _BidItems.ColumnNames.Width
				ht(Height) = _BidItems.ColumnNames.Height
				ht(Depth) = _BidItems.ColumnNames.Depth
				ht(Weight) = _BidItems.ColumnNames.Weight
				ht(ProductUnitPrice) = _BidItems.ColumnNames.ProductUnitPrice
				ht(ItemMFGNumber) = _BidItems.ColumnNames.ItemMFGNumber
				ht(ItemSupplier) = _BidItems.ColumnNames.ItemSupplier
				ht(ItemMFGName) = _BidItems.ColumnNames.ItemMFGName
				ht(ItemImage) = _BidItems.ColumnNames.ItemImage
				ht(ProductUrl) = _BidItems.ColumnNames.ProductUrl
				ht(UnitType) = _BidItems.ColumnNames.UnitType
				ht(IsTaxSellPrice) = _BidItems.ColumnNames.IsTaxSellPrice
				ht(QBId) = _BidItems.ColumnNames.QBId
				ht(ProdSerial) = _BidItems.ColumnNames.ProdSerial
				ht(IsOption) = _BidItems.ColumnNames.IsOption
				ht(ItemShipping) = _BidItems.ColumnNames.ItemShipping
				ht(RentTerm) = _BidItems.ColumnNames.RentTerm
				ht(RentUnit) = _BidItems.ColumnNames.RentUnit
				ht(IsPriceLevel) = _BidItems.ColumnNames.IsPriceLevel
				ht(ItemRentDyRate) = _BidItems.ColumnNames.ItemRentDyRate
				ht(ItemRentWkRate) = _BidItems.ColumnNames.ItemRentWkRate
				ht(ItemRentMoRate) = _BidItems.ColumnNames.ItemRentMoRate
				ht(ItemRentYrRate) = _BidItems.ColumnNames.ItemRentYrRate
				ht(UnitPriceBase) = _BidItems.ColumnNames.UnitPriceBase
				ht(IsInvoiceNow) = _BidItems.ColumnNames.IsInvoiceNow
				ht(IsInvoiced) = _BidItems.ColumnNames.IsInvoiced
				ht(SystemNameCode) = _BidItems.ColumnNames.SystemNameCode
				ht(SystemPrintPos) = _BidItems.ColumnNames.SystemPrintPos
				ht(ItemPhase4) = _BidItems.ColumnNames.ItemPhase4
				ht(ItemPhase5) = _BidItems.ColumnNames.ItemPhase5
				ht(ItemPhase6) = _BidItems.ColumnNames.ItemPhase6
				ht(ItemPhase7) = _BidItems.ColumnNames.ItemPhase7
				ht(ItemPhase8) = _BidItems.ColumnNames.ItemPhase8
				ht(ItemPhase9) = _BidItems.ColumnNames.ItemPhase9
				ht(ItemPhase10) = _BidItems.ColumnNames.ItemPhase10
				ht(ItemPhase4Hr) = _BidItems.ColumnNames.ItemPhase4Hr
				ht(ItemPhase5Hr) = _BidItems.ColumnNames.ItemPhase5Hr
				ht(ItemPhase6Hr) = _BidItems.ColumnNames.ItemPhase6Hr
				ht(ItemPhase7Hr) = _BidItems.ColumnNames.ItemPhase7Hr
				ht(ItemPhase8Hr) = _BidItems.ColumnNames.ItemPhase8Hr
				ht(ItemPhase9Hr) = _BidItems.ColumnNames.ItemPhase9Hr
				ht(ItemPhase10Hr) = _BidItems.ColumnNames.ItemPhase10Hr
				ht(ItemPhase4Rt) = _BidItems.ColumnNames.ItemPhase4Rt
				ht(ItemPhase5Rt) = _BidItems.ColumnNames.ItemPhase5Rt
				ht(ItemPhase6Rt) = _BidItems.ColumnNames.ItemPhase6Rt
				ht(ItemPhase7Rt) = _BidItems.ColumnNames.ItemPhase7Rt
				ht(ItemPhase8Rt) = _BidItems.ColumnNames.ItemPhase8Rt
				ht(ItemPhase9Rt) = _BidItems.ColumnNames.ItemPhase9Rt
				ht(ItemPhase10Rt) = _BidItems.ColumnNames.ItemPhase10Rt
				ht(ItemPhase4CostRt) = _BidItems.ColumnNames.ItemPhase4CostRt
				ht(ItemPhase5CostRt) = _BidItems.ColumnNames.ItemPhase5CostRt
				ht(ItemPhase6CostRt) = _BidItems.ColumnNames.ItemPhase6CostRt
				ht(ItemPhase7CostRt) = _BidItems.ColumnNames.ItemPhase7CostRt
				ht(ItemPhase8CostRt) = _BidItems.ColumnNames.ItemPhase8CostRt
				ht(ItemPhase9CostRt) = _BidItems.ColumnNames.ItemPhase9CostRt
				ht(ItemPhase10CostRt) = _BidItems.ColumnNames.ItemPhase10CostRt
				ht(ItemPrewireCostRt) = _BidItems.ColumnNames.ItemPrewireCostRt
				ht(ItemTrimCostRt) = _BidItems.ColumnNames.ItemTrimCostRt
				ht(ItemFinishCostRt) = _BidItems.ColumnNames.ItemFinishCostRt
				ht(TotalLabor) = _BidItems.ColumnNames.TotalLabor
				ht(ItemCableCost) = _BidItems.ColumnNames.ItemCableCost
				ht(ItemProgramCost) = _BidItems.ColumnNames.ItemProgramCost
				ht(ItemInstallCost) = _BidItems.ColumnNames.ItemInstallCost
				ht(IsAllocated) = _BidItems.ColumnNames.IsAllocated
				ht(IsExRate) = _BidItems.ColumnNames.IsExRate
				ht(ProductUnitPriceBase) = _BidItems.ColumnNames.ProductUnitPriceBase
				ht(ReceivedQty) = _BidItems.ColumnNames.ReceivedQty
				ht(BackOrderQty) = _BidItems.ColumnNames.BackOrderQty
				ht(LastUpdateUserId) = _BidItems.ColumnNames.LastUpdateUserId
				ht(LastUpdateDateTime) = _BidItems.ColumnNames.LastUpdateDateTime
				' Each asset pair takes two entries, one for the DE column and one for the Data
				' column, and both keep their column spelling exactly.
				ht(Asset01DE) = _BidItems.ColumnNames.Asset01DE
				ht(Asset01Data) = _BidItems.ColumnNames.Asset01Data
				ht(Asset02DE) = _BidItems.ColumnNames.Asset02DE
				ht(Asset02Data) = _BidItems.ColumnNames.Asset02Data
				ht(Asset03DE) = _BidItems.ColumnNames.Asset03DE
				ht(Asset03Data) = _BidItems.ColumnNames.Asset03Data
				ht(Asset04DE) = _BidItems.ColumnNames.Asset04DE
				ht(Asset04Data) = _BidItems.ColumnNames.Asset04Data
				ht(Asset05DE) = _BidItems.ColumnNames.Asset05DE
				ht(Asset05Data) = _BidItems.ColumnNames.Asset05Data
				ht(Asset06DE) = _BidItems.ColumnNames.Asset06DE
				ht(Asset06Data) = _BidItems.ColumnNames.Asset06Data
				ht(Asset07DE) = _BidItems.ColumnNames.Asset07DE
				ht(Asset07Data) = _BidItems.ColumnNames.Asset07Data
				ht(Asset08DE) = _BidItems.ColumnNames.Asset08DE
				ht(Asset08Data) = _BidItems.ColumnNames.Asset08Data
				ht(Asset09DE) = _BidItems.ColumnNames.Asset09DE
				ht(Asset09Data) = _BidItems.ColumnNames.Asset09Data
				ht(Asset10DE) = _BidItems.ColumnNames.Asset10DE
				ht(Asset10Data) = _BidItems.ColumnNames.Asset10Data
				ht(Asset11DE) = _BidItems.ColumnNames.Asset11DE
				ht(Asset11Data) = _BidItems.ColumnNames.Asset11Data
				ht(Asset12DE) = _BidItems.ColumnNames.Asset12DE
				ht(Asset12Data) = _BidItems.ColumnNames.Asset12Data
				ht(Asset13DE) = _BidItems.ColumnNames.Asset13DE
				ht(Asset13Data) = _BidItems.ColumnNames.Asset13Data
				ht(Asset14DE) = _BidItems.ColumnNames.Asset14DE
				ht(Asset14Data) = _BidItems.ColumnNames.Asset14Data
				ht(Asset15DE) = _BidItems.ColumnNames.Asset15DE
				ht(Asset15Data) = _BidItems.ColumnNames.Asset15Data
				ht(Asset16DE) = _BidItems.ColumnNames.Asset16DE
				ht(Asset16Data) = _BidItems.ColumnNames.Asset16Data
				ht(Asset17DE) = _BidItems.ColumnNames.Asset17DE
				ht(Asset17Data) = _BidItems.ColumnNames.Asset17Data
				ht(Asset18DE) = _BidItems.ColumnNames.Asset18DE
				ht(Asset18Data) = _BidItems.ColumnNames.Asset18Data
				ht(Asset19DE) = _BidItems.ColumnNames.Asset19DE
				ht(Asset19Data) = _BidItems.ColumnNames.Asset19Data
				ht(Asset20DE) = _BidItems.ColumnNames.Asset20DE
				ht(Asset20Data) = _BidItems.ColumnNames.Asset20Data
				ht(QBtype) = _BidItems.ColumnNames.QBtype
				ht(MSRP) = _BidItems.ColumnNames.MSRP
				ht(MAP) = _BidItems.ColumnNames.MAP
				' The entries from here to ShipTo cover the same seventeen columns as the
				' Parameters class, so a column added there and here needs a constant, a parameter
				' property and an entry in this table.
				ht(IsOrderRequested) = _BidItems.ColumnNames.IsOrderRequested
				ht(IsOrderApproved) = _BidItems.ColumnNames.IsOrderApproved
				ht(JobLineStatus) = _BidItems.ColumnNames.JobLineStatus
				ht(AllocatedQty) = _BidItems.ColumnNames.AllocatedQty
				ht(ShippedQty) = _BidItems.ColumnNames.ShippedQty
				ht(InstalledQty) = _BidItems.ColumnNames.InstalledQty
				ht(TransferSource) = _BidItems.ColumnNames.TransferSource
				ht(TransferDestination) = _BidItems.ColumnNames.TransferDestination
				ht(TransferSendDate) = _BidItems.ColumnNames.TransferSendDate
				ht(TransferSendUserID) = _BidItems.ColumnNames.TransferSendUserID
				ht(TransferSendQty) = _BidItems.ColumnNames.TransferSendQty
				ht(TransferReceiveDate) = _BidItems.ColumnNames.TransferReceiveDate
				ht(TransferReceiveUserID) = _BidItems.ColumnNames.TransferReceiveUserID
				ht(TransferReceiveQty) = _BidItems.ColumnNames.TransferReceiveQty
				ht(AssetToken) = _BidItems.ColumnNames.AssetToken
				ht(IsAsset) = _BidItems.ColumnNames.IsAsset
				ht(ShipTo) = _BidItems.ColumnNames.ShipTo

			End If
			End SyncLock

			' The lookup runs outside the lock. That is fine because the table is never written
			' again once the lock has been released after filling it, and a Hashtable lets many
			' readers read at the same time. When a key is missing the indexer returns Nothing,
			' and CStr then returns Nothing, so no exception is thrown.
			Return CStr(ht(columnName))

		End Function

		''' <summary>
		''' There is one table shared by all callers for the life of the process. It starts as
		''' Nothing and is filled by the first call to ToPropertyName. VB lets this field be
		''' declared below the function that uses it.
		''' </summary>
		Private Shared ht As Hashtable = Nothing

	End Class
	#End Region	

End Class
End Namespace
