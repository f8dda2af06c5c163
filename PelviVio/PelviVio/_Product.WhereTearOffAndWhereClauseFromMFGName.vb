Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
	Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "TearOff's"
		Partial Public Class TearOffWhereParameter

			''' <summary>
			''' Keeps the clause so each property below can reach the entity's Query. Nothing here
			''' rejects a Nothing clause, so that case only fails later, with a
			''' NullReferenceException on the first property read.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				' The tear-off keeps the clause reference itself, not a copy of its state. Each
				' property read goes through _clause._entity at that moment, so conditions land on
				' whichever entity the clause points to when the property is read.
				Me._clause = clause
			End Sub

			''' <summary>
			''' Reading this property has a side effect. Each read builds a new Equal condition on
			''' ProductId and registers it with the entity's Query, so two reads register two
			''' separate parameters.
			''' </summary>
			Public ReadOnly Property ProductId() As WhereParameter
				Get
					' The column name string is passed through as written and nothing here checks
					' it against the table, so it must match the column exactly. Equal is only the
					' starting operand; the caller can change it on the returned parameter.
					Dim where As WhereParameter = New WhereParameter("ProductId", Parameters.ProductId, WhereParameter.Operand.Equal)
					' Registration happens before the parameter is returned, so the condition is
					' already in the query when the caller receives it.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' The caller gets the same object that was just handed to AddWhereParemeter.
					' Worked example: reading ProductId three times registers three ProductId
					' conditions, each starting as Equal, and each caller holds only its own one.
					Return where
				End Get
			End Property

			''' <summary>
			''' Same uncached pattern as ProductId: every read of Model adds another condition on
			''' the Model column.
			''' </summary>
			Public ReadOnly Property Model() As WhereParameter
				Get
					' Built the same way as ProductId: the literal column name "Model", the Model
					' entry from Parameters, and Equal as the starting operand. The name and the
					' Parameters entry are paired by hand here, so they must name the same column.
					Dim where As WhereParameter = New WhereParameter("Model", Parameters.Model, WhereParameter.Operand.Equal)
					' Model's condition goes into the same Query as conditions for every other
					' column, so it sits beside whatever else was registered since the last
					' FlushWhereParameters.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' Nothing in this class keeps this object. A caller who wants to adjust the
					' Model condition after reading it must hold on to this return value; reading
					' Model again gives a different, newly registered parameter.
					Return where
				End Get
			End Property

			''' <summary>
			''' Same uncached pattern as ProductId: every read of MFGNumber adds another condition
			''' on the MFGNumber column.
			''' </summary>
			Public ReadOnly Property MFGNumber() As WhereParameter
				Get
					' The string "MFGNumber" and Parameters.MFGNumber are matched only by being
					' written side by side. A mismatch would filter one column using another
					' column's parameter entry.
					Dim where As WhereParameter = New WhereParameter("MFGNumber", Parameters.MFGNumber, WhereParameter.Operand.Equal)
					' Registration comes before the return here too. A read that is never used
					' still leaves a MFGNumber condition in the query until the next flush.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' Worked example: code that reads MFGNumber once to set an operand and once
					' more to set a value ends up with two registered MFGNumber conditions, not
					' one condition with both settings.
					Return where
				End Get
			End Property


			''' <summary>
			''' Set only in the constructor. This is the single link from a tear-off back to the
			''' clause and its entity.
			''' </summary>
			Private _clause As WhereClause
		End Class
#End Region

		''' <summary>
		''' Cached wrapper. The first read takes a parameter from TearOff and stores it in
		''' _MFGName_W; later reads return that same object and do not go back to TearOff. Every
		''' property below follows the same pattern for its own column, so each read of one of them
		''' hands back one parameter per reset cycle.
		''' </summary>
		Public ReadOnly Property MFGName() As WhereParameter
			Get
				' The Nothing test is what holds a column to one TearOff read. WhereClauseReset
				' sets the field back to Nothing, and only then does the next read fetch afresh.
				If _MFGName_W Is Nothing Then
					' This runs on the first read after construction or after WhereClauseReset.
					' Worked example: read MFGName, read MFGName, call WhereClauseReset, read
					' MFGName. TearOff.MFGName is called twice, on the first and the fourth read.
					_MFGName_W = TearOff.MFGName
				End If
				' Every reader within one reset cycle gets this same object. A value or operand
				' set through one reference is what any other reader of MFGName sees.
				Return _MFGName_W
			End Get
		End Property

		''' <summary>
		''' Read-only with no setter, so _Supplier_W can change in only two ways: this getter fills
		''' it from TearOff, or WhereClauseReset clears it.
		''' </summary>
		Public ReadOnly Property Supplier() As WhereParameter
			Get
				' The Is Nothing test needs WhereParameter to be a reference type, which it is,
				' since the tear-off creates it with New and returns the object. If
				' TearOff.Supplier ever gave back Nothing, the field would stay Nothing and the
				' next read would call TearOff again.
				If _Supplier_W Is Nothing Then
					_Supplier_W = TearOff.Supplier
				End If
				Return _Supplier_W
			End Get
		End Property

		''' <summary>
		''' Each cached getter must read and write its own field and the matching TearOff member.
		''' Pairing Description with another column's field would return that column's parameter
		''' under this name.
		''' </summary>
		Public ReadOnly Property Description() As WhereParameter
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		''' <summary>
		''' Features follows the same fill-once pattern. Reading it does not touch the cache of any
		''' other column, so the order in which columns are read never changes what each one
		''' returns.
		''' </summary>
		Public ReadOnly Property Features() As WhereParameter
			Get
				If _Features_W Is Nothing Then
					_Features_W = TearOff.Features
				End If
				Return _Features_W
			End Get
		End Property

		''' <summary>
		''' Worked example: read UnitCost, then SellPrice, then UnitCost again. TearOff is consulted
		''' twice in all, once per column, and the third read returns the object from the first.
		''' </summary>
		Public ReadOnly Property UnitCost() As WhereParameter
			Get
				If _UnitCost_W Is Nothing Then
					_UnitCost_W = TearOff.UnitCost
				End If
				Return _UnitCost_W
			End Get
		End Property

		''' <summary>
		''' Like every cached property here, MarkUp reaches the tear-off only through the TearOff
		''' member. The entity's Query is reached from that side, not from this getter.
		''' </summary>
		Public ReadOnly Property MarkUp() As WhereParameter
			Get
				If _MarkUp_W Is Nothing Then
					_MarkUp_W = TearOff.MarkUp
				End If
				Return _MarkUp_W
			End Get
		End Property

		Public ReadOnly Property SellPrice() As WhereParameter
			Get
				If _SellPrice_W Is Nothing Then
					_SellPrice_W = TearOff.SellPrice
				End If
				Return _SellPrice_W
			End Get
		End Property

		''' <summary>
		''' IsTaxableAmount gets its own parameter from TearOff. It shares nothing with
		''' TaxableAMount below, even though the names are alike.
		''' </summary>
		Public ReadOnly Property IsTaxableAmount() As WhereParameter
			Get
				If _IsTaxableAmount_W Is Nothing Then
					_IsTaxableAmount_W = TearOff.IsTaxableAmount
				End If
				Return _IsTaxableAmount_W
			End Get
		End Property

		''' <summary>
		''' TaxableAMount and IsTaxableAmount are separate members with separate cache fields; each
		''' has its own entry in WhereClauseReset.
		''' </summary>
		Public ReadOnly Property TaxableAMount() As WhereParameter
			Get
				If _TaxableAMount_W Is Nothing Then
					_TaxableAMount_W = TearOff.TaxableAMount
				End If
				Return _TaxableAMount_W
			End Get
		End Property

		''' <summary>
		''' CableHard, Program and Install each cache a separate parameter. Their Cost counterparts
		''' further down (CableHardCost, ProgramCost, InstallCost) are different columns with their
		''' own fields.
		''' </summary>
		Public ReadOnly Property CableHard() As WhereParameter
			Get
				If _CableHard_W Is Nothing Then
					_CableHard_W = TearOff.CableHard
				End If
				Return _CableHard_W
			End Get
		End Property

		Public ReadOnly Property Program() As WhereParameter
			Get
				If _Program_W Is Nothing Then
					_Program_W = TearOff.Program
				End If
				Return _Program_W
			End Get
		End Property

		Public ReadOnly Property Install() As WhereParameter
			Get
				If _Install_W Is Nothing Then
					_Install_W = TearOff.Install
				End If
				Return _Install_W
			End Get
		End Property

		''' <summary>
		''' Phase is a single column of its own. The numbered hour columns Phase4Hr through
		''' Phase10Hr below are seven further members, each cached separately.
		''' </summary>
		Public ReadOnly Property Phase() As WhereParameter
			Get
				If _Phase_W Is Nothing Then
					_Phase_W = TearOff.Phase
				End If
				Return _Phase_W
			End Get
		End Property

		Public ReadOnly Property PrewireHr() As WhereParameter
			Get
				If _PrewireHr_W Is Nothing Then
					_PrewireHr_W = TearOff.PrewireHr
				End If
				Return _PrewireHr_W
			End Get
		End Property

		Public ReadOnly Property TrimHr() As WhereParameter
			Get
				If _TrimHr_W Is Nothing Then
					_TrimHr_W = TearOff.TrimHr
				End If
				Return _TrimHr_W
			End Get
		End Property

		Public ReadOnly Property FinishHr() As WhereParameter
			Get
				If _FinishHr_W Is Nothing Then
					_FinishHr_W = TearOff.FinishHr
				End If
				Return _FinishHr_W
			End Get
		End Property

		''' <summary>
		''' HrLaborTotal is filtered like any other column. Nothing here ties its parameter to
		''' PrewireHr, TrimHr or FinishHr, and each of those keeps its own cache.
		''' </summary>
		Public ReadOnly Property HrLaborTotal() As WhereParameter
			Get
				If _HrLaborTotal_W Is Nothing Then
					_HrLaborTotal_W = TearOff.HrLaborTotal
				End If
				Return _HrLaborTotal_W
			End Get
		End Property

		Public ReadOnly Property IsTaxLabor() As WhereParameter
			Get
				If _IsTaxLabor_W Is Nothing Then
					_IsTaxLabor_W = TearOff.IsTaxLabor
				End If
				Return _IsTaxLabor_W
			End Get
		End Property

		''' <summary>
		''' Width, Height, Depth, Weight and Length (near the end) each have an independent cache.
		''' Reading several of them in one query gives one parameter per column for that reset
		''' cycle.
		''' </summary>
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

		''' <summary>
		''' Memo uses the same pattern. The column's data type plays no part in this getter; the
		''' parameter comes entirely from TearOff.Memo.
		''' </summary>
		Public ReadOnly Property Memo() As WhereParameter
			Get
				If _Memo_W Is Nothing Then
					_Memo_W = TearOff.Memo
				End If
				Return _Memo_W
			End Get
		End Property

		Public ReadOnly Property Category() As WhereParameter
			Get
				If _Category_W Is Nothing Then
					_Category_W = TearOff.Category
				End If
				Return _Category_W
			End Get
		End Property

		Public ReadOnly Property InstallNotes() As WhereParameter
			Get
				If _InstallNotes_W Is Nothing Then
					_InstallNotes_W = TearOff.InstallNotes
				End If
				Return _InstallNotes_W
			End Get
		End Property

		Public ReadOnly Property ProductImage() As WhereParameter
			Get
				If _ProductImage_W Is Nothing Then
					_ProductImage_W = TearOff.ProductImage
				End If
				Return _ProductImage_W
			End Get
		End Property

		Public ReadOnly Property Visible() As WhereParameter
			Get
				If _Visible_W Is Nothing Then
					_Visible_W = TearOff.Visible
				End If
				Return _Visible_W
			End Get
		End Property

		''' <summary>
		''' Created and Updated are cached separately. A query filtering on both reads each once and
		''' gets two distinct parameter objects.
		''' </summary>
		Public ReadOnly Property Created() As WhereParameter
			Get
				If _Created_W Is Nothing Then
					_Created_W = TearOff.Created
				End If
				Return _Created_W
			End Get
		End Property

		Public ReadOnly Property Updated() As WhereParameter
			Get
				If _Updated_W Is Nothing Then
					_Updated_W = TearOff.Updated
				End If
				Return _Updated_W
			End Get
		End Property

		Public ReadOnly Property LastDateAddedToBid() As WhereParameter
			Get
				If _LastDateAddedToBid_W Is Nothing Then
					_LastDateAddedToBid_W = TearOff.LastDateAddedToBid
				End If
				Return _LastDateAddedToBid_W
			End Get
		End Property

		Public ReadOnly Property Inventory() As WhereParameter
			Get
				If _Inventory_W Is Nothing Then
					_Inventory_W = TearOff.Inventory
				End If
				Return _Inventory_W
			End Get
		End Property

		Public ReadOnly Property Reserve() As WhereParameter
			Get
				If _Reserve_W Is Nothing Then
					_Reserve_W = TearOff.Reserve
				End If
				Return _Reserve_W
			End Get
		End Property

		Public ReadOnly Property Warehouse() As WhereParameter
			Get
				If _Warehouse_W Is Nothing Then
					_Warehouse_W = TearOff.Warehouse
				End If
				Return _Warehouse_W
			End Get
		End Property

		''' <summary>
		''' RecNum caches its parameter like every other column. Whether it is a key or a plain
		''' value makes no difference to the caching here.
		''' </summary>
		Public ReadOnly Property RecNum() As WhereParameter
			Get
				If _RecNum_W Is Nothing Then
					_RecNum_W = TearOff.RecNum
				End If
				Return _RecNum_W
			End Get
		End Property

		Public ReadOnly Property Code() As WhereParameter
			Get
				If _Code_W Is Nothing Then
					_Code_W = TearOff.Code
				End If
				Return _Code_W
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

		''' <summary>
		''' QBId, QBItem, QBType and QBOId are four separate members with four cache fields. Each
		''' needs its own line in WhereClauseReset.
		''' </summary>
		Public ReadOnly Property QBId() As WhereParameter
			Get
				If _QBId_W Is Nothing Then
					_QBId_W = TearOff.QBId
				End If
				Return _QBId_W
			End Get
		End Property

		Public ReadOnly Property Unit() As WhereParameter
			Get
				If _Unit_W Is Nothing Then
					_Unit_W = TearOff.Unit
				End If
				Return _Unit_W
			End Get
		End Property

		Public ReadOnly Property RackUnits() As WhereParameter
			Get
				If _RackUnits_W Is Nothing Then
					_RackUnits_W = TearOff.RackUnits
				End If
				Return _RackUnits_W
			End Get
		End Property

		Public ReadOnly Property FieldBuyQty() As WhereParameter
			Get
				If _FieldBuyQty_W Is Nothing Then
					_FieldBuyQty_W = TearOff.FieldBuyQty
				End If
				Return _FieldBuyQty_W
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
		''' MSRP and MAP are distinct columns. Reading MSRP never fills _MAP_W, and the reverse is
		''' also true.
		''' </summary>
		Public ReadOnly Property MSRP() As WhereParameter
			Get
				If _MSRP_W Is Nothing Then
					_MSRP_W = TearOff.MSRP
				End If
				Return _MSRP_W
			End Get
		End Property

		Public ReadOnly Property MAP() As WhereParameter
			Get
				If _MAP_W Is Nothing Then
					_MAP_W = TearOff.MAP
				End If
				Return _MAP_W
			End Get
		End Property

		Public ReadOnly Property IsDiscontinued() As WhereParameter
			Get
				If _IsDiscontinued_W Is Nothing Then
					_IsDiscontinued_W = TearOff.IsDiscontinued
				End If
				Return _IsDiscontinued_W
			End Get
		End Property

		Public ReadOnly Property QBItem() As WhereParameter
			Get
				If _QBItem_W Is Nothing Then
					_QBItem_W = TearOff.QBItem
				End If
				Return _QBItem_W
			End Get
		End Property

		Public ReadOnly Property IsPriceLevel() As WhereParameter
			Get
				If _IsPriceLevel_W Is Nothing Then
					_IsPriceLevel_W = TearOff.IsPriceLevel
				End If
				Return _IsPriceLevel_W
			End Get
		End Property

		Public ReadOnly Property Shipping() As WhereParameter
			Get
				If _Shipping_W Is Nothing Then
					_Shipping_W = TearOff.Shipping
				End If
				Return _Shipping_W
			End Get
		End Property

		''' <summary>
		''' RentUnit and the four rate columns after it (RentDyRate, RentWkRate, RentMoRate,
		''' RentYrRate) are five independent cached members.
		''' </summary>
		Public ReadOnly Property RentUnit() As WhereParameter
			Get
				If _RentUnit_W Is Nothing Then
					_RentUnit_W = TearOff.RentUnit
				End If
				Return _RentUnit_W
			End Get
		End Property

		Public ReadOnly Property RentDyRate() As WhereParameter
			Get
				If _RentDyRate_W Is Nothing Then
					_RentDyRate_W = TearOff.RentDyRate
				End If
				Return _RentDyRate_W
			End Get
		End Property

		Public ReadOnly Property RentWkRate() As WhereParameter
			Get
				If _RentWkRate_W Is Nothing Then
					_RentWkRate_W = TearOff.RentWkRate
				End If
				Return _RentWkRate_W
			End Get
		End Property

		Public ReadOnly Property RentMoRate() As WhereParameter
			Get
				If _RentMoRate_W Is Nothing Then
					_RentMoRate_W = TearOff.RentMoRate
				End If
				Return _RentMoRate_W
			End Get
		End Property

		Public ReadOnly Property RentYrRate() As WhereParameter
			Get
				If _RentYrRate_W Is Nothing Then
					_RentYrRate_W = TearOff.RentYrRate
				End If
				Return _RentYrRate_W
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

		''' <summary>
		''' User1 through User4 are four parallel members. A fifth would need a TearOff member, a
		''' getter like this one and a reset line, all three added together.
		''' </summary>
		Public ReadOnly Property User1() As WhereParameter
			Get
				If _User1_W Is Nothing Then
					_User1_W = TearOff.User1
				End If
				Return _User1_W
			End Get
		End Property

		Public ReadOnly Property User2() As WhereParameter
			Get
				If _User2_W Is Nothing Then
					_User2_W = TearOff.User2
				End If
				Return _User2_W
			End Get
		End Property

		Public ReadOnly Property User3() As WhereParameter
			Get
				If _User3_W Is Nothing Then
					_User3_W = TearOff.User3
				End If
				Return _User3_W
			End Get
		End Property

		Public ReadOnly Property User4() As WhereParameter
			Get
				If _User4_W Is Nothing Then
					_User4_W = TearOff.User4
				End If
				Return _User4_W
			End Get
		End Property

		Public ReadOnly Property IsExRate() As WhereParameter
			Get
				If _IsExRate_W Is Nothing Then
					_IsExRate_W = TearOff.IsExRate
				End If
				Return _IsExRate_W
			End Get
		End Property

		''' <summary>
		''' UnitCostBase is separate from UnitCost above. Each has its own field, and neither getter
		''' reads the other's cache.
		''' </summary>
		Public ReadOnly Property UnitCostBase() As WhereParameter
			Get
				If _UnitCostBase_W Is Nothing Then
					_UnitCostBase_W = TearOff.UnitCostBase
				End If
				Return _UnitCostBase_W
			End Get
		End Property

		Public ReadOnly Property Margin() As WhereParameter
			Get
				If _Margin_W Is Nothing Then
					_Margin_W = TearOff.Margin
				End If
				Return _Margin_W
			End Get
		End Property

		Public ReadOnly Property SystemNameCode() As WhereParameter
			Get
				If _SystemNameCode_W Is Nothing Then
					_SystemNameCode_W = TearOff.SystemNameCode
				End If
				Return _SystemNameCode_W
			End Get
		End Property

		''' <summary>
		''' The elevation and floor plan pairs for Shape and Stencil are four members, and each
		''' needs its own field and reset entry.
		''' </summary>
		Public ReadOnly Property ShapeElevation() As WhereParameter
			Get
				If _ShapeElevation_W Is Nothing Then
					_ShapeElevation_W = TearOff.ShapeElevation
				End If
				Return _ShapeElevation_W
			End Get
		End Property

		Public ReadOnly Property ShapeFloorPlan() As WhereParameter
			Get
				If _ShapeFloorPlan_W Is Nothing Then
					_ShapeFloorPlan_W = TearOff.ShapeFloorPlan
				End If
				Return _ShapeFloorPlan_W
			End Get
		End Property

		Public ReadOnly Property StencilElevation() As WhereParameter
			Get
				If _StencilElevation_W Is Nothing Then
					_StencilElevation_W = TearOff.StencilElevation
				End If
				Return _StencilElevation_W
			End Get
		End Property

		Public ReadOnly Property StencilFloorPlan() As WhereParameter
			Get
				If _StencilFloorPlan_W Is Nothing Then
					_StencilFloorPlan_W = TearOff.StencilFloorPlan
				End If
				Return _StencilFloorPlan_W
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

		Public ReadOnly Property ChkUnitRecalc() As WhereParameter
			Get
				If _ChkUnitRecalc_W Is Nothing Then
					_ChkUnitRecalc_W = TearOff.ChkUnitRecalc
				End If
				Return _ChkUnitRecalc_W
			End Get
		End Property

		''' <summary>
		''' Phase4Hr begins a run of seven numbered hour members that ends at Phase10Hr. They are
		''' written out one by one with no shared indexer, so each number has its own field.
		''' </summary>
		Public ReadOnly Property Phase4Hr() As WhereParameter
			Get
				If _Phase4Hr_W Is Nothing Then
					_Phase4Hr_W = TearOff.Phase4Hr
				End If
				Return _Phase4Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase5Hr() As WhereParameter
			Get
				If _Phase5Hr_W Is Nothing Then
					_Phase5Hr_W = TearOff.Phase5Hr
				End If
				Return _Phase5Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase6Hr() As WhereParameter
			Get
				If _Phase6Hr_W Is Nothing Then
					_Phase6Hr_W = TearOff.Phase6Hr
				End If
				Return _Phase6Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase7Hr() As WhereParameter
			Get
				If _Phase7Hr_W Is Nothing Then
					_Phase7Hr_W = TearOff.Phase7Hr
				End If
				Return _Phase7Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase8Hr() As WhereParameter
			Get
				If _Phase8Hr_W Is Nothing Then
					_Phase8Hr_W = TearOff.Phase8Hr
				End If
				Return _Phase8Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase9Hr() As WhereParameter
			Get
				If _Phase9Hr_W Is Nothing Then
					_Phase9Hr_W = TearOff.Phase9Hr
				End If
				Return _Phase9Hr_W
			End Get
		End Property

		Public ReadOnly Property Phase10Hr() As WhereParameter
			Get
				If _Phase10Hr_W Is Nothing Then
					_Phase10Hr_W = TearOff.Phase10Hr
				End If
				Return _Phase10Hr_W
			End Get
		End Property

		''' <summary>
		''' CableHardCost reads only its own cache. A filter on CableHard and CableHardCost together
		''' yields two parameters.
		''' </summary>
		Public ReadOnly Property CableHardCost() As WhereParameter
			Get
				If _CableHardCost_W Is Nothing Then
					_CableHardCost_W = TearOff.CableHardCost
				End If
				Return _CableHardCost_W
			End Get
		End Property

		Public ReadOnly Property ProgramCost() As WhereParameter
			Get
				If _ProgramCost_W Is Nothing Then
					_ProgramCost_W = TearOff.ProgramCost
				End If
				Return _ProgramCost_W
			End Get
		End Property

		Public ReadOnly Property InstallCost() As WhereParameter
			Get
				If _InstallCost_W Is Nothing Then
					_InstallCost_W = TearOff.InstallCost
				End If
				Return _InstallCost_W
			End Get
		End Property

		Public ReadOnly Property IsFavorite() As WhereParameter
			Get
				If _IsFavorite_W Is Nothing Then
					_IsFavorite_W = TearOff.IsFavorite
				End If
				Return _IsFavorite_W
			End Get
		End Property

		Public ReadOnly Property Tier() As WhereParameter
			Get
				If _Tier_W Is Nothing Then
					_Tier_W = TearOff.Tier
				End If
				Return _Tier_W
			End Get
		End Property

		''' <summary>
		''' UPC and UPCType (further down) are different members. Reading UPC leaves _UPCType_W
		''' untouched.
		''' </summary>
		Public ReadOnly Property UPC() As WhereParameter
			Get
				If _UPC_W Is Nothing Then
					_UPC_W = TearOff.UPC
				End If
				Return _UPC_W
			End Get
		End Property

		Public ReadOnly Property UseAssetTracking() As WhereParameter
			Get
				If _UseAssetTracking_W Is Nothing Then
					_UseAssetTracking_W = TearOff.UseAssetTracking
				End If
				Return _UseAssetTracking_W
			End Get
		End Property

		''' <summary>
		''' Asset01DE starts twenty numbered members that run to Asset20DE. All twenty follow the
		''' same fill-once code, one field per number.
		''' </summary>
		Public ReadOnly Property Asset01DE() As WhereParameter
			Get
				If _Asset01DE_W Is Nothing Then
					_Asset01DE_W = TearOff.Asset01DE
				End If
				Return _Asset01DE_W
			End Get
		End Property

		Public ReadOnly Property Asset02DE() As WhereParameter
			Get
				If _Asset02DE_W Is Nothing Then
					_Asset02DE_W = TearOff.Asset02DE
				End If
				Return _Asset02DE_W
			End Get
		End Property

		Public ReadOnly Property Asset03DE() As WhereParameter
			Get
				If _Asset03DE_W Is Nothing Then
					_Asset03DE_W = TearOff.Asset03DE
				End If
				Return _Asset03DE_W
			End Get
		End Property

		Public ReadOnly Property Asset04DE() As WhereParameter
			Get
				If _Asset04DE_W Is Nothing Then
					_Asset04DE_W = TearOff.Asset04DE
				End If
				Return _Asset04DE_W
			End Get
		End Property

		Public ReadOnly Property Asset05DE() As WhereParameter
			Get
				If _Asset05DE_W Is Nothing Then
					_Asset05DE_W = TearOff.Asset05DE
				End If
				Return _Asset05DE_W
			End Get
		End Property

		Public ReadOnly Property Asset06DE() As WhereParameter
			Get
				If _Asset06DE_W Is Nothing Then
					_Asset06DE_W = TearOff.Asset06DE
				End If
				Return _Asset06DE_W
			End Get
		End Property

		Public ReadOnly Property Asset07DE() As WhereParameter
			Get
				If _Asset07DE_W Is Nothing Then
					_Asset07DE_W = TearOff.Asset07DE
				End If
				Return _Asset07DE_W
			End Get
		End Property

		Public ReadOnly Property Asset08DE() As WhereParameter
			Get
				If _Asset08DE_W Is Nothing Then
					_Asset08DE_W = TearOff.Asset08DE
				End If
				Return _Asset08DE_W
			End Get
		End Property

		Public ReadOnly Property Asset09DE() As WhereParameter
			Get
				If _Asset09DE_W Is Nothing Then
					_Asset09DE_W = TearOff.Asset09DE
				End If
				Return _Asset09DE_W
			End Get
		End Property

		''' <summary>
		''' Asset10DE is in the middle of the asset run. As with every member, its getter must name
		''' its own field and TearOff member, or it would return another asset's parameter.
		''' </summary>
		Public ReadOnly Property Asset10DE() As WhereParameter
			Get
				If _Asset10DE_W Is Nothing Then
					_Asset10DE_W = TearOff.Asset10DE
				End If
				Return _Asset10DE_W
			End Get
		End Property

		Public ReadOnly Property Asset11DE() As WhereParameter
			Get
				If _Asset11DE_W Is Nothing Then
					_Asset11DE_W = TearOff.Asset11DE
				End If
				Return _Asset11DE_W
			End Get
		End Property

		Public ReadOnly Property Asset12DE() As WhereParameter
			Get
				If _Asset12DE_W Is Nothing Then
					_Asset12DE_W = TearOff.Asset12DE
				End If
				Return _Asset12DE_W
			End Get
		End Property

		Public ReadOnly Property Asset13DE() As WhereParameter
			Get
				If _Asset13DE_W Is Nothing Then
					_Asset13DE_W = TearOff.Asset13DE
				End If
				Return _Asset13DE_W
			End Get
		End Property

		Public ReadOnly Property Asset14DE() As WhereParameter
			Get
				If _Asset14DE_W Is Nothing Then
					_Asset14DE_W = TearOff.Asset14DE
				End If
				Return _Asset14DE_W
			End Get
		End Property

		Public ReadOnly Property Asset15DE() As WhereParameter
			Get
				If _Asset15DE_W Is Nothing Then
					_Asset15DE_W = TearOff.Asset15DE
				End If
				Return _Asset15DE_W
			End Get
		End Property

		Public ReadOnly Property Asset16DE() As WhereParameter
			Get
				If _Asset16DE_W Is Nothing Then
					_Asset16DE_W = TearOff.Asset16DE
				End If
				Return _Asset16DE_W
			End Get
		End Property

		Public ReadOnly Property Asset17DE() As WhereParameter
			Get
				If _Asset17DE_W Is Nothing Then
					_Asset17DE_W = TearOff.Asset17DE
				End If
				Return _Asset17DE_W
			End Get
		End Property

		Public ReadOnly Property Asset18DE() As WhereParameter
			Get
				If _Asset18DE_W Is Nothing Then
					_Asset18DE_W = TearOff.Asset18DE
				End If
				Return _Asset18DE_W
			End Get
		End Property

		Public ReadOnly Property Asset19DE() As WhereParameter
			Get
				If _Asset19DE_W Is Nothing Then
					_Asset19DE_W = TearOff.Asset19DE
				End If
				Return _Asset19DE_W
			End Get
		End Property

		''' <summary>
		''' Asset20DE closes the asset run. Any asset number added after it needs a getter here, a
		''' TearOff member and a line in WhereClauseReset.
		''' </summary>
		Public ReadOnly Property Asset20DE() As WhereParameter
			Get
				If _Asset20DE_W Is Nothing Then
					_Asset20DE_W = TearOff.Asset20DE
				End If
				Return _Asset20DE_W
			End Get
		End Property

		Public ReadOnly Property QBType() As WhereParameter
			Get
				If _QBType_W Is Nothing Then
					_QBType_W = TearOff.QBType
				End If
				Return _QBType_W
			End Get
		End Property

		Public ReadOnly Property SubCategory() As WhereParameter
			Get
				If _SubCategory_W Is Nothing Then
					_SubCategory_W = TearOff.SubCategory
				End If
				Return _SubCategory_W
			End Get
		End Property

		Public ReadOnly Property InfoSource() As WhereParameter
			Get
				If _InfoSource_W Is Nothing Then
					_InfoSource_W = TearOff.InfoSource
				End If
				Return _InfoSource_W
			End Get
		End Property

		Public ReadOnly Property UPCType() As WhereParameter
			Get
				If _UPCType_W Is Nothing Then
					_UPCType_W = TearOff.UPCType
				End If
				Return _UPCType_W
			End Get
		End Property

		''' <summary>
		''' GTIN and UNSPSC each cache one parameter per reset cycle, independent of UPC and
		''' UPCType.
		''' </summary>
		Public ReadOnly Property GTIN() As WhereParameter
			Get
				If _GTIN_W Is Nothing Then
					_GTIN_W = TearOff.GTIN
				End If
				Return _GTIN_W
			End Get
		End Property

		Public ReadOnly Property UNSPSC() As WhereParameter
			Get
				If _UNSPSC_W Is Nothing Then
					_UNSPSC_W = TearOff.UNSPSC
				End If
				Return _UNSPSC_W
			End Get
		End Property

		''' <summary>
		''' AdHocBidId follows the same pattern. The cached object stays in place, even across
		''' queries, until WhereClauseReset clears it.
		''' </summary>
		Public ReadOnly Property AdHocBidId() As WhereParameter
			Get
				If _AdHocBidId_W Is Nothing Then
					_AdHocBidId_W = TearOff.AdHocBidId
				End If
				Return _AdHocBidId_W
			End Get
		End Property

		Public ReadOnly Property Length() As WhereParameter
			Get
				If _Length_W Is Nothing Then
					_Length_W = TearOff.Length
				End If
				Return _Length_W
			End Get
		End Property

		''' <summary>
		''' QBOId is the last cached member. It is also the last field cleared in WhereClauseReset,
		''' and the two lists cover the same set of columns.
		''' </summary>
		Public ReadOnly Property QBOId() As WhereParameter
			Get
				If _QBOId_W Is Nothing Then
					_QBOId_W = TearOff.QBOId
				End If
				Return _QBOId_W
			End Get
		End Property

		''' <summary>
		''' Clears every filter at once. It needs both halves: the cached fields are set to Nothing,
		''' and the conditions the query already holds are flushed. Flushing alone would leave the
		''' getters returning cached parameters that the query no longer holds. Clearing the fields
		''' alone would leave the old conditions in the query.
		''' </summary>
		Public Sub WhereClauseReset()

			' Every _X_W cache field must be listed here, including those for ProductId, Model and
			' MFGNumber. Suppose a field is left out. After the flush it would still point at its
			' old parameter, and its getter would return that parameter without fetching from
			' TearOff again. When a column is added, its field belongs in this list too.
			_ProductId_W = Nothing
			' Model and MFGNumber, whose tear-off members appear above, have cache fields too.
			' They are cleared here exactly like the rest.
			_Model_W = Nothing
			_MFGNumber_W = Nothing
			_MFGName_W = Nothing
			_Supplier_W = Nothing
			_Description_W = Nothing
			_Features_W = Nothing
			_UnitCost_W = Nothing
			_MarkUp_W = Nothing
			_SellPrice_W = Nothing
			' These two lines clear two distinct fields. Removing either would leave that column's
			' old parameter cached after the flush.
			_IsTaxableAmount_W = Nothing
			_TaxableAMount_W = Nothing
			_CableHard_W = Nothing
			_Program_W = Nothing
			_Install_W = Nothing
			' Clearing _Phase_W has no effect on the numbered Phase hour fields. Those are cleared
			' on their own lines further down.
			_Phase_W = Nothing
			_PrewireHr_W = Nothing
			_TrimHr_W = Nothing
			_FinishHr_W = Nothing
			_HrLaborTotal_W = Nothing
			_IsTaxLabor_W = Nothing
			_Width_W = Nothing
			_Height_W = Nothing
			_Depth_W = Nothing
			_Weight_W = Nothing
			_Memo_W = Nothing
			_Category_W = Nothing
			_InstallNotes_W = Nothing
			_ProductImage_W = Nothing
			_Visible_W = Nothing
			_Created_W = Nothing
			_Updated_W = Nothing
			_LastDateAddedToBid_W = Nothing
			_Inventory_W = Nothing
			_Reserve_W = Nothing
			_Warehouse_W = Nothing
			' Each assignment is independent, so the order of the lines in this list does not
			' matter. What matters is that each field appears and that all of them come before the
			' flush.
			_RecNum_W = Nothing
			_Code_W = Nothing
			_ProductUrl_W = Nothing
			' QBId's field is cleared here. QBItem, QBType and QBOId are cleared on their own
			' lines; one does not imply the others.
			_QBId_W = Nothing
			_Unit_W = Nothing
			_RackUnits_W = Nothing
			_FieldBuyQty_W = Nothing
			_UnitType_W = Nothing
			_IsTaxSellPrice_W = Nothing
			_MSRP_W = Nothing
			_MAP_W = Nothing
			_IsDiscontinued_W = Nothing
			_QBItem_W = Nothing
			_IsPriceLevel_W = Nothing
			_Shipping_W = Nothing
			' RentUnit and the four rate fields that follow are five lines. Missing any one would
			' keep that column's parameter across a reset.
			_RentUnit_W = Nothing
			_RentDyRate_W = Nothing
			_RentWkRate_W = Nothing
			_RentMoRate_W = Nothing
			_RentYrRate_W = Nothing
			_IsOption_W = Nothing
			' The four User fields are cleared one by one, matching the four getters.
			_User1_W = Nothing
			_User2_W = Nothing
			_User3_W = Nothing
			_User4_W = Nothing
			_IsExRate_W = Nothing
			_UnitCostBase_W = Nothing
			_Margin_W = Nothing
			_SystemNameCode_W = Nothing
			_ShapeElevation_W = Nothing
			_ShapeFloorPlan_W = Nothing
			_StencilElevation_W = Nothing
			_StencilFloorPlan_W = Nothing
			_IsHide_W = Nothing
			_ChkUnitRecalc_W = Nothing
			' Phase4Hr through Phase10Hr are seven lines, one per number. None of them is cleared
			' by any other line.
			_Phase4Hr_W = Nothing
			_Phase5Hr_W = Nothing
			_Phase6Hr_W = Nothing
			_Phase7Hr_W = Nothing
			_Phase8Hr_W = Nothing
			_Phase9Hr_W = Nothing
			_Phase10Hr_W = Nothing
			_CableHardCost_W = Nothing
			_ProgramCost_W = Nothing
			_InstallCost_W = Nothing
			_IsFavorite_W = Nothing
			_Tier_W = Nothing
			_UPC_W = Nothing
			_UseAssetTracking_W = Nothing
			' The twenty asset fields are listed explicitly with no loop. A skipped number would
			' keep returning its stale parameter after the flush.
			_Asset01DE_W = Nothing
			_Asset02DE_W = Nothing
			_Asset03DE_W = Nothing
			_Asset04DE_W = Nothing
			_Asset05DE_W = Nothing
			_Asset06DE_W = Nothing
			_Asset07DE_W = Nothing
			_Asset08DE_W = Nothing
			_Asset09DE_W = Nothing
			_Asset10DE_W = Nothing
			_Asset11DE_W = Nothing
			_Asset12DE_W = Nothing
			_Asset13DE_W = Nothing
			_Asset14DE_W = Nothing
			_Asset15DE_W = Nothing
			_Asset16DE_W = Nothing
			_Asset17DE_W = Nothing
			_Asset18DE_W = Nothing
			_Asset19DE_W = Nothing
			' Asset20DE is the last of the asset fields. Its line, like Asset01DE's, is what lets
			' that column fetch from TearOff again on the next read.
			_Asset20DE_W = Nothing
			_QBType_W = Nothing
			_SubCategory_W = Nothing
			_InfoSource_W = Nothing
			_UPCType_W = Nothing
			_GTIN_W = Nothing
			_UNSPSC_W = Nothing
			_AdHocBidId_W = Nothing
			_Length_W = Nothing
			' QBOId is the last field cleared. A field for a new column can go anywhere in this
			' list, as long as it comes before the flush call.
			_QBOId_W = Nothing
			' Runs after all fields are cleared, so when the method returns both the caches and
			' the query's condition list are empty. The next read of any cached property then
			' fetches a fresh parameter from TearOff.
			Me._entity.Query.FlushWhereParameters()

		End Sub

	End Class
#End Region

End Class
End Namespace
