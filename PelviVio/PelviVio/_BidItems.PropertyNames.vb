Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

#Region "Property Names"
    ''' <summary>
    ''' Each constant's value is the same text as its identifier, including case. These strings are
    ''' the keys that ToColumnName accepts.
    ''' </summary>
    Public Class PropertyNames

        ''' <summary>
        ''' A new column needs a constant here and a matching entry in the map below. If a string
        ''' form is wanted, it also needs an "s_" constant in StringPropertyNames. A constant
        ''' without a map entry makes ToColumnName return Nothing for it.
        ''' </summary>
        Public Const BidItemId As String = "BidItemId"
        ''' <summary>
        ''' Every constant here is also its own key in the table that ToColumnName builds, so no two
        ''' constants may share a value. The table is filled by indexer assignment, which replaces
        ''' an existing key instead of throwing as Hashtable.Add would. If BidId were ever given the
        ''' value "BidItemId", the later assignment would win, one property would quietly resolve to
        ''' the other's column, and nothing would report the clash.
        ''' </summary>
        Public Const BidId As String = "BidId"
        Public Const Counter As String = "Counter"
        Public Const Quantity As String = "Quantity"
        Public Const ProductModel As String = "ProductModel"
        Public Const Note As String = "Note"
        Public Const RoomPrintPos As String = "RoomPrintPos"
        Public Const RoomName As String = "RoomName"
        ''' <summary>
        ''' VB copies the value of a Public Const into each caller when that caller is compiled. If
        ''' this value changed and another assembly that uses PropertyNames.UnitPrice were not
        ''' rebuilt, that assembly would still pass the old text to ToColumnName. It would then find
        ''' no key and get Nothing back, even though both sides look correct in source.
        ''' </summary>
        Public Const UnitPrice As String = "UnitPrice"
        Public Const TotalPrice As String = "TotalPrice"
        Public Const Description As String = "Description"
        Public Const Taxable As String = "Taxable"
        Public Const Linked As String = "Linked"
        Public Const ItemPreWire As String = "ItemPreWire"
        Public Const ItemTrim As String = "ItemTrim"
        ''' <summary>
        ''' The trim names share one casing, so their suffixes compose. ItemTrim followed by "Hr",
        ''' "Rt" or "CostRt" gives ItemTrimHr, ItemTrimRt or ItemTrimCostRt, and each of those is a
        ''' key that maps to itself. The finish names behave the same way, so among the pre-wire,
        ''' trim and finish groups only the pre-wire cost name breaks the pattern.
        ''' </summary>
        Public Const ItemFinish As String = "ItemFinish"
        Public Const ItemPreWireHr As String = "ItemPreWireHr"
        Public Const ItemTrimHr As String = "ItemTrimHr"
        Public Const ItemFinishHr As String = "ItemFinishHr"
        Public Const ItemPreWireRt As String = "ItemPreWireRt"
        Public Const ItemTrimRt As String = "ItemTrimRt"
        Public Const ItemFinishRt As String = "ItemFinishRt"
        Public Const TaxableLabor As String = "TaxableLabor"
        ''' <summary>
        ''' The column for this property is spelled "isHide", not "IsHide". The map entry below uses
        ''' a literal for that reason.
        ''' </summary>
        Public Const IsHide As String = "IsHide"
        Public Const Features As String = "Features"
        ''' <summary>
        ''' ItemCable, ItemProgram and ItemInstall each have a counterpart further down, formed by
        ''' appending "Cost" (ItemCableCost, ItemProgramCost, ItemInstallCost). This is not the
        ''' "CostRt" suffix that the pre-wire, trim, finish and numbered phase names use. A name
        ''' built with the wrong suffix, such as "ItemCableCostRt", has no constant and no table
        ''' entry, so it returns Nothing.
        ''' </summary>
        Public Const ItemCable As String = "ItemCable"
        Public Const ItemProgram As String = "ItemProgram"
        Public Const ItemInstall As String = "ItemInstall"
        ''' <summary>
        ''' IsOrderNow and IsOrdered form a "Now"/"ed" pair, and IsInvoiceNow and IsInvoiced repeat
        ''' that pattern further down. Keys match only as whole strings, so the shared stem alone
        ''' finds nothing: ToColumnName("IsOrder") and ToColumnName("IsInvoice") both return
        ''' Nothing.
        ''' </summary>
        Public Const IsOrderNow As String = "IsOrderNow"
        Public Const IsOrdered As String = "IsOrdered"
        Public Const IsReceived As String = "IsReceived"
        Public Const IsInstalled As String = "IsInstalled"
        ''' <summary>
        ''' Phase stands apart from the numbered phase names. It has no number and no Hr, Rt or
        ''' CostRt companion among these constants, so a name such as "PhaseHr" or "Phase4" has no
        ''' entry and resolves to Nothing.
        ''' </summary>
        Public Const Phase As String = "Phase"
        Public Const Width As String = "Width"
        Public Const Height As String = "Height"
        Public Const Depth As String = "Depth"
        Public Const Weight As String = "Weight"
        ''' <summary>
        ''' Four price names nest inside one another: UnitPrice, UnitPriceBase, ProductUnitPrice and
        ''' ProductUnitPriceBase. Lookups match the whole string, never a prefix or suffix, so each
        ''' returns only its own column. ToColumnName("ProductUnitPrice") returns
        ''' "ProductUnitPrice", not "UnitPrice", even though it ends with that text.
        ''' </summary>
        Public Const ProductUnitPrice As String = "ProductUnitPrice"
        Public Const ItemMFGNumber As String = "ItemMFGNumber"
        Public Const ItemSupplier As String = "ItemSupplier"
        Public Const ItemMFGName As String = "ItemMFGName"
        Public Const ItemImage As String = "ItemImage"
        Public Const ProductUrl As String = "ProductUrl"
        Public Const UnitType As String = "UnitType"
        Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
        Public Const QBId As String = "QBId"
        Public Const ProdSerial As String = "ProdSerial"
        Public Const IsOption As String = "IsOption"
        Public Const ItemShipping As String = "ItemShipping"
        Public Const RentTerm As String = "RentTerm"
        Public Const RentUnit As String = "RentUnit"
        Public Const IsPriceLevel As String = "IsPriceLevel"
        ''' <summary>
        ''' The four rent rate names differ only in the two letters before "Rate": Dy, Wk, Mo and
        ''' Yr. Each pair has an upper-case first letter and a lower-case second letter. Because
        ''' keys are case-sensitive, ToColumnName("ItemRentDYRate") returns Nothing while
        ''' ToColumnName("ItemRentDyRate") returns "ItemRentDyRate".
        ''' </summary>
        Public Const ItemRentDyRate As String = "ItemRentDyRate"
        Public Const ItemRentWkRate As String = "ItemRentWkRate"
        Public Const ItemRentMoRate As String = "ItemRentMoRate"
        Public Const ItemRentYrRate As String = "ItemRentYrRate"
        Public Const UnitPriceBase As String = "UnitPriceBase"
        Public Const IsInvoiceNow As String = "IsInvoiceNow"
        Public Const IsInvoiced As String = "IsInvoiced"
        Public Const SystemNameCode As String = "SystemNameCode"
        Public Const SystemPrintPos As String = "SystemPrintPos"
        ''' <summary>
        ''' The numbered phase names run from 4 through 10, seven per group, and no ItemPhase1 to
        ''' ItemPhase3 appears among these constants. ToColumnName("ItemPhase3") therefore returns
        ''' Nothing, so a loop over phase numbers finds entries only for 4 to 10.
        ''' </summary>
        Public Const ItemPhase4 As String = "ItemPhase4"
        Public Const ItemPhase5 As String = "ItemPhase5"
        Public Const ItemPhase6 As String = "ItemPhase6"
        Public Const ItemPhase7 As String = "ItemPhase7"
        Public Const ItemPhase8 As String = "ItemPhase8"
        Public Const ItemPhase9 As String = "ItemPhase9"
        ''' <summary>
        ''' Phase numbers are not zero-padded. "ItemPhase" &amp; 10 gives "ItemPhase10", which is a
        ''' key, and "ItemPhase" &amp; 4 gives "ItemPhase4", also a key. The asset names further
        ''' down pad their numbers to two digits instead, so the same way of building a name does
        ''' not carry over to them.
        ''' </summary>
        Public Const ItemPhase10 As String = "ItemPhase10"
        ''' <summary>
        ''' In the Hr, Rt and CostRt groups the number comes before the suffix. The Hr name for
        ''' phase 7 is "ItemPhase7Hr", not "ItemPhaseHr7". For n from 4 to 10, "ItemPhase" &amp; n
        ''' &amp; "Hr" yields a key, while n = 11 yields "ItemPhase11Hr", which has none.
        ''' </summary>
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
        ''' <summary>
        ''' Each CostRt name pairs with the Rt name of the same phase. ItemPhase4Rt and
        ''' ItemPhase4CostRt are therefore two distinct keys mapping to two distinct columns, and a
        ''' lookup for one never returns the other.
        ''' </summary>
        Public Const ItemPhase4CostRt As String = "ItemPhase4CostRt"
        Public Const ItemPhase5CostRt As String = "ItemPhase5CostRt"
        Public Const ItemPhase6CostRt As String = "ItemPhase6CostRt"
        Public Const ItemPhase7CostRt As String = "ItemPhase7CostRt"
        Public Const ItemPhase8CostRt As String = "ItemPhase8CostRt"
        Public Const ItemPhase9CostRt As String = "ItemPhase9CostRt"
        Public Const ItemPhase10CostRt As String = "ItemPhase10CostRt"
        ''' <summary>
        ''' This name uses "Prewire", while ItemPreWire, ItemPreWireHr and ItemPreWireRt use
        ''' "PreWire". Hashtable string keys compare case-sensitively, so a name built from the
        ''' other PreWire names will not find this entry.
        ''' </summary>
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
        ''' <summary>
        ''' Most quantity names end in "Qty": ReceivedQty and BackOrderQty here, and AllocatedQty,
        ''' ShippedQty, InstalledQty, TransferSendQty and TransferReceiveQty below. Quantity itself
        ''' is spelled out in full. As a result, ToColumnName("Qty") and
        ''' ToColumnName("ReceivedQuantity") both return Nothing.
        ''' </summary>
        Public Const ReceivedQty As String = "ReceivedQty"
        Public Const BackOrderQty As String = "BackOrderQty"
        Public Const LastUpdateUserId As String = "LastUpdateUserId"
        Public Const LastUpdateDateTime As String = "LastUpdateDateTime"
        ''' <summary>
        ''' Asset names run from 01 to 20 with a two-digit number, and each number has a DE name and
        ''' a Data name, forty constants in all. A name built as "Asset" &amp; 1 &amp; "DE" gives
        ''' "Asset1DE", which has no entry. Producing "Asset01DE" needs the number formatted to two
        ''' digits, as (1).ToString("00") does.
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
        ''' <summary>
        ''' Asset20DE and Asset20Data end the numbered range. "Asset21DE" has no constant and no
        ''' table entry, so ToColumnName returns Nothing for it, as it does for "Asset00DE".
        ''' </summary>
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
        ''' <summary>
        ''' QBtype ends in a lower-case "t", unlike QBId. Lookups must use this exact spelling.
        ''' </summary>
        Public Const QBtype As String = "QBtype"
        ''' <summary>
        ''' MSRP and MAP are all upper-case and match case-sensitively. ToColumnName("MSRP") returns
        ''' "MSRP", but ToColumnName("Msrp") and ToColumnName("Map") both return Nothing.
        ''' </summary>
        Public Const MSRP As String = "MSRP"
        Public Const MAP As String = "MAP"
        Public Const IsOrderRequested As String = "IsOrderRequested"
        Public Const IsOrderApproved As String = "IsOrderApproved"
        Public Const JobLineStatus As String = "JobLineStatus"
        Public Const AllocatedQty As String = "AllocatedQty"
        Public Const ShippedQty As String = "ShippedQty"
        Public Const InstalledQty As String = "InstalledQty"
        ''' <summary>
        ''' The transfer names are TransferSource and TransferDestination plus two parallel sets,
        ''' Send and Receive, each with a Date, a UserID and a Qty name. "TransferReceive" &amp;
        ''' "Qty" gives "TransferReceiveQty", which is a key, while "TransferReceived" &amp; "Qty"
        ''' is not.
        ''' </summary>
        Public Const TransferSource As String = "TransferSource"
        Public Const TransferDestination As String = "TransferDestination"
        Public Const TransferSendDate As String = "TransferSendDate"
        ''' <summary>
        ''' TransferSendUserID and TransferReceiveUserID end in "ID", while LastUpdateUserId ends in
        ''' "Id". The keys are case-sensitive, so each must be written as declared.
        ''' </summary>
        Public Const TransferSendUserID As String = "TransferSendUserID"
        Public Const TransferSendQty As String = "TransferSendQty"
        Public Const TransferReceiveDate As String = "TransferReceiveDate"
        Public Const TransferReceiveUserID As String = "TransferReceiveUserID"
        Public Const TransferReceiveQty As String = "TransferReceiveQty"
        ''' <summary>
        ''' AssetToken and IsAsset are keys of their own, separate from the numbered Asset01DE to
        ''' Asset20Data names. A lookup for "Asset" alone matches none of them and returns Nothing.
        ''' </summary>
        Public Const AssetToken As String = "AssetToken"
        Public Const IsAsset As String = "IsAsset"
        ''' <summary>
        ''' ShipTo is the last constant here and also the last key added in ToColumnName. The two
        ''' lists are kept in the same order, though lookups do not depend on that order. A constant
        ''' appended after ShipTo therefore needs its entry after the ShipTo line in the map.
        ''' </summary>
        Public Const ShipTo As String = "ShipTo"

        ''' <summary>
        ''' Returns the column name for a property name. A name with no entry, including a
        ''' wrong-case spelling, returns Nothing: the Hashtable indexer yields Nothing for a missing
        ''' key, and CType keeps it Nothing. Passing Nothing as the name throws
        ''' ArgumentNullException from the Hashtable indexer.
        ''' </summary>
        Shared Function ToColumnName(ByVal propertyName As String) As String
            ' ht is Shared, so the table is built on the first call only. Every later call in the
            ' same AppDomain reuses it.
            SyncLock GetType(PropertyNames)
            ' Every call enters the lock, even after the table is built, and this test sees
            ' Nothing only on the first call. ht is assigned the empty table before any entries
            ' are added, so the whole fill has to stay inside the lock. A call that tested ht
            ' outside it could find a table that is not Nothing but still only partly filled.
            ' After End SyncLock, no code shown writes to ht again, so later calls only read it.
            If ht Is Nothing Then
                ' A default Hashtable compares String keys with String.Equals, which is ordinal
                ' and case-sensitive. "unitprice" therefore does not match "UnitPrice".
                ht = New Hashtable
                ' Key and value are the same constant, so for every entry except IsHide the column
                ' name equals the property name. For example, ToColumnName("BidItemId") returns
                ' "BidItemId". Changing a constant's value changes both the key and the column at
                ' once.
                ht(BidItemId) = PropertyNames.BidItemId
                ' Hashtable keeps no insertion order, so the order of these assignments matters
                ' only when a key repeats, in which case the last value written stays. The entries
                ' follow the order of the constants above, so comparing the two lists line by line
                ' shows any constant that has no entry.
                ht(BidId) = PropertyNames.BidId
                ht(Counter) = PropertyNames.Counter
                ht(Quantity) = PropertyNames.Quantity
                ht(ProductModel) = PropertyNames.ProductModel
                ht(Note) = PropertyNames.Note
                ht(RoomPrintPos) = PropertyNames.RoomPrintPos
                ' Inside PropertyNames, the qualified form resolves to the same constant as a bare
                ' RoomName, so this entry behaves like the others. The same holds for the
                ' qualified keys used further down.
                ht(_BidItems.PropertyNames.RoomName) = PropertyNames.RoomName
                ht(UnitPrice) = PropertyNames.UnitPrice
                ht(TotalPrice) = PropertyNames.TotalPrice
                ht(Description) = PropertyNames.Description
                ht(Taxable) = PropertyNames.Taxable
                ht(Linked) = PropertyNames.Linked
                ' The pre-wire, trim and finish entries come in three rounds, one per suffix:
                ' first the bare names, then the Hr names, then the Rt names. Their CostRt entries
                ' are added much later, next to TotalLabor and the cost names.
                ht(ItemPreWire) = PropertyNames.ItemPreWire
                ht(ItemTrim) = PropertyNames.ItemTrim
                ht(ItemFinish) = PropertyNames.ItemFinish
                ht(ItemPreWireHr) = PropertyNames.ItemPreWireHr
                ht(ItemTrimHr) = PropertyNames.ItemTrimHr
                ht(ItemFinishHr) = PropertyNames.ItemFinishHr
                ht(ItemPreWireRt) = PropertyNames.ItemPreWireRt
                ht(ItemTrimRt) = PropertyNames.ItemTrimRt
                ht(ItemFinishRt) = PropertyNames.ItemFinishRt
                ht(TaxableLabor) = PropertyNames.TaxableLabor
                ' This is the only entry whose column differs from its property name:
                ' ToColumnName("IsHide") returns "isHide" with a lower-case i. The value is a
                ' literal, so it does not follow later edits to the IsHide constant. It must be
                ' kept in step with the column by hand.
                ht(IsHide) = "isHide"
                ht(Features) = PropertyNames.Features
                ht(ItemCable) = PropertyNames.ItemCable
                ht(ItemProgram) = PropertyNames.ItemProgram
                ht(ItemInstall) = PropertyNames.ItemInstall
                ht(IsOrderNow) = PropertyNames.IsOrderNow
                ht(IsOrdered) = PropertyNames.IsOrdered
                ht(IsReceived) = PropertyNames.IsReceived
                ht(IsInstalled) = PropertyNames.IsInstalled
                ' Qualified only in form; the key is still the Phase constant declared above.
                ht(_BidItems.PropertyNames.Phase) = PropertyNames.Phase
                ht(Width) = PropertyNames.Width
                ht(Height) = PropertyNames.Height
                ht(Depth) = PropertyNames.Depth
                ht(Weight) = PropertyNames.Weight
                ht(ProductUnitPrice) = PropertyNames.ProductUnitPrice
                ht(ItemMFGNumber) = PropertyNames.ItemMFGNumber
                ht(ItemSupplier) = PropertyNames.ItemSupplier
                ht(ItemMFGName) = PropertyNames.ItemMFGName
                ht(ItemImage) = PropertyNames.ItemImage
                ht(ProductUrl) = PropertyNames.ProductUrl
                ht(UnitType) = PropertyNames.UnitType
                ht(IsTaxSellPrice) = PropertyNames.IsTaxSellPrice
                ' Key and value both come from the QBId constant, so a lookup needs the exact
                ' "QBId" spelling. ToColumnName("QBID") and ToColumnName("QbId") return Nothing.
                ht(QBId) = PropertyNames.QBId
                ht(ProdSerial) = PropertyNames.ProdSerial
                ht(IsOption) = PropertyNames.IsOption
                ht(ItemShipping) = PropertyNames.ItemShipping
                ht(RentTerm) = PropertyNames.RentTerm
                ht(RentUnit) = PropertyNames.RentUnit
                ht(IsPriceLevel) = PropertyNames.IsPriceLevel
                ht(ItemRentDyRate) = PropertyNames.ItemRentDyRate
                ht(ItemRentWkRate) = PropertyNames.ItemRentWkRate
                ht(ItemRentMoRate) = PropertyNames.ItemRentMoRate
                ht(ItemRentYrRate) = PropertyNames.ItemRentYrRate
                ht(UnitPriceBase) = PropertyNames.UnitPriceBase
                ht(IsInvoiceNow) = PropertyNames.IsInvoiceNow
                ht(IsInvoiced) = PropertyNames.IsInvoiced
                ht(SystemNameCode) = PropertyNames.SystemNameCode
                ht(SystemPrintPos) = PropertyNames.SystemPrintPos
                ' The 28 numbered phase entries are added in four runs of seven, one run per
                ' suffix (none, Hr, Rt, CostRt). Each run counts up from 4 to 10, in the same
                ' order as the constants.
                ht(ItemPhase4) = PropertyNames.ItemPhase4
                ht(ItemPhase5) = PropertyNames.ItemPhase5
                ht(ItemPhase6) = PropertyNames.ItemPhase6
                ht(ItemPhase7) = PropertyNames.ItemPhase7
                ht(ItemPhase8) = PropertyNames.ItemPhase8
                ht(ItemPhase9) = PropertyNames.ItemPhase9
                ht(ItemPhase10) = PropertyNames.ItemPhase10
                ht(ItemPhase4Hr) = PropertyNames.ItemPhase4Hr
                ht(ItemPhase5Hr) = PropertyNames.ItemPhase5Hr
                ht(ItemPhase6Hr) = PropertyNames.ItemPhase6Hr
                ht(ItemPhase7Hr) = PropertyNames.ItemPhase7Hr
                ht(ItemPhase8Hr) = PropertyNames.ItemPhase8Hr
                ht(ItemPhase9Hr) = PropertyNames.ItemPhase9Hr
                ht(ItemPhase10Hr) = PropertyNames.ItemPhase10Hr
                ht(ItemPhase4Rt) = PropertyNames.ItemPhase4Rt
                ht(ItemPhase5Rt) = PropertyNames.ItemPhase5Rt
                ht(ItemPhase6Rt) = PropertyNames.ItemPhase6Rt
                ht(ItemPhase7Rt) = PropertyNames.ItemPhase7Rt
                ht(ItemPhase8Rt) = PropertyNames.ItemPhase8Rt
                ht(ItemPhase9Rt) = PropertyNames.ItemPhase9Rt
                ht(ItemPhase10Rt) = PropertyNames.ItemPhase10Rt
                ht(ItemPhase4CostRt) = PropertyNames.ItemPhase4CostRt
                ht(ItemPhase5CostRt) = PropertyNames.ItemPhase5CostRt
                ht(ItemPhase6CostRt) = PropertyNames.ItemPhase6CostRt
                ht(ItemPhase7CostRt) = PropertyNames.ItemPhase7CostRt
                ht(ItemPhase8CostRt) = PropertyNames.ItemPhase8CostRt
                ht(ItemPhase9CostRt) = PropertyNames.ItemPhase9CostRt
                ht(ItemPhase10CostRt) = PropertyNames.ItemPhase10CostRt
                ' The key here comes from the ItemPrewireCostRt constant itself, so this entry
                ' keeps matching that constant whatever its value becomes.
                ' ToColumnName(PropertyNames.ItemPrewireCostRt) returns "ItemPrewireCostRt".
                ht(ItemPrewireCostRt) = PropertyNames.ItemPrewireCostRt
                ht(ItemTrimCostRt) = PropertyNames.ItemTrimCostRt
                ht(ItemFinishCostRt) = PropertyNames.ItemFinishCostRt
                ht(TotalLabor) = PropertyNames.TotalLabor
                ht(ItemCableCost) = PropertyNames.ItemCableCost
                ht(ItemProgramCost) = PropertyNames.ItemProgramCost
                ht(ItemInstallCost) = PropertyNames.ItemInstallCost
                ht(IsAllocated) = PropertyNames.IsAllocated
                ht(IsExRate) = PropertyNames.IsExRate
                ht(ProductUnitPriceBase) = PropertyNames.ProductUnitPriceBase
                ht(ReceivedQty) = PropertyNames.ReceivedQty
                ht(BackOrderQty) = PropertyNames.BackOrderQty
                ht(LastUpdateUserId) = PropertyNames.LastUpdateUserId
                ht(LastUpdateDateTime) = PropertyNames.LastUpdateDateTime
                ' From here on, keys are written as PropertyNames.X. These are the same constants
                ' as the bare names above, so lookups behave identically.
                ht(PropertyNames.Asset01DE) = PropertyNames.Asset01DE
                ht(PropertyNames.Asset01Data) = PropertyNames.Asset01Data
                ht(PropertyNames.Asset02DE) = PropertyNames.Asset02DE
                ht(PropertyNames.Asset02Data) = PropertyNames.Asset02Data
                ht(PropertyNames.Asset03DE) = PropertyNames.Asset03DE
                ht(PropertyNames.Asset03Data) = PropertyNames.Asset03Data
                ht(PropertyNames.Asset04DE) = PropertyNames.Asset04DE
                ht(PropertyNames.Asset04Data) = PropertyNames.Asset04Data
                ht(PropertyNames.Asset05DE) = PropertyNames.Asset05DE
                ht(PropertyNames.Asset05Data) = PropertyNames.Asset05Data
                ht(PropertyNames.Asset06DE) = PropertyNames.Asset06DE
                ht(PropertyNames.Asset06Data) = PropertyNames.Asset06Data
                ht(PropertyNames.Asset07DE) = PropertyNames.Asset07DE
                ht(PropertyNames.Asset07Data) = PropertyNames.Asset07Data
                ht(PropertyNames.Asset08DE) = PropertyNames.Asset08DE
                ht(PropertyNames.Asset08Data) = PropertyNames.Asset08Data
                ht(PropertyNames.Asset09DE) = PropertyNames.Asset09DE
                ht(PropertyNames.Asset09Data) = PropertyNames.Asset09Data
                ht(PropertyNames.Asset10DE) = PropertyNames.Asset10DE
                ht(PropertyNames.Asset10Data) = PropertyNames.Asset10Data
                ht(PropertyNames.Asset11DE) = PropertyNames.Asset11DE
                ht(PropertyNames.Asset11Data) = PropertyNames.Asset11Data
                ht(PropertyNames.Asset12DE) = PropertyNames.Asset12DE
                ht(PropertyNames.Asset12Data) = PropertyNames.Asset12Data
                ht(PropertyNames.Asset13DE) = PropertyNames.Asset13DE
                ht(PropertyNames.Asset13Data) = PropertyNames.Asset13Data
                ht(PropertyNames.Asset14DE) = PropertyNames.Asset14DE
                ht(PropertyNames.Asset14Data) = PropertyNames.Asset14Data
                ht(PropertyNames.Asset15DE) = PropertyNames.Asset15DE
                ht(PropertyNames.Asset15Data) = PropertyNames.Asset15Data
                ht(PropertyNames.Asset16DE) = PropertyNames.Asset16DE
                ht(PropertyNames.Asset16Data) = PropertyNames.Asset16Data
                ht(PropertyNames.Asset17DE) = PropertyNames.Asset17DE
                ht(PropertyNames.Asset17Data) = PropertyNames.Asset17Data
                ht(PropertyNames.Asset18DE) = PropertyNames.Asset18DE
                ht(PropertyNames.Asset18Data) = PropertyNames.Asset18Data
                ht(PropertyNames.Asset19DE) = PropertyNames.Asset19DE
                ht(PropertyNames.Asset19Data) = PropertyNames.Asset19Data
                ht(PropertyNames.Asset20DE) = PropertyNames.Asset20DE
                ht(PropertyNames.Asset20Data) = PropertyNames.Asset20Data
                ' This entry uses the qualified PropertyNames.QBtype, which is the same constant
                ' used everywhere else. ToColumnName("QBtype") returns "QBtype", while
                ' ToColumnName("QBType") returns Nothing.
                ht(PropertyNames.QBtype) = PropertyNames.QBtype
                ht(PropertyNames.MSRP) = PropertyNames.MSRP
                ht(PropertyNames.MAP) = PropertyNames.MAP
                ht(PropertyNames.IsOrderRequested) = PropertyNames.IsOrderRequested
                ht(PropertyNames.IsOrderApproved) = PropertyNames.IsOrderApproved
                ' Same constant as PropertyNames.JobLineStatus; the longer qualification does not
                ' change the key.
                ht(_BidItems.PropertyNames.JobLineStatus) = PropertyNames.JobLineStatus
                ht(PropertyNames.AllocatedQty) = PropertyNames.AllocatedQty
                ht(PropertyNames.ShippedQty) = PropertyNames.ShippedQty
                ht(PropertyNames.InstalledQty) = PropertyNames.InstalledQty
                ht(PropertyNames.TransferSource) = PropertyNames.TransferSource
                ht(PropertyNames.TransferDestination) = PropertyNames.TransferDestination
                ht(PropertyNames.TransferSendDate) = PropertyNames.TransferSendDate
                ht(PropertyNames.TransferSendUserID) = PropertyNames.TransferSendUserID
                ht(PropertyNames.TransferSendQty) = PropertyNames.TransferSendQty
                ht(PropertyNames.TransferReceiveDate) = PropertyNames.TransferReceiveDate
                ht(PropertyNames.TransferReceiveUserID) = PropertyNames.TransferReceiveUserID
                ht(PropertyNames.TransferReceiveQty) = PropertyNames.TransferReceiveQty
                ht(PropertyNames.AssetToken) = PropertyNames.AssetToken
                ht(PropertyNames.IsAsset) = PropertyNames.IsAsset
                ' This is the last entry. Any property added to the constants above must also be
                ' added to this block, or it resolves to Nothing.
                ht(PropertyNames.ShipTo) = PropertyNames.ShipTo
            End If
            End SyncLock
            ' A misspelled or unmapped name comes back as Nothing here rather than raising an
            ' error. The failure shows up wherever the caller first uses the result.
            Return CType(ht(propertyName), String)
        End Function

        ''' <summary>
        ''' Although declared after ToColumnName, this Shared field exists before any call. Its
        ''' Nothing value is what tells the first call to build the table. Being Private, it can
        ''' only be filled through ToColumnName.
        ''' </summary>
        Private Shared ht As Hashtable = Nothing

    End Class
#End Region

#Region "String Property Names"
    ''' <summary>
    ''' Names of the string form of each property: "s_" followed by the property name. For example,
    ''' StringPropertyNames.UnitPrice is "s_UnitPrice". These are not column names, and ToColumnName
    ''' has no entries for them, so passing one returns Nothing. The list is one-to-one with
    ''' PropertyNames and must grow with it.
    ''' </summary>
    Public Class StringPropertyNames

        ''' <summary>
        ''' Removing the two-character "s_" prefix turns any of these names back into a key that
        ''' ToColumnName accepts. For example, "s_UnitPrice".Substring(2) is "UnitPrice", which maps
        ''' to "UnitPrice". Likewise, "s_IsHide".Substring(2) gives "IsHide", which maps to the
        ''' "isHide" column.
        ''' </summary>
        Public Const BidItemId As String = "s_BidItemId"
        ''' <summary>
        ''' Both classes declare the same identifiers, so inside this class an unqualified name such
        ''' as BidId binds to this class's own constant, "s_BidId", and not to PropertyNames.BidId.
        ''' Code here that needs the plain property name must qualify it as PropertyNames.BidId.
        ''' </summary>
        Public Const BidId As String = "s_BidId"
        Public Const Counter As String = "s_Counter"
        Public Const Quantity As String = "s_Quantity"
        Public Const ProductModel As String = "s_ProductModel"
        Public Const Note As String = "s_Note"
        Public Const RoomPrintPos As String = "s_RoomPrintPos"
        Public Const RoomName As String = "s_RoomName"
        Public Const UnitPrice As String = "s_UnitPrice"
        Public Const TotalPrice As String = "s_TotalPrice"
        Public Const Description As String = "s_Description"
        Public Const Taxable As String = "s_Taxable"
        Public Const Linked As String = "s_Linked"
        Public Const ItemPreWire As String = "s_ItemPreWire"
        Public Const ItemTrim As String = "s_ItemTrim"
        Public Const ItemFinish As String = "s_ItemFinish"
        Public Const ItemPreWireHr As String = "s_ItemPreWireHr"
        Public Const ItemTrimHr As String = "s_ItemTrimHr"
        Public Const ItemFinishHr As String = "s_ItemFinishHr"
        Public Const ItemPreWireRt As String = "s_ItemPreWireRt"
        Public Const ItemTrimRt As String = "s_ItemTrimRt"
        Public Const ItemFinishRt As String = "s_ItemFinishRt"
        Public Const TaxableLabor As String = "s_TaxableLabor"
        ''' <summary>
        ''' This name follows the property spelling, "s_IsHide", not the "isHide" column spelling.
        ''' </summary>
        Public Const IsHide As String = "s_IsHide"
        Public Const Features As String = "s_Features"
        Public Const ItemCable As String = "s_ItemCable"
        Public Const ItemProgram As String = "s_ItemProgram"
        Public Const ItemInstall As String = "s_ItemInstall"
        Public Const IsOrderNow As String = "s_IsOrderNow"
        Public Const IsOrdered As String = "s_IsOrdered"
        Public Const IsReceived As String = "s_IsReceived"
        Public Const IsInstalled As String = "s_IsInstalled"
        Public Const Phase As String = "s_Phase"
        Public Const Width As String = "s_Width"
        Public Const Height As String = "s_Height"
        Public Const Depth As String = "s_Depth"
        Public Const Weight As String = "s_Weight"
        Public Const ProductUnitPrice As String = "s_ProductUnitPrice"
        Public Const ItemMFGNumber As String = "s_ItemMFGNumber"
        Public Const ItemSupplier As String = "s_ItemSupplier"
        Public Const ItemMFGName As String = "s_ItemMFGName"
        Public Const ItemImage As String = "s_ItemImage"
        Public Const ProductUrl As String = "s_ProductUrl"
        Public Const UnitType As String = "s_UnitType"
        Public Const IsTaxSellPrice As String = "s_IsTaxSellPrice"
        ''' <summary>
        ''' The QB names keep the casing of their properties, "s_QBId" here and "s_QBtype" below.
        ''' </summary>
        Public Const QBId As String = "s_QBId"
        Public Const ProdSerial As String = "s_ProdSerial"
        Public Const IsOption As String = "s_IsOption"
        Public Const ItemShipping As String = "s_ItemShipping"
        Public Const RentTerm As String = "s_RentTerm"
        Public Const RentUnit As String = "s_RentUnit"
        Public Const IsPriceLevel As String = "s_IsPriceLevel"
        Public Const ItemRentDyRate As String = "s_ItemRentDyRate"
        Public Const ItemRentWkRate As String = "s_ItemRentWkRate"
        Public Const ItemRentMoRate As String = "s_ItemRentMoRate"
        Public Const ItemRentYrRate As String = "s_ItemRentYrRate"
        Public Const UnitPriceBase As String = "s_UnitPriceBase"
        Public Const IsInvoiceNow As String = "s_IsInvoiceNow"
        Public Const IsInvoiced As String = "s_IsInvoiced"
        Public Const SystemNameCode As String = "s_SystemNameCode"
        Public Const SystemPrintPos As String = "s_SystemPrintPos"
        ''' <summary>
        ''' The prefix goes in front of the whole name, number included. Phase 4 gives
        ''' "s_ItemPhase4", and its Rt name is "s_ItemPhase4Rt". Phase numbers stay unpadded here
        ''' too, so phase 10 is "s_ItemPhase10".
        ''' </summary>
        Public Const ItemPhase4 As String = "s_ItemPhase4"
        Public Const ItemPhase5 As String = "s_ItemPhase5"
        Public Const ItemPhase6 As String = "s_ItemPhase6"
        Public Const ItemPhase7 As String = "s_ItemPhase7"
        Public Const ItemPhase8 As String = "s_ItemPhase8"
        Public Const ItemPhase9 As String = "s_ItemPhase9"
        Public Const ItemPhase10 As String = "s_ItemPhase10"
        Public Const ItemPhase4Hr As String = "s_ItemPhase4Hr"
        Public Const ItemPhase5Hr As String = "s_ItemPhase5Hr"
        Public Const ItemPhase6Hr As String = "s_ItemPhase6Hr"
        Public Const ItemPhase7Hr As String = "s_ItemPhase7Hr"
        Public Const ItemPhase8Hr As String = "s_ItemPhase8Hr"
        Public Const ItemPhase9Hr As String = "s_ItemPhase9Hr"
        Public Const ItemPhase10Hr As String = "s_ItemPhase10Hr"
        Public Const ItemPhase4Rt As String = "s_ItemPhase4Rt"
        Public Const ItemPhase5Rt As String = "s_ItemPhase5Rt"
        Public Const ItemPhase6Rt As String = "s_ItemPhase6Rt"
        Public Const ItemPhase7Rt As String = "s_ItemPhase7Rt"
        Public Const ItemPhase8Rt As String = "s_ItemPhase8Rt"
        Public Const ItemPhase9Rt As String = "s_ItemPhase9Rt"
        Public Const ItemPhase10Rt As String = "s_ItemPhase10Rt"
        Public Const ItemPhase4CostRt As String = "s_ItemPhase4CostRt"
        Public Const ItemPhase5CostRt As String = "s_ItemPhase5CostRt"
        Public Const ItemPhase6CostRt As String = "s_ItemPhase6CostRt"
        Public Const ItemPhase7CostRt As String = "s_ItemPhase7CostRt"
        Public Const ItemPhase8CostRt As String = "s_ItemPhase8CostRt"
        Public Const ItemPhase9CostRt As String = "s_ItemPhase9CostRt"
        Public Const ItemPhase10CostRt As String = "s_ItemPhase10CostRt"
        ''' <summary>
        ''' This name keeps the "Prewire" casing of its property, unlike the "s_ItemPreWire" names
        ''' above.
        ''' </summary>
        Public Const ItemPrewireCostRt As String = "s_ItemPrewireCostRt"
        Public Const ItemTrimCostRt As String = "s_ItemTrimCostRt"
        Public Const ItemFinishCostRt As String = "s_ItemFinishCostRt"
        Public Const TotalLabor As String = "s_TotalLabor"
        Public Const ItemCableCost As String = "s_ItemCableCost"
        Public Const ItemProgramCost As String = "s_ItemProgramCost"
        Public Const ItemInstallCost As String = "s_ItemInstallCost"
        Public Const IsAllocated As String = "s_IsAllocated"
        Public Const IsExRate As String = "s_IsExRate"
        Public Const ProductUnitPriceBase As String = "s_ProductUnitPriceBase"
        Public Const ReceivedQty As String = "s_ReceivedQty"
        Public Const BackOrderQty As String = "s_BackOrderQty"
        Public Const LastUpdateUserId As String = "s_LastUpdateUserId"
        Public Const LastUpdateDateTime As String = "s_LastUpdateDateTime"
        ''' <summary>
        ''' The asset numbers keep their two-digit padding after the prefix, as in "s_Asset01DE". No
        ''' constant here is named "s_Asset1DE".
        ''' </summary>
        Public Const Asset01DE As String = "s_Asset01DE"
        Public Const Asset01Data As String = "s_Asset01Data"
        Public Const Asset02DE As String = "s_Asset02DE"
        Public Const Asset02Data As String = "s_Asset02Data"
        Public Const Asset03DE As String = "s_Asset03DE"
        Public Const Asset03Data As String = "s_Asset03Data"
        Public Const Asset04DE As String = "s_Asset04DE"
        Public Const Asset04Data As String = "s_Asset04Data"
        Public Const Asset05DE As String = "s_Asset05DE"
        Public Const Asset05Data As String = "s_Asset05Data"
        Public Const Asset06DE As String = "s_Asset06DE"
        Public Const Asset06Data As String = "s_Asset06Data"
        Public Const Asset07DE As String = "s_Asset07DE"
        Public Const Asset07Data As String = "s_Asset07Data"
        Public Const Asset08DE As String = "s_Asset08DE"
        Public Const Asset08Data As String = "s_Asset08Data"
        Public Const Asset09DE As String = "s_Asset09DE"
        Public Const Asset09Data As String = "s_Asset09Data"
        Public Const Asset10DE As String = "s_Asset10DE"
        Public Const Asset10Data As String = "s_Asset10Data"
        Public Const Asset11DE As String = "s_Asset11DE"
        Public Const Asset11Data As String = "s_Asset11Data"
        Public Const Asset12DE As String = "s_Asset12DE"
        Public Const Asset12Data As String = "s_Asset12Data"
        Public Const Asset13DE As String = "s_Asset13DE"
        Public Const Asset13Data As String = "s_Asset13Data"
        Public Const Asset14DE As String = "s_Asset14DE"
        Public Const Asset14Data As String = "s_Asset14Data"
        Public Const Asset15DE As String = "s_Asset15DE"
        Public Const Asset15Data As String = "s_Asset15Data"
        Public Const Asset16DE As String = "s_Asset16DE"
        Public Const Asset16Data As String = "s_Asset16Data"
        Public Const Asset17DE As String = "s_Asset17DE"
        Public Const Asset17Data As String = "s_Asset17Data"
        Public Const Asset18DE As String = "s_Asset18DE"
        Public Const Asset18Data As String = "s_Asset18Data"
        Public Const Asset19DE As String = "s_Asset19DE"
        Public Const Asset19Data As String = "s_Asset19Data"
        Public Const Asset20DE As String = "s_Asset20DE"
        Public Const Asset20Data As String = "s_Asset20Data"
        Public Const QBtype As String = "s_QBtype"
        ''' <summary>
        ''' s_MSRP and s_MAP keep the all-capital spelling of their properties. The prefix itself is
        ''' the lower-case "s_" in every constant of this class.
        ''' </summary>
        Public Const MSRP As String = "s_MSRP"
        Public Const MAP As String = "s_MAP"
        Public Const IsOrderRequested As String = "s_IsOrderRequested"
        Public Const IsOrderApproved As String = "s_IsOrderApproved"
        Public Const JobLineStatus As String = "s_JobLineStatus"
        Public Const AllocatedQty As String = "s_AllocatedQty"
        Public Const ShippedQty As String = "s_ShippedQty"
        Public Const InstalledQty As String = "s_InstalledQty"
        Public Const TransferSource As String = "s_TransferSource"
        Public Const TransferDestination As String = "s_TransferDestination"
        Public Const TransferSendDate As String = "s_TransferSendDate"
        ''' <summary>
        ''' Keeps the "ID" ending of TransferSendUserID, as s_TransferReceiveUserID does below.
        ''' </summary>
        Public Const TransferSendUserID As String = "s_TransferSendUserID"
        Public Const TransferSendQty As String = "s_TransferSendQty"
        Public Const TransferReceiveDate As String = "s_TransferReceiveDate"
        Public Const TransferReceiveUserID As String = "s_TransferReceiveUserID"
        Public Const TransferReceiveQty As String = "s_TransferReceiveQty"
        Public Const AssetToken As String = "s_AssetToken"
        Public Const IsAsset As String = "s_IsAsset"
        ''' <summary>
        ''' ShipTo ends this class just as it ends PropertyNames. A constant added to PropertyNames
        ''' without a matching one here leaves that property with no string-form name. ToColumnName
        ''' is not affected either way, since it reads only PropertyNames constants and never this
        ''' class.
        ''' </summary>
        Public Const ShipTo As String = "s_ShipTo"

    End Class
#End Region

End Class
End Namespace
