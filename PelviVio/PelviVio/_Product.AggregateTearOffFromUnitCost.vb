' Builds aggregate query terms for a Product entity on top of the MyGeneration dOOdads
' SqlClientEntity base. The nested TearOffAggregateParameter class, reached through the entity's
' AggregateClause, has one read-only property per Product column. Each getter creates an
' AggregateParameter from the column's name text and the matching Parameters member. It adds that
' object to the query of the owning entity, reached through _clause._entity, and then returns it.
' The data path is: caller reads a property, the getter builds the parameter, and the entity's
' Query receives it. So reading a property changes shared query state, and it must happen before
' that query is run.
#Region "Using directives"
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads
#End Region

Namespace PelviVio
Partial Public MustInherit Class _Product
	Inherits SqlClientEntity

		Partial Public Class AggregateClause

#Region "AggregateParameter TearOff's"
		Partial Public class TearOffAggregateParameter

			''' <summary>
			''' Every getter in this class follows the pattern seen here. The literal column text,
			''' the property name and the Parameters member are the same text ("UnitCost" three
			''' times). Anyone renaming a column must change all three together, or the name and the
			''' parameter will point at different columns.
			''' </summary>
			Public ReadOnly Property UnitCost() As AggregateParameter
				Get
					' The column name is a plain string, so a misspelling compiles without error
					' and only shows up when the query runs. The Parameters member next to it is
					' checked by the compiler.
					Dim where As AggregateParameter = New AggregateParameter("UnitCost", Parameters.UnitCost)
					' Registration is a side effect of reading the property, not a separate call.
					' Two reads of UnitCost create two distinct objects and hand both to
					' AddAggregateParameter. If _clause or its _entity is Nothing, this line
					' throws NullReferenceException before anything is registered.
					Me._clause._entity.Query.AddAggregateParameter(where)
					' The caller gets back the very object just passed to the query. Anything set
					' on it afterward applies to the registered entry, so the caller must not add
					' it to the query a second time.
					Return where
				End Get
			End Property

			''' <summary>
			''' Same build, register and return steps as UnitCost, with "MarkUp" as the column text
			''' and Parameters.MarkUp as its parameter.
			''' </summary>
			Public ReadOnly Property MarkUp() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("MarkUp", Parameters.MarkUp)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Reading SellPrice alone is enough to put a SellPrice aggregate into the entity's
			''' query, even if the returned object is discarded.
			''' </summary>
			Public ReadOnly Property SellPrice() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("SellPrice", Parameters.SellPrice)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The column text "IsTaxableAmount" differs from the next property's "TaxableAMount"
			''' only in its prefix and the case of one letter, so take care when editing either one.
			''' </summary>
			Public ReadOnly Property IsTaxableAmount() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsTaxableAmount", Parameters.IsTaxableAmount)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The literal keeps the capital M in "TaxableAMount" exactly as the property and
			''' Parameters.TaxableAMount do. Change all three together.
			''' </summary>
			Public ReadOnly Property TaxableAMount() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("TaxableAMount", Parameters.TaxableAMount)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' To aggregate CableHard in two different ways, read this property twice and configure
			''' each returned object; one read gives only one registered entry.
			''' </summary>
			Public ReadOnly Property CableHard() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("CableHard", Parameters.CableHard)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Program follows the shared pattern: it creates a new parameter for the "Program"
			''' column and registers it on each read.
			''' </summary>
			Public ReadOnly Property Program() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Program", Parameters.Program)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The column text "Install" is distinct from "InstallNotes" and "InstallCost" further
			''' down. Each has its own getter and its own Parameters member.
			''' </summary>
			Public ReadOnly Property Install() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Install", Parameters.Install)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase is a separate column from the numbered Phase4Hr to Phase10Hr getters below,
			''' and it registers under the text "Phase".
			''' </summary>
			Public ReadOnly Property Phase() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase", Parameters.Phase)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' PrewireHr, TrimHr and FinishHr are three independent getters. Reading all three adds
			''' three entries to the query, in the order they are read.
			''' </summary>
			Public ReadOnly Property PrewireHr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("PrewireHr", Parameters.PrewireHr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The order in which the caller reads these properties is the order in which the
			''' parameters reach AddAggregateParameter. TrimHr read after PrewireHr is added second.
			''' </summary>
			Public ReadOnly Property TrimHr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("TrimHr", Parameters.TrimHr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' FinishHr registers the "FinishHr" column. Like every getter here, it keeps nothing
			''' in the tear-off object itself; the only state change is in the entity's Query.
			''' </summary>
			Public ReadOnly Property FinishHr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("FinishHr", Parameters.FinishHr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' HrLaborTotal is registered like any other column here; this getter adds no other
			''' column to the query.
			''' </summary>
			Public ReadOnly Property HrLaborTotal() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("HrLaborTotal", Parameters.HrLaborTotal)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsTaxLabor builds its parameter from Parameters.IsTaxLabor, so the parameter's
			''' definition comes from that member, not from this getter.
			''' </summary>
			Public ReadOnly Property IsTaxLabor() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsTaxLabor", Parameters.IsTaxLabor)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Width, Height, Depth and Weight are separate getters. To aggregate all four, read
			''' each once, which gives four entries.
			''' </summary>
			Public ReadOnly Property Width() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Width", Parameters.Width)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Height follows the same pattern: new object, add to the entity's query, return the
			''' same reference.
			''' </summary>
			Public ReadOnly Property Height() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Height", Parameters.Height)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Depth registers under the literal "Depth". A typo there would still compile.
			''' </summary>
			Public ReadOnly Property Depth() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Depth", Parameters.Depth)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Weight: a second read creates a second, independent parameter, not a reference to
			''' the first one.
			''' </summary>
			Public ReadOnly Property Weight() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Weight", Parameters.Weight)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Memo gets an aggregate getter like every other column here; this code puts no limit
			''' on which columns may be aggregated.
			''' </summary>
			Public ReadOnly Property Memo() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Memo", Parameters.Memo)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Category registers the "Category" column on each read of the property.
			''' </summary>
			Public ReadOnly Property Category() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Category", Parameters.Category)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' InstallNotes is kept apart from Install by its own literal and Parameters member.
			''' </summary>
			Public ReadOnly Property InstallNotes() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("InstallNotes", Parameters.InstallNotes)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ProductImage follows the same unconditional build-and-register path as the other
			''' getters.
			''' </summary>
			Public ReadOnly Property ProductImage() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ProductImage", Parameters.ProductImage)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Visible registers "Visible". Nothing in the getter checks state first, so each read
			''' adds one entry.
			''' </summary>
			Public ReadOnly Property Visible() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Visible", Parameters.Visible)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Created and Updated are separate getters. Reading both adds two parameters to the
			''' entity's query.
			''' </summary>
			Public ReadOnly Property Created() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Created", Parameters.Created)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Updated builds from Parameters.Updated and returns the object it registered.
			''' </summary>
			Public ReadOnly Property Updated() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Updated", Parameters.Updated)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' LastDateAddedToBid is the longest column text in this class. It is passed verbatim
			''' and must match Parameters.LastDateAddedToBid.
			''' </summary>
			Public ReadOnly Property LastDateAddedToBid() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("LastDateAddedToBid", Parameters.LastDateAddedToBid)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Inventory, Reserve and Warehouse each register their own column. The getters do not
			''' depend on one another.
			''' </summary>
			Public ReadOnly Property Inventory() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Inventory", Parameters.Inventory)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Reserve follows the same three steps: build, add to the query, return.
			''' </summary>
			Public ReadOnly Property Reserve() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Reserve", Parameters.Reserve)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Warehouse registers "Warehouse" on every read.
			''' </summary>
			Public ReadOnly Property Warehouse() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Warehouse", Parameters.Warehouse)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RecNum gets an aggregate getter built the same way as the non-key columns.
			''' </summary>
			Public ReadOnly Property RecNum() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RecNum", Parameters.RecNum)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Code registers the literal "Code" with Parameters.Code.
			''' </summary>
			Public ReadOnly Property Code() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Code", Parameters.Code)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ProductUrl follows the shared build-and-register pattern.
			''' </summary>
			Public ReadOnly Property ProductUrl() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ProductUrl", Parameters.ProductUrl)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' QBId and QBItem below are separate columns with separate literals. Mixing up the two
			''' texts would register the wrong column.
			''' </summary>
			Public ReadOnly Property QBId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("QBId", Parameters.QBId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Unit, UnitType, UnitCost and UnitCostBase share a prefix but are distinct literals;
			''' each getter names its column in full.
			''' </summary>
			Public ReadOnly Property Unit() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Unit", Parameters.Unit)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RackUnits registers "RackUnits" and hands back the same object it added.
			''' </summary>
			Public ReadOnly Property RackUnits() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RackUnits", Parameters.RackUnits)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' FieldBuyQty follows the shared pattern, with one new query entry per read.
			''' </summary>
			Public ReadOnly Property FieldBuyQty() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("FieldBuyQty", Parameters.FieldBuyQty)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' UnitType is a separate column from Unit, with its own Parameters member.
			''' </summary>
			Public ReadOnly Property UnitType() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("UnitType", Parameters.UnitType)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsTaxSellPrice registers its own column; it does not touch the SellPrice entry.
			''' </summary>
			Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsTaxSellPrice", Parameters.IsTaxSellPrice)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' MSRP and MAP keep their all-capital spelling in the literal, the property and the
			''' Parameters member alike.
			''' </summary>
			Public ReadOnly Property MSRP() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("MSRP", Parameters.MSRP)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' MAP is a three-letter literal passed exactly as written.
			''' </summary>
			Public ReadOnly Property MAP() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("MAP", Parameters.MAP)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsDiscontinued registers "IsDiscontinued". Reading it changes the query even if the
			''' result is discarded.
			''' </summary>
			Public ReadOnly Property IsDiscontinued() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsDiscontinued", Parameters.IsDiscontinued)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' QBItem: see QBId above; the literals differ after "QB".
			''' </summary>
			Public ReadOnly Property QBItem() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("QBItem", Parameters.QBItem)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsPriceLevel follows the same build, register and return steps.
			''' </summary>
			Public ReadOnly Property IsPriceLevel() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsPriceLevel", Parameters.IsPriceLevel)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Shipping registers the "Shipping" column with Parameters.Shipping.
			''' </summary>
			Public ReadOnly Property Shipping() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Shipping", Parameters.Shipping)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RentUnit and the four rate getters after it (RentDyRate, RentWkRate, RentMoRate,
			''' RentYrRate) each add their own entry. Reading all five adds five parameters.
			''' </summary>
			Public ReadOnly Property RentUnit() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RentUnit", Parameters.RentUnit)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RentDyRate registers under its literal.
			''' </summary>
			Public ReadOnly Property RentDyRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RentDyRate", Parameters.RentDyRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RentWkRate is built the same way and returns the object it added.
			''' </summary>
			Public ReadOnly Property RentWkRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RentWkRate", Parameters.RentWkRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RentMoRate adds one query entry per read.
			''' </summary>
			Public ReadOnly Property RentMoRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RentMoRate", Parameters.RentMoRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' RentYrRate is the last of the rent getters; its literal matches
			''' Parameters.RentYrRate.
			''' </summary>
			Public ReadOnly Property RentYrRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("RentYrRate", Parameters.RentYrRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsOption follows the shared pattern.
			''' </summary>
			Public ReadOnly Property IsOption() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsOption", Parameters.IsOption)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' User1 to User4 are four getters that differ only in their trailing digit. Each
			''' literal must keep its digit so that it matches its Parameters member.
			''' </summary>
			Public ReadOnly Property User1() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("User1", Parameters.User1)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' User2 registers "User2".
			''' </summary>
			Public ReadOnly Property User2() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("User2", Parameters.User2)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' User3 registers "User3".
			''' </summary>
			Public ReadOnly Property User3() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("User3", Parameters.User3)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' User4 registers "User4".
			''' </summary>
			Public ReadOnly Property User4() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("User4", Parameters.User4)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsExRate follows the same build, register and return steps.
			''' </summary>
			Public ReadOnly Property IsExRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsExRate", Parameters.IsExRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' UnitCostBase is a separate column from UnitCost, and reading it does not register
			''' UnitCost.
			''' </summary>
			Public ReadOnly Property UnitCostBase() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("UnitCostBase", Parameters.UnitCostBase)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Margin registers "Margin" with Parameters.Margin.
			''' </summary>
			Public ReadOnly Property Margin() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Margin", Parameters.Margin)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' SystemNameCode follows the shared pattern.
			''' </summary>
			Public ReadOnly Property SystemNameCode() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("SystemNameCode", Parameters.SystemNameCode)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ShapeElevation and ShapeFloorPlan, and the Stencil pair after them, are four
			''' independent getters with four separate literals.
			''' </summary>
			Public ReadOnly Property ShapeElevation() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ShapeElevation", Parameters.ShapeElevation)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ShapeFloorPlan adds its own entry on each read.
			''' </summary>
			Public ReadOnly Property ShapeFloorPlan() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ShapeFloorPlan", Parameters.ShapeFloorPlan)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' StencilElevation is built the same way as ShapeElevation but under its own column
			''' text.
			''' </summary>
			Public ReadOnly Property StencilElevation() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("StencilElevation", Parameters.StencilElevation)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' StencilFloorPlan registers "StencilFloorPlan".
			''' </summary>
			Public ReadOnly Property StencilFloorPlan() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("StencilFloorPlan", Parameters.StencilFloorPlan)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsHide follows the shared pattern.
			''' </summary>
			Public ReadOnly Property IsHide() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsHide", Parameters.IsHide)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ChkUnitRecalc registers "ChkUnitRecalc" and returns the object it added.
			''' </summary>
			Public ReadOnly Property ChkUnitRecalc() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ChkUnitRecalc", Parameters.ChkUnitRecalc)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The numbered Phase getters in this class start at Phase4Hr and run to Phase10Hr. The
			''' digit is part of the literal, as in "Phase4Hr".
			''' </summary>
			Public ReadOnly Property Phase4Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase4Hr", Parameters.Phase4Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase5Hr registers under "Phase5Hr".
			''' </summary>
			Public ReadOnly Property Phase5Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase5Hr", Parameters.Phase5Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase6Hr registers under "Phase6Hr".
			''' </summary>
			Public ReadOnly Property Phase6Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase6Hr", Parameters.Phase6Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase7Hr registers under "Phase7Hr".
			''' </summary>
			Public ReadOnly Property Phase7Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase7Hr", Parameters.Phase7Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase8Hr registers under "Phase8Hr".
			''' </summary>
			Public ReadOnly Property Phase8Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase8Hr", Parameters.Phase8Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase9Hr registers under "Phase9Hr".
			''' </summary>
			Public ReadOnly Property Phase9Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase9Hr", Parameters.Phase9Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Phase10Hr has a two-digit number. Its literal "Phase10Hr" must not be confused with
			''' Phase1-style names when editing.
			''' </summary>
			Public ReadOnly Property Phase10Hr() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Phase10Hr", Parameters.Phase10Hr)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' CableHardCost, ProgramCost and InstallCost are separate columns from CableHard,
			''' Program and Install. Each has its own getter.
			''' </summary>
			Public ReadOnly Property CableHardCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("CableHardCost", Parameters.CableHardCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' ProgramCost registers "ProgramCost".
			''' </summary>
			Public ReadOnly Property ProgramCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("ProgramCost", Parameters.ProgramCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' InstallCost registers "InstallCost".
			''' </summary>
			Public ReadOnly Property InstallCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("InstallCost", Parameters.InstallCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' IsFavorite follows the shared pattern.
			''' </summary>
			Public ReadOnly Property IsFavorite() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("IsFavorite", Parameters.IsFavorite)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Tier registers "Tier" with Parameters.Tier.
			''' </summary>
			Public ReadOnly Property Tier() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Tier", Parameters.Tier)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' UPC keeps its all-capital spelling throughout.
			''' </summary>
			Public ReadOnly Property UPC() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("UPC", Parameters.UPC)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' UseAssetTracking registers its own column, separate from the Asset getters below.
			''' </summary>
			Public ReadOnly Property UseAssetTracking() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("UseAssetTracking", Parameters.UseAssetTracking)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset01DE to Asset07DE use zero-padded two-digit numbers. The literal "Asset01DE"
			''' must keep the leading zero to match its Parameters member.
			''' </summary>
			Public ReadOnly Property Asset01DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset01DE", Parameters.Asset01DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset02DE registers "Asset02DE".
			''' </summary>
			Public ReadOnly Property Asset02DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset02DE", Parameters.Asset02DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset03DE registers "Asset03DE".
			''' </summary>
			Public ReadOnly Property Asset03DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset03DE", Parameters.Asset03DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset04DE registers "Asset04DE".
			''' </summary>
			Public ReadOnly Property Asset04DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset04DE", Parameters.Asset04DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset05DE registers "Asset05DE".
			''' </summary>
			Public ReadOnly Property Asset05DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset05DE", Parameters.Asset05DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset06DE registers "Asset06DE".
			''' </summary>
			Public ReadOnly Property Asset06DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset06DE", Parameters.Asset06DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset07DE is the last getter in the class. It follows the same build, register and
			''' return steps as UnitCost at the top.
			''' </summary>
			Public ReadOnly Property Asset07DE() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter("Asset07DE", Parameters.Asset07DE)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


		End Class
#End Region	

	End Class

	
End Class
End Namespace
