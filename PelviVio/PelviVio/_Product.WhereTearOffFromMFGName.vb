#Region "Includes"
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads
#End Region

Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "TearOff's"
        Partial Public Class TearOffWhereParameter

            ''' <summary>
            ''' Each property is a factory with a side effect, not a plain accessor. Every read
            ''' builds a new WhereParameter and hands it to the entity's query. Reading MFGName
            ''' twice calls AddWhereParemeter twice and gives two conditions on the same column.
            ''' Store the returned parameter in a local when you need to touch it more than once.
            ''' The calls are made in the order the properties are read.
            ''' </summary>
            Public ReadOnly Property MFGName() As WhereParameter
                Get
                    ' The first argument is a string literal, kept apart from the property name.
                    ' Renaming the property leaves this string unchanged, and editing the string
                    ' changes the column the condition targets. The second argument pairs it with
                    ' the matching entry in Parameters. The operand starts as Equal.
                    Dim where As WhereParameter = New WhereParameter("MFGName", Parameters.MFGName, WhereParameter.Operand.Equal)
                    ' Registration happens inside the getter, before the value is returned. Merely
                    ' reading the property adds the condition to the query, even when the result
                    ' is thrown away. A debugger watch or tooltip that evaluates the property runs
                    ' this getter too, so inspecting it in a debug session can add conditions the
                    ' code never asked for.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' The instance returned here is the same one passed to AddWhereParemeter on
                    ' the line above, not a fresh parameter.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Supplier pairs the literal "Supplier" with Parameters.Supplier and the Equal
            ''' operand. Nothing in the getter checks that the literal and the Parameters member
            ''' refer to the same column, so when you edit one you must keep the other two in step
            ''' by hand.
            ''' </summary>
            Public ReadOnly Property Supplier() As WhereParameter
                Get
                    ' The condition is fully built before the query is touched. If this
                    ' constructor throws, the next line never runs and no Supplier condition is
                    ' registered.
                    Dim where As WhereParameter = New WhereParameter("Supplier", Parameters.Supplier, WhereParameter.Operand.Equal)
                    ' The query is reached through _clause, then _entity, then Query, the same
                    ' chain every getter in this class uses. All conditions added through one
                    ' tear-off therefore go to one entity's query.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' A caller who reads Supplier again to get a fresh object adds a second
                    ' Supplier condition rather than replacing this one.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' For example, reading Supplier and then Description on the same tear-off registers
            ''' two Equal conditions: Supplier first, Description second.
            ''' </summary>
            Public ReadOnly Property Description() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Description", Parameters.Description, WhereParameter.Operand.Equal)
                    ' Description is registered here with no check for a condition already present
                    ' on the same column, so a repeated read stacks another one.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Features pairs the literal "Features" with Parameters.Features. It is independent of
            ''' Description and Memo, and a condition on one leaves the others unfiltered.
            ''' </summary>
            Public ReadOnly Property Features() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Features", Parameters.Features, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' UnitCost, MarkUp and SellPrice are three independent getters. Nothing here relates
            ''' their values, so a condition on SellPrice puts no constraint on UnitCost or MarkUp.
            ''' </summary>
            Public ReadOnly Property UnitCost() As WhereParameter
                Get
                    ' The literal "UnitCost" is a full string, not a prefix. It names a different
                    ' column from "UnitCostBase", which is handled further down.
                    Dim where As WhereParameter = New WhereParameter("UnitCost", Parameters.UnitCost, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MarkUp pairs the literal "MarkUp" with Parameters.MarkUp, starting with the Equal
            ''' operand like its neighbours.
            ''' </summary>
            Public ReadOnly Property MarkUp() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("MarkUp", Parameters.MarkUp, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reading UnitCost, MarkUp and SellPrice in that order adds three conditions in that
            ''' order, one per read.
            ''' </summary>
            Public ReadOnly Property SellPrice() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SellPrice", Parameters.SellPrice, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsTaxableAmount uses the lower-case "m" spelling in both the literal and the
            ''' Parameters member.
            ''' </summary>
            Public ReadOnly Property IsTaxableAmount() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsTaxableAmount", Parameters.IsTaxableAmount, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' This literal keeps its mixed casing, "TaxableAMount", and is passed exactly as
            ''' written. It is a separate column from "IsTaxableAmount" above, so a filter on one
            ''' puts no constraint on the other.
            ''' </summary>
            Public ReadOnly Property TaxableAMount() As WhereParameter
                Get
                    ' Visual Basic resolves Parameters.TaxableAMount without regard to case, so
                    ' recasing that member reference changes nothing. The string literal is an
                    ' ordinary string value and keeps exactly the casing typed here.
                    Dim where As WhereParameter = New WhereParameter("TaxableAMount", Parameters.TaxableAMount, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' CableHard pairs the literal "CableHard" with Parameters.CableHard and follows the
            ''' same build, register and return sequence.
            ''' </summary>
            Public ReadOnly Property CableHard() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("CableHard", Parameters.CableHard, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The property name Program is used as it stands. Its literal "Program" and
            ''' Parameters.Program match it.
            ''' </summary>
            Public ReadOnly Property Program() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Program", Parameters.Program, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Install is a separate column from InstallNotes further down. Each needs its own read
            ''' to be filtered.
            ''' </summary>
            Public ReadOnly Property Install() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Install", Parameters.Install, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase has its own literal, "Phase". Reading it adds no condition on PrewireHr,
            ''' TrimHr, FinishHr or Phase4Hr through Phase8Hr.
            ''' </summary>
            Public ReadOnly Property Phase() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase", Parameters.Phase, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' PrewireHr, TrimHr and FinishHr each register a single Equal condition on their own
            ''' column. For example, reading all three adds three conditions, not one combined one.
            ''' </summary>
            Public ReadOnly Property PrewireHr() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("PrewireHr", Parameters.PrewireHr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TrimHr pairs the literal "TrimHr" with Parameters.TrimHr.
            ''' </summary>
            Public ReadOnly Property TrimHr() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("TrimHr", Parameters.TrimHr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' FinishHr pairs the literal "FinishHr" with Parameters.FinishHr. It is the last of
            ''' the three parts listed before HrLaborTotal.
            ''' </summary>
            Public ReadOnly Property FinishHr() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("FinishHr", Parameters.FinishHr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Only the HrLaborTotal column is filtered here. This getter does not combine
            ''' PrewireHr, TrimHr or FinishHr, so a total and its parts can each be filtered on
            ''' their own, or together by reading each property.
            ''' </summary>
            Public ReadOnly Property HrLaborTotal() As WhereParameter
                Get
                    ' The literal "HrLaborTotal" and Parameters.HrLaborTotal are the only column
                    ' references in this getter. No arithmetic is done here.
                    Dim where As WhereParameter = New WhereParameter("HrLaborTotal", Parameters.HrLaborTotal, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsTaxLabor is separate from IsTaxableAmount and IsTaxSellPrice. Each flag needs its
            ''' own read to be filtered.
            ''' </summary>
            Public ReadOnly Property IsTaxLabor() As WhereParameter
                Get
                    ' IsTaxLabor is built and registered the same way as the other flags, with the
                    ' Equal operand and the matching Parameters entry.
                    Dim where As WhereParameter = New WhereParameter("IsTaxLabor", Parameters.IsTaxLabor, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Width, Height and Depth are three separate getters. Filtering a size on all three
            ''' takes three reads, and each adds one Equal condition.
            ''' </summary>
            Public ReadOnly Property Width() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Width", Parameters.Width, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Height pairs the literal "Height" with Parameters.Height.
            ''' </summary>
            Public ReadOnly Property Height() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Height", Parameters.Height, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Depth pairs the literal "Depth" with Parameters.Depth.
            ''' </summary>
            Public ReadOnly Property Depth() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Depth", Parameters.Depth, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Weight is independent of the three dimension columns above. Reading it adds only a
            ''' Weight condition.
            ''' </summary>
            Public ReadOnly Property Weight() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Weight", Parameters.Weight, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Memo pairs the literal "Memo" with Parameters.Memo and starts with Equal, so the
            ''' condition as built is an exact match on the whole value.
            ''' </summary>
            Public ReadOnly Property Memo() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Memo", Parameters.Memo, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Category pairs the literal "Category" with Parameters.Category.
            ''' </summary>
            Public ReadOnly Property Category() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Category", Parameters.Category, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' InstallNotes has its own literal. Filtering it does not filter Install or Memo.
            ''' </summary>
            Public ReadOnly Property InstallNotes() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("InstallNotes", Parameters.InstallNotes, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ProductImage follows the same pattern: the literal "ProductImage" with
            ''' Parameters.ProductImage and the Equal operand.
            ''' </summary>
            Public ReadOnly Property ProductImage() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ProductImage", Parameters.ProductImage, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Visible and IsHide are distinct columns in this class. Filtering one leaves the
            ''' other unconstrained.
            ''' </summary>
            Public ReadOnly Property Visible() As WhereParameter
                Get
                    ' The literal "Visible" is paired with Parameters.Visible. Nothing here reads
                    ' or sets IsHide.
                    Dim where As WhereParameter = New WhereParameter("Visible", Parameters.Visible, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Created, Updated and LastDateAddedToBid are each filtered with the default Equal
            ''' operand, like every other column in this class.
            ''' </summary>
            Public ReadOnly Property Created() As WhereParameter
                Get
                    ' Created pairs the literal "Created" with Parameters.Created. For example,
                    ' reading Created and then Updated registers two conditions in that order.
                    Dim where As WhereParameter = New WhereParameter("Created", Parameters.Created, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Updated() As WhereParameter
                Get
                    ' Updated is registered on the same entity query as every other column read
                    ' through this tear-off.
                    Dim where As WhereParameter = New WhereParameter("Updated", Parameters.Updated, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property LastDateAddedToBid() As WhereParameter
                Get
                    ' LastDateAddedToBid has its own literal and Parameters entry. It is not
                    ' derived from Created or Updated here.
                    Dim where As WhereParameter = New WhereParameter("LastDateAddedToBid", Parameters.LastDateAddedToBid, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Inventory, Reserve and Warehouse are three separate getters. A condition on one
            ''' leaves the other two unfiltered.
            ''' </summary>
            Public ReadOnly Property Inventory() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Inventory", Parameters.Inventory, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Reserve pairs the literal "Reserve" with Parameters.Reserve.
            ''' </summary>
            Public ReadOnly Property Reserve() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Reserve", Parameters.Reserve, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Warehouse pairs the literal "Warehouse" with Parameters.Warehouse.
            ''' </summary>
            Public ReadOnly Property Warehouse() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Warehouse", Parameters.Warehouse, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' RecNum gets the same default Equal operand as every other column here. Nothing in
            ''' this getter treats it differently from a plain data field.
            ''' </summary>
            Public ReadOnly Property RecNum() As WhereParameter
                Get
                    ' The literal "RecNum" and Parameters.RecNum are paired exactly as in the
                    ' other getters.
                    Dim where As WhereParameter = New WhereParameter("RecNum", Parameters.RecNum, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Code pairs the literal "Code" with Parameters.Code. It is distinct from
            ''' SystemNameCode further down.
            ''' </summary>
            Public ReadOnly Property Code() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Code", Parameters.Code, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ProductUrl pairs the literal "ProductUrl" with Parameters.ProductUrl.
            ''' </summary>
            Public ReadOnly Property ProductUrl() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ProductUrl", Parameters.ProductUrl, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBId and QBItem are two separate getters with their own literals, so reading one
            ''' filters only its own column.
            ''' </summary>
            Public ReadOnly Property QBId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("QBId", Parameters.QBId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Unit, UnitType and RentUnit each use their own literal. A condition on Unit does not
            ''' reach the other two.
            ''' </summary>
            Public ReadOnly Property Unit() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Unit", Parameters.Unit, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' RackUnits pairs the literal "RackUnits" with Parameters.RackUnits.
            ''' </summary>
            Public ReadOnly Property RackUnits() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("RackUnits", Parameters.RackUnits, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' FieldBuyQty pairs the literal "FieldBuyQty" with Parameters.FieldBuyQty.
            ''' </summary>
            Public ReadOnly Property FieldBuyQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("FieldBuyQty", Parameters.FieldBuyQty, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' UnitType pairs the literal "UnitType" with Parameters.UnitType.
            ''' </summary>
            Public ReadOnly Property UnitType() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("UnitType", Parameters.UnitType, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsTaxSellPrice has its own literal, apart from SellPrice and the other tax flags.
            ''' Reading it adds one condition on that column only.
            ''' </summary>
            Public ReadOnly Property IsTaxSellPrice() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsTaxSellPrice", Parameters.IsTaxSellPrice, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MSRP and MAP are used as they stand. Each pairs its literal with the Parameters
            ''' member of the same name.
            ''' </summary>
            Public ReadOnly Property MSRP() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("MSRP", Parameters.MSRP, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MAP pairs the literal "MAP" with Parameters.MAP.
            ''' </summary>
            Public ReadOnly Property MAP() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("MAP", Parameters.MAP, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsDiscontinued pairs the literal "IsDiscontinued" with Parameters.IsDiscontinued and
            ''' starts with Equal.
            ''' </summary>
            Public ReadOnly Property IsDiscontinued() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsDiscontinued", Parameters.IsDiscontinued, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBItem pairs the literal "QBItem" with Parameters.QBItem.
            ''' </summary>
            Public ReadOnly Property QBItem() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("QBItem", Parameters.QBItem, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsPriceLevel pairs the literal "IsPriceLevel" with Parameters.IsPriceLevel.
            ''' </summary>
            Public ReadOnly Property IsPriceLevel() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsPriceLevel", Parameters.IsPriceLevel, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Shipping pairs the literal "Shipping" with Parameters.Shipping.
            ''' </summary>
            Public ReadOnly Property Shipping() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Shipping", Parameters.Shipping, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' RentUnit pairs the literal "RentUnit" with Parameters.RentUnit. It is read and
            ''' registered on its own, apart from the four rate getters that follow.
            ''' </summary>
            Public ReadOnly Property RentUnit() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("RentUnit", Parameters.RentUnit, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Each rent rate (RentDyRate, RentWkRate, RentMoRate, RentYrRate) maps to its own
            ''' column literal. A condition on one rate does not touch the others or RentUnit.
            ''' </summary>
            Public ReadOnly Property RentDyRate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("RentDyRate", Parameters.RentDyRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RentWkRate() As WhereParameter
                Get
                    ' RentWkRate pairs the literal "RentWkRate" with Parameters.RentWkRate.
                    Dim where As WhereParameter = New WhereParameter("RentWkRate", Parameters.RentWkRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RentMoRate() As WhereParameter
                Get
                    ' RentMoRate pairs the literal "RentMoRate" with Parameters.RentMoRate.
                    Dim where As WhereParameter = New WhereParameter("RentMoRate", Parameters.RentMoRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property RentYrRate() As WhereParameter
                Get
                    ' RentYrRate pairs the literal "RentYrRate" with Parameters.RentYrRate. It is
                    ' the last of the four rate getters.
                    Dim where As WhereParameter = New WhereParameter("RentYrRate", Parameters.RentYrRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsOption pairs the literal "IsOption" with Parameters.IsOption.
            ''' </summary>
            Public ReadOnly Property IsOption() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsOption", Parameters.IsOption, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' User1 through User4 differ only in the literal passed. Mixing up the string and the
            ''' property name here would silently filter the wrong one of the four columns.
            ''' </summary>
            Public ReadOnly Property User1() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("User1", Parameters.User1, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property User2() As WhereParameter
                Get
                    ' User2 pairs the literal "User2" with Parameters.User2.
                    Dim where As WhereParameter = New WhereParameter("User2", Parameters.User2, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property User3() As WhereParameter
                Get
                    ' User3 pairs the literal "User3" with Parameters.User3.
                    Dim where As WhereParameter = New WhereParameter("User3", Parameters.User3, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property User4() As WhereParameter
                Get
                    ' User4 pairs the literal "User4" with Parameters.User4.
                    Dim where As WhereParameter = New WhereParameter("User4", Parameters.User4, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsExRate pairs the literal "IsExRate" with Parameters.IsExRate and starts with
            ''' Equal.
            ''' </summary>
            Public ReadOnly Property IsExRate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsExRate", Parameters.IsExRate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' UnitCostBase has its own literal, apart from "UnitCost". Filtering one does not
            ''' filter the other.
            ''' </summary>
            Public ReadOnly Property UnitCostBase() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("UnitCostBase", Parameters.UnitCostBase, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Margin is a column of its own. Nothing here computes it from UnitCost, MarkUp or
            ''' SellPrice.
            ''' </summary>
            Public ReadOnly Property Margin() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Margin", Parameters.Margin, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' SystemNameCode pairs the literal "SystemNameCode" with Parameters.SystemNameCode.
            ''' </summary>
            Public ReadOnly Property SystemNameCode() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("SystemNameCode", Parameters.SystemNameCode, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The shape and stencil properties, each for elevation and floor plan, are four
            ''' separate columns. A filter on the elevation shape says nothing about the floor plan
            ''' entries.
            ''' </summary>
            Public ReadOnly Property ShapeElevation() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ShapeElevation", Parameters.ShapeElevation, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ShapeFloorPlan() As WhereParameter
                Get
                    ' ShapeFloorPlan pairs the literal "ShapeFloorPlan" with
                    ' Parameters.ShapeFloorPlan.
                    Dim where As WhereParameter = New WhereParameter("ShapeFloorPlan", Parameters.ShapeFloorPlan, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property StencilElevation() As WhereParameter
                Get
                    ' StencilElevation pairs the literal "StencilElevation" with
                    ' Parameters.StencilElevation.
                    Dim where As WhereParameter = New WhereParameter("StencilElevation", Parameters.StencilElevation, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property StencilFloorPlan() As WhereParameter
                Get
                    ' StencilFloorPlan pairs the literal "StencilFloorPlan" with
                    ' Parameters.StencilFloorPlan. It is the last of the four shape and stencil
                    ' getters.
                    Dim where As WhereParameter = New WhereParameter("StencilFloorPlan", Parameters.StencilFloorPlan, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsHide pairs the literal "IsHide" with Parameters.IsHide. Reading it adds no
            ''' condition on Visible.
            ''' </summary>
            Public ReadOnly Property IsHide() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("IsHide", Parameters.IsHide, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ChkUnitRecalc pairs the literal "ChkUnitRecalc" with Parameters.ChkUnitRecalc.
            ''' </summary>
            Public ReadOnly Property ChkUnitRecalc() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("ChkUnitRecalc", Parameters.ChkUnitRecalc, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase4Hr through Phase8Hr repeat the same pattern, one column literal each.
            ''' Filtering several phases means reading each property, which adds one condition per
            ''' read.
            ''' </summary>
            Public ReadOnly Property Phase4Hr() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase4Hr", Parameters.Phase4Hr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase5Hr() As WhereParameter
                Get
                    ' Phase5Hr pairs the literal "Phase5Hr" with Parameters.Phase5Hr.
                    Dim where As WhereParameter = New WhereParameter("Phase5Hr", Parameters.Phase5Hr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase6Hr() As WhereParameter
                Get
                    ' Phase6Hr pairs the literal "Phase6Hr" with Parameters.Phase6Hr.
                    Dim where As WhereParameter = New WhereParameter("Phase6Hr", Parameters.Phase6Hr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Phase7Hr() As WhereParameter
                Get
                    ' Phase7Hr pairs the literal "Phase7Hr" with Parameters.Phase7Hr.
                    Dim where As WhereParameter = New WhereParameter("Phase7Hr", Parameters.Phase7Hr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Phase8Hr is the last getter in the class. For example, reading Phase4Hr through
            ''' Phase8Hr in order registers five Equal conditions, Phase4Hr first.
            ''' </summary>
            Public ReadOnly Property Phase8Hr() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter("Phase8Hr", Parameters.Phase8Hr, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


        End Class
#End Region

    End Class
#End Region

End Class
End Namespace
