#Region "Namespace Imports"
Imports System
Imports System.Data.SqlClient
Imports System.Collections
Imports MyGeneration.dOOdads
Imports PelviVio.PelviVio
#End Region


Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

#Region "Public Properties"
    ''' <summary>
    ''' String constants naming each product property, kept in one place so callers avoid hand-typed
    ''' literals. Each value is identical to its member name.
    ''' </summary>
    Public Class PropertyNames
        ''' <summary>
        ''' Each Const value is substituted into the calling code at compile time, so a changed
        ''' string reaches other compiled projects only after they are rebuilt against this class.
        ''' </summary>
        Public Const ProductId As String = "ProductId"
        ''' <summary>
        ''' The names are plain strings with no table prefix and no brackets. The same text serves
        ''' both as the lookup key in ToColumnName and as the column name that ToColumnName returns.
        ''' </summary>
        Public Const Model As String = "Model"
        Public Const MFGNumber As String = "MFGNumber"
        Public Const MFGName As String = "MFGName"
        Public Const Supplier As String = "Supplier"
        Public Const Description As String = "Description"
        Public Const Features As String = "Features"
        Public Const UnitCost As String = "UnitCost"
        Public Const MarkUp As String = "MarkUp"
        Public Const SellPrice As String = "SellPrice"
        ''' <summary>
        ''' "IsTaxableAmount" and "TaxableAMount" are separate keys. Apart from the "Is" prefix,
        ''' they also differ in the case of the "M" in Amount, so changing the casing of one never
        ''' produces the other.
        ''' </summary>
        Public Const IsTaxableAmount As String = "IsTaxableAmount"
        ''' <summary>
        ''' The capital M is part of the name. Hashtable lookups and string comparisons against this
        ''' constant must use exactly this casing.
        ''' </summary>
        Public Const TaxableAMount As String = "TaxableAMount"
        ''' <summary>
        ''' Lookups match whole strings only, so "CableHard" never finds "CableHardCost" and
        ''' "CableHardCost" never finds "CableHard". The same holds for Program and ProgramCost, and
        ''' for Install and InstallCost.
        ''' </summary>
        Public Const CableHard As String = "CableHard"
        Public Const Program As String = "Program"
        Public Const Install As String = "Install"
        Public Const Phase As String = "Phase"
        ''' <summary>
        ''' The first three labour-hour names carry words, not numbers, and there is no Phase1Hr,
        ''' Phase2Hr or Phase3Hr constant. A name built as "Phase" &amp; n &amp; "Hr" is found by
        ''' ToColumnName only for n from 4 to 10; for n = 3 it gives "Phase3Hr", and the lookup
        ''' returns Nothing.
        ''' </summary>
        Public Const PrewireHr As String = "PrewireHr"
        Public Const TrimHr As String = "TrimHr"
        Public Const FinishHr As String = "FinishHr"
        ''' <summary>
        ''' HrLaborTotal is stored here as a name like any other; nothing in this class derives it
        ''' from the phase-hour names.
        ''' </summary>
        Public Const HrLaborTotal As String = "HrLaborTotal"
        Public Const IsTaxLabor As String = "IsTaxLabor"
        ''' <summary>
        ''' Width, Height, Depth and Weight are four independent keys; no name here combines them.
        ''' </summary>
        Public Const Width As String = "Width"
        Public Const Height As String = "Height"
        Public Const Depth As String = "Depth"
        Public Const Weight As String = "Weight"
        Public Const Memo As String = "Memo"
        Public Const Category As String = "Category"
        Public Const InstallNotes As String = "InstallNotes"
        Public Const ProductImage As String = "ProductImage"
        Public Const Visible As String = "Visible"
        Public Const Created As String = "Created"
        Public Const Updated As String = "Updated"
        Public Const LastDateAddedToBid As String = "LastDateAddedToBid"
        Public Const Inventory As String = "Inventory"
        Public Const Reserve As String = "Reserve"
        Public Const Warehouse As String = "Warehouse"
        Public Const RecNum As String = "RecNum"
        Public Const Code As String = "Code"
        Public Const ProductUrl As String = "ProductUrl"
        ''' <summary>
        ''' "QBId", "QBItem", "QBType" and "QBOId" are four distinct keys. Each must match exactly,
        ''' so "QBID" or "QBOID" returns Nothing.
        ''' </summary>
        Public Const QBId As String = "QBId"
        Public Const Unit As String = "Unit"
        Public Const RackUnits As String = "RackUnits"
        Public Const FieldBuyQty As String = "FieldBuyQty"
        Public Const UnitType As String = "UnitType"
        Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
        ''' <summary>
        ''' "MSRP" and "MAP" are stored entirely in capitals, so a lookup with "Msrp" or "Map" finds
        ''' nothing.
        ''' </summary>
        Public Const MSRP As String = "MSRP"
        Public Const MAP As String = "MAP"
        Public Const IsDiscontinued As String = "IsDiscontinued"
        Public Const QBItem As String = "QBItem"
        Public Const IsPriceLevel As String = "IsPriceLevel"
        Public Const Shipping As String = "Shipping"
        Public Const RentUnit As String = "RentUnit"
        ''' <summary>
        ''' The four rate names differ only in the two letters after "Rent" (Dy, Wk, Mo, Yr).
        ''' RentUnit beside them is a separate key of its own.
        ''' </summary>
        Public Const RentDyRate As String = "RentDyRate"
        Public Const RentWkRate As String = "RentWkRate"
        Public Const RentMoRate As String = "RentMoRate"
        Public Const RentYrRate As String = "RentYrRate"
        Public Const IsOption As String = "IsOption"
        ''' <summary>
        ''' The user names run from 1 to 4 with no leading zero, unlike the asset names further
        ''' down.
        ''' </summary>
        Public Const User1 As String = "User1"
        Public Const User2 As String = "User2"
        Public Const User3 As String = "User3"
        Public Const User4 As String = "User4"
        Public Const IsExRate As String = "IsExRate"
        Public Const UnitCostBase As String = "UnitCostBase"
        Public Const Margin As String = "Margin"
        Public Const SystemNameCode As String = "SystemNameCode"
        Public Const ShapeElevation As String = "ShapeElevation"
        Public Const ShapeFloorPlan As String = "ShapeFloorPlan"
        Public Const StencilElevation As String = "StencilElevation"
        Public Const StencilFloorPlan As String = "StencilFloorPlan"
        Public Const IsHide As String = "IsHide"
        Public Const ChkUnitRecalc As String = "ChkUnitRecalc"
        Public Const Phase4Hr As String = "Phase4Hr"
        Public Const Phase5Hr As String = "Phase5Hr"
        Public Const Phase6Hr As String = "Phase6Hr"
        Public Const Phase7Hr As String = "Phase7Hr"
        Public Const Phase8Hr As String = "Phase8Hr"
        Public Const Phase9Hr As String = "Phase9Hr"
        Public Const Phase10Hr As String = "Phase10Hr"
        Public Const CableHardCost As String = "CableHardCost"
        Public Const ProgramCost As String = "ProgramCost"
        Public Const InstallCost As String = "InstallCost"
        Public Const IsFavorite As String = "IsFavorite"
        Public Const Tier As String = "Tier"
        Public Const UPC As String = "UPC"
        Public Const UseAssetTracking As String = "UseAssetTracking"
        ''' <summary>
        ''' Asset numbers always have two digits. "Asset" &amp; n.ToString("00") &amp; "DE" gives
        ''' "Asset01DE" for n = 1, which is a key. "Asset" &amp; n &amp; "DE" gives "Asset1DE",
        ''' which is not, so ToColumnName returns Nothing for it.
        ''' </summary>
        Public Const Asset01DE As String = "Asset01DE"
        Public Const Asset02DE As String = "Asset02DE"
        Public Const Asset03DE As String = "Asset03DE"
        Public Const Asset04DE As String = "Asset04DE"
        Public Const Asset05DE As String = "Asset05DE"
        Public Const Asset06DE As String = "Asset06DE"
        Public Const Asset07DE As String = "Asset07DE"
        Public Const Asset08DE As String = "Asset08DE"
        Public Const Asset09DE As String = "Asset09DE"
        Public Const Asset10DE As String = "Asset10DE"
        Public Const Asset11DE As String = "Asset11DE"
        Public Const Asset12DE As String = "Asset12DE"
        Public Const Asset13DE As String = "Asset13DE"
        Public Const Asset14DE As String = "Asset14DE"
        Public Const Asset15DE As String = "Asset15DE"
        Public Const Asset16DE As String = "Asset16DE"
        Public Const Asset17DE As String = "Asset17DE"
        Public Const Asset18DE As String = "Asset18DE"
        Public Const Asset19DE As String = "Asset19DE"
        ''' <summary>
        ''' Asset20DE is the highest asset number here, so a built name with n = 21, "Asset21DE", is
        ''' not a key.
        ''' </summary>
        Public Const Asset20DE As String = "Asset20DE"
        Public Const QBType As String = "QBType"
        Public Const SubCategory As String = "SubCategory"
        Public Const InfoSource As String = "InfoSource"
        ''' <summary>
        ''' "UPC" and "UPCType" are separate whole-string keys. The same goes for "Unit",
        ''' "UnitType", "UnitCost" and "UnitCostBase".
        ''' </summary>
        Public Const UPCType As String = "UPCType"
        Public Const GTIN As String = "GTIN"
        Public Const UNSPSC As String = "UNSPSC"
        Public Const AdHocBidId As String = "AdHocBidId"
        ''' <summary>
        ''' The brackets belong to the identifier syntax only. The value is plain "Length", and that
        ''' bracket-free string is the key in the table.
        ''' </summary>
        Public Const [Length] As String = "Length"
        ''' <summary>
        ''' A name added here appears nowhere else on its own: ToColumnName, StringPropertyNames and
        ''' WhereClause each list their names by hand.
        ''' </summary>
        Public Const QBOId As String = "QBOId"

        ''' <summary>
        ''' This table is shared by every caller and is filled on the first call to ToColumnName,
        ''' then never rebuilt. A constant added to PropertyNames also needs its own line below, or
        ''' ToColumnName returns Nothing for it.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
        ''' <summary>
        ''' Returns the column name for a property name. Lookup is case-sensitive, so a name that
        ''' differs only in case (for example "TaxableAmount" against the constant "TaxableAMount")
        ''' is not found. An unknown name returns Nothing rather than throwing. A Nothing argument
        ''' throws ArgumentNullException from the Hashtable indexer.
        ''' </summary>
        Public Shared Overloads Function ToColumnName( ByVal propertyName As String ) As String

            ' The table is built only when it is still Nothing, so all calls after the first go
            ' straight to the lookup.
            SyncLock GetType(PropertyNames)
            ' The test runs inside the lock. A thread that arrives while another is filling the
            ' table waits at SyncLock, then finds ht already set and skips the build. As a result,
            ' the lookup after End SyncLock only ever sees a finished table.
            If ht Is Nothing Then
                ' ht is assigned before any entry is added, yet no caller can read it half-filled,
                ' because ht is private and every read passes the same lock first. A Hashtable
                ' made without a comparer matches String keys with String.Equals, which is ordinal
                ' and case-sensitive.
                ht = New Hashtable

                ' Each entry maps a name to itself because every property name here equals its
                ' column name. Key and value come from the same constant, so editing a constant's
                ' string changes both sides. To point a property at a differently named column,
                ' the value must be a separate literal.
                ht(ProductId) = ProductId
                ' Entries are written through the indexer, which replaces the value of an existing
                ' key rather than throwing as Add would. A repeated assignment would therefore
                ' pass unnoticed, and the later value would win.
                ht(Model) = Model
                ht(MFGNumber) = MFGNumber
                ht(MFGName) = MFGName
                ht(Supplier) = Supplier
                ht(Description) = Description
                ht(Features) = Features
                ht(UnitCost) = UnitCost
                ht(MarkUp) = MarkUp
                ht(SellPrice) = SellPrice
                ht(IsTaxableAmount) = IsTaxableAmount
                ht(TaxableAMount) = TaxableAMount
                ht(CableHard) = CableHard
                ht(Program) = Program
                ht(Install) = Install
                ht(Phase) = Phase
                ht(PrewireHr) = PrewireHr
                ht(TrimHr) = TrimHr
                ht(FinishHr) = FinishHr
                ht(HrLaborTotal) = HrLaborTotal
                ht(IsTaxLabor) = IsTaxLabor
                ht(Width) = Width
                ht(Height) = Height
                ht(Depth) = Depth
                ht(Weight) = Weight
                ht(Memo) = Memo
                ht(Category) = Category
                ht(InstallNotes) = InstallNotes
                ht(ProductImage) = ProductImage
                ht(Visible) = Visible
                ht(Created) = Created
                ht(Updated) = Updated
                ht(LastDateAddedToBid) = LastDateAddedToBid
                ht(Inventory) = Inventory
                ht(Reserve) = Reserve
                ht(Warehouse) = Warehouse
                ht(RecNum) = RecNum
                ht(Code) = Code
                ht(ProductUrl) = ProductUrl
                ht(QBId) = QBId
                ht(Unit) = Unit
                ht(RackUnits) = RackUnits
                ht(FieldBuyQty) = FieldBuyQty
                ht(UnitType) = UnitType
                ht(IsTaxSellPrice) = IsTaxSellPrice
                ht(MSRP) = MSRP
                ht(MAP) = MAP
                ht(IsDiscontinued) = IsDiscontinued
                ht(QBItem) = QBItem
                ht(IsPriceLevel) = IsPriceLevel
                ht(Shipping) = Shipping
                ht(RentUnit) = RentUnit
                ht(RentDyRate) = RentDyRate
                ht(RentWkRate) = RentWkRate
                ht(RentMoRate) = RentMoRate
                ht(RentYrRate) = RentYrRate
                ht(IsOption) = IsOption
                ht(User1) = User1
                ht(User2) = User2
                ht(User3) = User3
                ht(User4) = User4
                ht(IsExRate) = IsExRate
                ht(UnitCostBase) = UnitCostBase
                ht(Margin) = Margin
                ht(SystemNameCode) = SystemNameCode
                ht(ShapeElevation) = ShapeElevation
                ht(ShapeFloorPlan) = ShapeFloorPlan
                ht(StencilElevation) = StencilElevation
                ht(StencilFloorPlan) = StencilFloorPlan
                ht(IsHide) = IsHide
                ht(ChkUnitRecalc) = ChkUnitRecalc
                ht(Phase4Hr) = Phase4Hr
                ht(Phase5Hr) = Phase5Hr
                ht(Phase6Hr) = Phase6Hr
                ht(Phase7Hr) = Phase7Hr
                ht(Phase8Hr) = Phase8Hr
                ht(Phase9Hr) = Phase9Hr
                ht(Phase10Hr) = Phase10Hr
                ht(CableHardCost) = CableHardCost
                ht(ProgramCost) = ProgramCost
                ht(InstallCost) = InstallCost
                ht(IsFavorite) = IsFavorite
                ht(Tier) = Tier
                ht(UPC) = UPC
                ht(UseAssetTracking) = UseAssetTracking
                ht(Asset01DE) = Asset01DE
                ht(Asset02DE) = Asset02DE
                ht(Asset03DE) = Asset03DE
                ht(Asset04DE) = Asset04DE
                ht(Asset05DE) = Asset05DE
                ht(Asset06DE) = Asset06DE
                ht(Asset07DE) = Asset07DE
                ht(Asset08DE) = Asset08DE
                ht(Asset09DE) = Asset09DE
                ht(Asset10DE) = Asset10DE
                ht(Asset11DE) = Asset11DE
                ht(Asset12DE) = Asset12DE
                ht(Asset13DE) = Asset13DE
                ht(Asset14DE) = Asset14DE
                ht(Asset15DE) = Asset15DE
                ht(Asset16DE) = Asset16DE
                ht(Asset17DE) = Asset17DE
                ht(Asset18DE) = Asset18DE
                ht(Asset19DE) = Asset19DE
                ht(Asset20DE) = Asset20DE
                ht(QBType) = QBType
                ht(SubCategory) = SubCategory
                ht(InfoSource) = InfoSource
                ht(UPCType) = UPCType
                ht(GTIN) = GTIN
                ht(UNSPSC) = UNSPSC
                ht(AdHocBidId) = AdHocBidId
                ' The key is the string "Length", so a caller that passes "[Length]" with brackets
                ' gets Nothing.
                ht([Length]) = [Length]
                ' A Hashtable keeps no order, so where a new entry is placed among these
                ' assignments makes no difference to lookups; only its presence matters.
                ht(QBOId) = QBOId

            End If
            End SyncLock

            ' A missing key reads back as Nothing, and CType turns that into a Nothing String.
            ' Callers must check for Nothing before putting the result into SQL text.
            Return CType(ht(propertyName), String)

        End Function

    End Class

    ''' <summary>
    ''' Each value is the matching PropertyNames string with an "s_" prefix. These are not keys of
    ''' the ToColumnName table, so passing one there returns Nothing.
    ''' </summary>
    Public Class StringPropertyNames

        ''' <summary>
        ''' These values are literals, not built from PropertyNames at run time, so changing a
        ''' PropertyNames value leaves its "s_" partner as it was. For example, PropertyNames.Model
        ''' is "Model", and this class holds "s_Model".
        ''' </summary>
        Public Const ProductId As String = "s_ProductId"
        ''' <summary>
        ''' Removing the two-character prefix recovers a key that ToColumnName accepts:
        ''' "s_Model".Substring(2) is "Model", which the table maps to "Model".
        ''' </summary>
        Public Const Model As String = "s_Model"
        Public Const MFGNumber As String = "s_MFGNumber"
        Public Const MFGName As String = "s_MFGName"
        Public Const Supplier As String = "s_Supplier"
        Public Const Description As String = "s_Description"
        Public Const Features As String = "s_Features"
        Public Const UnitCost As String = "s_UnitCost"
        Public Const MarkUp As String = "s_MarkUp"
        Public Const SellPrice As String = "s_SellPrice"
        Public Const IsTaxableAmount As String = "s_IsTaxableAmount"
        ''' <summary>
        ''' The "s_" form keeps the capital M, so stripping the prefix gives "TaxableAMount", which
        ''' matches the table key exactly.
        ''' </summary>
        Public Const TaxableAMount As String = "s_TaxableAMount"
        Public Const CableHard As String = "s_CableHard"
        Public Const Program As String = "s_Program"
        Public Const Install As String = "s_Install"
        Public Const Phase As String = "s_Phase"
        Public Const PrewireHr As String = "s_PrewireHr"
        Public Const TrimHr As String = "s_TrimHr"
        Public Const FinishHr As String = "s_FinishHr"
        Public Const HrLaborTotal As String = "s_HrLaborTotal"
        Public Const IsTaxLabor As String = "s_IsTaxLabor"
        Public Const Width As String = "s_Width"
        Public Const Height As String = "s_Height"
        Public Const Depth As String = "s_Depth"
        Public Const Weight As String = "s_Weight"
        Public Const Memo As String = "s_Memo"
        Public Const Category As String = "s_Category"
        Public Const InstallNotes As String = "s_InstallNotes"
        Public Const ProductImage As String = "s_ProductImage"
        Public Const Visible As String = "s_Visible"
        Public Const Created As String = "s_Created"
        Public Const Updated As String = "s_Updated"
        Public Const LastDateAddedToBid As String = "s_LastDateAddedToBid"
        Public Const Inventory As String = "s_Inventory"
        Public Const Reserve As String = "s_Reserve"
        Public Const Warehouse As String = "s_Warehouse"
        Public Const RecNum As String = "s_RecNum"
        Public Const Code As String = "s_Code"
        Public Const ProductUrl As String = "s_ProductUrl"
        Public Const QBId As String = "s_QBId"
        Public Const Unit As String = "s_Unit"
        Public Const RackUnits As String = "s_RackUnits"
        Public Const FieldBuyQty As String = "s_FieldBuyQty"
        Public Const UnitType As String = "s_UnitType"
        Public Const IsTaxSellPrice As String = "s_IsTaxSellPrice"
        Public Const MSRP As String = "s_MSRP"
        Public Const MAP As String = "s_MAP"
        Public Const IsDiscontinued As String = "s_IsDiscontinued"
        Public Const QBItem As String = "s_QBItem"
        Public Const IsPriceLevel As String = "s_IsPriceLevel"
        Public Const Shipping As String = "s_Shipping"
        Public Const RentUnit As String = "s_RentUnit"
        Public Const RentDyRate As String = "s_RentDyRate"
        Public Const RentWkRate As String = "s_RentWkRate"
        Public Const RentMoRate As String = "s_RentMoRate"
        Public Const RentYrRate As String = "s_RentYrRate"
        Public Const IsOption As String = "s_IsOption"
        Public Const User1 As String = "s_User1"
        Public Const User2 As String = "s_User2"
        Public Const User3 As String = "s_User3"
        Public Const User4 As String = "s_User4"
        Public Const IsExRate As String = "s_IsExRate"
        Public Const UnitCostBase As String = "s_UnitCostBase"
        Public Const Margin As String = "s_Margin"
        Public Const SystemNameCode As String = "s_SystemNameCode"
        Public Const ShapeElevation As String = "s_ShapeElevation"
        Public Const ShapeFloorPlan As String = "s_ShapeFloorPlan"
        Public Const StencilElevation As String = "s_StencilElevation"
        Public Const StencilFloorPlan As String = "s_StencilFloorPlan"
        Public Const IsHide As String = "s_IsHide"
        Public Const ChkUnitRecalc As String = "s_ChkUnitRecalc"
        ''' <summary>
        ''' The "s_" phase-hour names also begin at 4, so there is no "s_Phase3Hr".
        ''' </summary>
        Public Const Phase4Hr As String = "s_Phase4Hr"
        Public Const Phase5Hr As String = "s_Phase5Hr"
        Public Const Phase6Hr As String = "s_Phase6Hr"
        Public Const Phase7Hr As String = "s_Phase7Hr"
        Public Const Phase8Hr As String = "s_Phase8Hr"
        Public Const Phase9Hr As String = "s_Phase9Hr"
        Public Const Phase10Hr As String = "s_Phase10Hr"
        Public Const CableHardCost As String = "s_CableHardCost"
        Public Const ProgramCost As String = "s_ProgramCost"
        Public Const InstallCost As String = "s_InstallCost"
        Public Const IsFavorite As String = "s_IsFavorite"
        Public Const Tier As String = "s_Tier"
        Public Const UPC As String = "s_UPC"
        Public Const UseAssetTracking As String = "s_UseAssetTracking"
        ''' <summary>
        ''' The two-digit asset numbering carries over, so the first asset name is "s_Asset01DE",
        ''' not "s_Asset1DE".
        ''' </summary>
        Public Const Asset01DE As String = "s_Asset01DE"
        Public Const Asset02DE As String = "s_Asset02DE"
        Public Const Asset03DE As String = "s_Asset03DE"
        Public Const Asset04DE As String = "s_Asset04DE"
        Public Const Asset05DE As String = "s_Asset05DE"
        Public Const Asset06DE As String = "s_Asset06DE"
        Public Const Asset07DE As String = "s_Asset07DE"
        Public Const Asset08DE As String = "s_Asset08DE"
        Public Const Asset09DE As String = "s_Asset09DE"
        Public Const Asset10DE As String = "s_Asset10DE"
        Public Const Asset11DE As String = "s_Asset11DE"
        Public Const Asset12DE As String = "s_Asset12DE"
        Public Const Asset13DE As String = "s_Asset13DE"
        Public Const Asset14DE As String = "s_Asset14DE"
        Public Const Asset15DE As String = "s_Asset15DE"
        Public Const Asset16DE As String = "s_Asset16DE"
        Public Const Asset17DE As String = "s_Asset17DE"
        Public Const Asset18DE As String = "s_Asset18DE"
        Public Const Asset19DE As String = "s_Asset19DE"
        Public Const Asset20DE As String = "s_Asset20DE"
        Public Const QBType As String = "s_QBType"
        Public Const SubCategory As String = "s_SubCategory"
        Public Const InfoSource As String = "s_InfoSource"
        Public Const UPCType As String = "s_UPCType"
        Public Const GTIN As String = "s_GTIN"
        Public Const UNSPSC As String = "s_UNSPSC"
        Public Const AdHocBidId As String = "s_AdHocBidId"
        ''' <summary>
        ''' As with the PropertyNames entry, the brackets are identifier syntax only, and the value
        ''' is "s_Length".
        ''' </summary>
        Public Const [Length] As String = "s_Length"
        ''' <summary>
        ''' A name added to PropertyNames gets no "s_" form here unless a matching constant is
        ''' written for it.
        ''' </summary>
        Public Const QBOId As String = "s_QBOId"

    End Class
#End Region

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "WhereParameter TearOff's"
        ''' <summary>
        ''' Each field starts as Nothing and is filled on the first read of the property with the
        ''' same name. After that, the same WhereParameter is kept for the life of this WhereClause.
        ''' </summary>
        Private _ProductId_W As WhereParameter = Nothing
        ''' <summary>
        ''' These initializers run each time a WhereClause is constructed. Every new clause
        ''' therefore starts with all of these fields as Nothing and fills its own on demand, never
        ''' sharing them with another clause.
        ''' </summary>
        Private _Model_W As WhereParameter = Nothing
        Private _MFGNumber_W As WhereParameter = Nothing
        Private _MFGName_W As WhereParameter = Nothing
        Private _Supplier_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing
        Private _Features_W As WhereParameter = Nothing
        Private _UnitCost_W As WhereParameter = Nothing
        Private _MarkUp_W As WhereParameter = Nothing
        Private _SellPrice_W As WhereParameter = Nothing
        Private _IsTaxableAmount_W As WhereParameter = Nothing
        Private _TaxableAMount_W As WhereParameter = Nothing
        Private _CableHard_W As WhereParameter = Nothing
        Private _Program_W As WhereParameter = Nothing
        Private _Install_W As WhereParameter = Nothing
        Private _Phase_W As WhereParameter = Nothing
        Private _PrewireHr_W As WhereParameter = Nothing
        Private _TrimHr_W As WhereParameter = Nothing
        Private _FinishHr_W As WhereParameter = Nothing
        Private _HrLaborTotal_W As WhereParameter = Nothing
        Private _IsTaxLabor_W As WhereParameter = Nothing
        Private _Width_W As WhereParameter = Nothing
        Private _Height_W As WhereParameter = Nothing
        Private _Depth_W As WhereParameter = Nothing
        Private _Weight_W As WhereParameter = Nothing
        Private _Memo_W As WhereParameter = Nothing
        Private _Category_W As WhereParameter = Nothing
        Private _InstallNotes_W As WhereParameter = Nothing
        Private _ProductImage_W As WhereParameter = Nothing
        Private _Visible_W As WhereParameter = Nothing
        Private _Created_W As WhereParameter = Nothing
        Private _Updated_W As WhereParameter = Nothing
        Private _LastDateAddedToBid_W As WhereParameter = Nothing
        Private _Inventory_W As WhereParameter = Nothing
        Private _Reserve_W As WhereParameter = Nothing
        Private _Warehouse_W As WhereParameter = Nothing
        Private _RecNum_W As WhereParameter = Nothing
        Private _Code_W As WhereParameter = Nothing
        Private _ProductUrl_W As WhereParameter = Nothing
        Private _QBId_W As WhereParameter = Nothing
        Private _Unit_W As WhereParameter = Nothing
        Private _RackUnits_W As WhereParameter = Nothing
        Private _FieldBuyQty_W As WhereParameter = Nothing
        Private _UnitType_W As WhereParameter = Nothing
        Private _IsTaxSellPrice_W As WhereParameter = Nothing
        Private _MSRP_W As WhereParameter = Nothing
        Private _MAP_W As WhereParameter = Nothing
        Private _IsDiscontinued_W As WhereParameter = Nothing
        Private _QBItem_W As WhereParameter = Nothing
        Private _IsPriceLevel_W As WhereParameter = Nothing
        Private _Shipping_W As WhereParameter = Nothing
        Private _RentUnit_W As WhereParameter = Nothing
        Private _RentDyRate_W As WhereParameter = Nothing
        Private _RentWkRate_W As WhereParameter = Nothing
        Private _RentMoRate_W As WhereParameter = Nothing
        Private _RentYrRate_W As WhereParameter = Nothing
        Private _IsOption_W As WhereParameter = Nothing
        Private _User1_W As WhereParameter = Nothing
        Private _User2_W As WhereParameter = Nothing
        Private _User3_W As WhereParameter = Nothing
        Private _User4_W As WhereParameter = Nothing
        Private _IsExRate_W As WhereParameter = Nothing
        Private _UnitCostBase_W As WhereParameter = Nothing
        Private _Margin_W As WhereParameter = Nothing
        Private _SystemNameCode_W As WhereParameter = Nothing
        Private _ShapeElevation_W As WhereParameter = Nothing
        Private _ShapeFloorPlan_W As WhereParameter = Nothing
        Private _StencilElevation_W As WhereParameter = Nothing
        Private _StencilFloorPlan_W As WhereParameter = Nothing
        Private _IsHide_W As WhereParameter = Nothing
        Private _ChkUnitRecalc_W As WhereParameter = Nothing
        Private _Phase4Hr_W As WhereParameter = Nothing
        Private _Phase5Hr_W As WhereParameter = Nothing
        Private _Phase6Hr_W As WhereParameter = Nothing
        Private _Phase7Hr_W As WhereParameter = Nothing
        Private _Phase8Hr_W As WhereParameter = Nothing
        Private _Phase9Hr_W As WhereParameter = Nothing
        Private _Phase10Hr_W As WhereParameter = Nothing
        Private _CableHardCost_W As WhereParameter = Nothing
        Private _ProgramCost_W As WhereParameter = Nothing
        Private _InstallCost_W As WhereParameter = Nothing
        Private _IsFavorite_W As WhereParameter = Nothing
        Private _Tier_W As WhereParameter = Nothing
        Private _UPC_W As WhereParameter = Nothing
        Private _UseAssetTracking_W As WhereParameter = Nothing
        Private _Asset01DE_W As WhereParameter = Nothing
        Private _Asset02DE_W As WhereParameter = Nothing
        Private _Asset03DE_W As WhereParameter = Nothing
        Private _Asset04DE_W As WhereParameter = Nothing
        Private _Asset05DE_W As WhereParameter = Nothing
        Private _Asset06DE_W As WhereParameter = Nothing
        Private _Asset07DE_W As WhereParameter = Nothing
        Private _Asset08DE_W As WhereParameter = Nothing
        Private _Asset09DE_W As WhereParameter = Nothing
        Private _Asset10DE_W As WhereParameter = Nothing
        Private _Asset11DE_W As WhereParameter = Nothing
        Private _Asset12DE_W As WhereParameter = Nothing
        Private _Asset13DE_W As WhereParameter = Nothing
        Private _Asset14DE_W As WhereParameter = Nothing
        Private _Asset15DE_W As WhereParameter = Nothing
        Private _Asset16DE_W As WhereParameter = Nothing
        Private _Asset17DE_W As WhereParameter = Nothing
        Private _Asset18DE_W As WhereParameter = Nothing
        Private _Asset19DE_W As WhereParameter = Nothing
        Private _Asset20DE_W As WhereParameter = Nothing
        Private _QBType_W As WhereParameter = Nothing
        Private _SubCategory_W As WhereParameter = Nothing
        Private _InfoSource_W As WhereParameter = Nothing
        Private _UPCType_W As WhereParameter = Nothing
        Private _GTIN_W As WhereParameter = Nothing
        Private _UNSPSC_W As WhereParameter = Nothing
        Private _AdHocBidId_W As WhereParameter = Nothing
        Private _Length_W As WhereParameter = Nothing
        Private _QBOId_W As WhereParameter = Nothing
#End Region

        ''' <summary>
        ''' Set only by the constructor and never replaced afterwards.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' Unlike the column fields, this one has no initializer. A reference field starts as
        ''' Nothing anyway, which is the state the TearOff property tests for.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' The entity is stored as given and is not checked for Nothing here.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            ' TearOff hands TearOffWhereParameter the clause itself (Me), not this entity.
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first use and then reused, so every column parameter in this clause comes
        ''' from a single TearOffWhereParameter built with this clause as its argument.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                ' Creation waits until something first reads TearOff, so a clause whose column
                ' properties are never read never builds one.
                If _tearOff Is Nothing Then
                    ' Passing Me ties the tear-off to this particular clause, so two WhereClause
                    ' objects each build their own.
                    _tearOff = New TearOffWhereParameter(Me)
                End If

                ' Returning the stored field means every later read, from any column property of
                ' this clause, gets the same object.
                Return _tearOff
            End Get
        End Property

        ''' <summary>
        ''' The first read takes the parameter from TearOff, and later reads return that cached
        ''' object. Anything set through one read is still on the object at the next read.
        ''' </summary>
        Public ReadOnly Property ProductId() As WhereParameter
            Get
                ' The test is on the field itself, not on a separate flag. If TearOff.ProductId
                ' ever returns Nothing, the field stays Nothing, and the next read asks TearOff
                ' again.
                If _ProductId_W Is Nothing Then
                    ' Reading TearOff here creates the clause's TearOffWhereParameter if none
                    ' exists yet. The first column read on a new clause can therefore build it,
                    ' and later reads of ProductId call neither TearOff nor TearOff.ProductId.
                    _ProductId_W = TearOff.ProductId
                End If
                ' WhereParameter is a reference type, as the Is Nothing test requires, so two
                ' variables that both read clause.ProductId hold the same object, not copies.
                Return _ProductId_W
            End Get
        End Property

        ''' <summary>
        ''' Same caching as ProductId: TearOff is consulted once, then the stored parameter is
        ''' returned.
        ''' </summary>
        Public ReadOnly Property Model() As WhereParameter
            Get
                ' Each column has its own field, so reading Model neither fills _ProductId_W nor
                ' depends on it.
                If _Model_W Is Nothing Then
                    ' TearOff.Model is consulted only while _Model_W is still Nothing.
                    _Model_W = TearOff.Model
                End If
                ' For the life of this clause, every read of Model returns this one stored object.
                Return _Model_W
            End Get
        End Property

        ''' <summary>
        ''' Same caching as ProductId: TearOff is consulted once, then the stored parameter is
        ''' returned.
        ''' </summary>
        Public ReadOnly Property MFGNumber() As WhereParameter
            Get
                ' The same Nothing test applies here: a Nothing result from TearOff.MFGNumber is
                ' not cached and is requested again on the next read.
                If _MFGNumber_W Is Nothing Then
                    ' MFGNumber and MFGName have separate properties and fields, so reading one
                    ' does not fill the other.
                    _MFGNumber_W = TearOff.MFGNumber
                End If
                ' The stored parameter belongs to this clause only; a newly constructed
                ' WhereClause starts again from Nothing.
                Return _MFGNumber_W
            End Get
        End Property

    End Class
#End Region

End Class
End Namespace
