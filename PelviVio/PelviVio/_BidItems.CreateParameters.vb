' Prepares a SqlCommand for the dOOdads SqlClientEntity base by adding one SqlParameter per column
' of the bid item table to the command's parameter collection. Each parameter object is taken from
' the shared Parameters set and gets its SourceColumn set to a table column name and its
' SourceVersion set to DataRowVersion.Current. That binding lets an ADO.NET DataAdapter fill every
' parameter from the row being saved, with no per-row code here. The command's text, type and
' connection are not touched.
Imports MyGeneration.dOOdads
Imports System.Data.SqlClient

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

#Region "Create Parameters"
    ' Create the parameters based on the fields of the SqlCommand
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        ' One variable is reused for every block: Add returns the parameter it was given, so p
        ' always refers to the parameter just added, and each pair of following assignments
        ' configures only that one.
        Dim p As SqlParameter
        ' SqlParameterCollection.Add throws if the object is already in another command's
        ' collection, so this call relies on Parameters.BidItemId returning an object not yet
        ' attached to any other command.
        p = cmd.Parameters.Add(Parameters.BidItemId)
        ' SourceColumn is what lets a DataAdapter read this parameter's value from a DataRow's
        ' column of the same name on each row it saves; if the string matches no column, the
        ' adapter raises an error for that row instead of sending a value.
        p.SourceColumn = "BidItemId"
        ' With Current, the key parameter carries the row's edited value. If BidItemId is changed
        ' in memory before saving, the command gets the new number, not the stored one. If this
        ' parameter is ever marked as output, the adapter writes the returned value back into this
        ' same column through the SourceColumn mapping.
        p.SourceVersion = DataRowVersion.Current

        ' Every later block repeats the same three steps with a different column. A new column
        ' needs a matching entry in Parameters, the exact table column name as the string, and the
        ' same SourceVersion, or the adapter will not fill it.
        p = cmd.Parameters.Add(Parameters.BidId)
        p.SourceColumn = "BidId"
        p.SourceVersion = DataRowVersion.Current

        ' SqlClient binds parameters by name, not by position, so the order of these blocks does
        ' not have to follow the column order of the table or of any statement text.
        p = cmd.Parameters.Add(Parameters.Counter)
        p.SourceColumn = "Counter"
        p.SourceVersion = DataRowVersion.Current

        ' A DBNull in the row's column reaches the database as DBNull through this mapping; no
        ' defaulting or conversion happens here, so null handling belongs to the column and the
        ' statement.
        p = cmd.Parameters.Add(Parameters.Quantity)
        p.SourceColumn = "Quantity"
        p.SourceVersion = DataRowVersion.Current

        ' The string given to SourceColumn must be the table column name exactly as used in the
        ' DataTable, even where it differs from the member name used on the Parameters side.
        p = cmd.Parameters.Add(Parameters.ProductModel)
        p.SourceColumn = "ProductModel"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Note)
        p.SourceColumn = "Note"
        p.SourceVersion = DataRowVersion.Current

        ' Every parameter added here uses DataRowVersion.Current, including ones that may appear
        ' in a WHERE clause, so no parameter in this method ever exposes a row's Original value.
        p = cmd.Parameters.Add(Parameters.RoomPrintPos)
        p.SourceColumn = "RoomPrintPos"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.RoomName)
        p.SourceColumn = "RoomName"
        p.SourceVersion = DataRowVersion.Current

        ' Both price columns are mapped independently from the row, so whatever values the row
        ' holds at save time are sent as they are; nothing in this method derives one price from
        ' the other.
        p = cmd.Parameters.Add(Parameters.UnitPrice)
        p.SourceColumn = "UnitPrice"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TotalPrice)
        p.SourceColumn = "TotalPrice"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Description)
        p.SourceColumn = "Description"
        p.SourceVersion = DataRowVersion.Current

        ' Flag columns go through the same mapping as numeric and text ones; the SqlDbType of each
        ' parameter is whatever the Parameters entry already carries, and this method does not
        ' change it.
        p = cmd.Parameters.Add(Parameters.Taxable)
        p.SourceColumn = "Taxable"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Linked)
        p.SourceColumn = "Linked"
        p.SourceVersion = DataRowVersion.Current

        ' The ItemPreWire, ItemTrim and ItemFinish columns start a set of three that is repeated
        ' below with the Hr and Rt suffixes, each mapped to its own column with no link between
        ' them in this code.
        p = cmd.Parameters.Add(Parameters.ItemPreWire)
        p.SourceColumn = "ItemPreWire"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemTrim)
        p.SourceColumn = "ItemTrim"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemFinish)
        p.SourceColumn = "ItemFinish"
        p.SourceVersion = DataRowVersion.Current

        ' Hr variants of the three columns above, mapped one to one; renaming a column means
        ' changing only its own string.
        p = cmd.Parameters.Add(Parameters.ItemPreWireHr)
        p.SourceColumn = "ItemPreWireHr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemTrimHr)
        p.SourceColumn = "ItemTrimHr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemFinishHr)
        p.SourceColumn = "ItemFinishHr"
        p.SourceVersion = DataRowVersion.Current

        ' Rt variants complete the set of nine; their cost counterparts come much later under the
        ' CostRt suffix, not next to these.
        p = cmd.Parameters.Add(Parameters.ItemPreWireRt)
        p.SourceColumn = "ItemPreWireRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemTrimRt)
        p.SourceColumn = "ItemTrimRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemFinishRt)
        p.SourceColumn = "ItemFinishRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TaxableLabor)
        p.SourceColumn = "TaxableLabor"
        p.SourceVersion = DataRowVersion.Current

        ' The SourceColumn string here begins with a lowercase i while the Parameters member is
        ' IsHide. The DataTable column name is what counts, so a renamed column must keep this
        ' string in step, not the member name.
        p = cmd.Parameters.Add(Parameters.IsHide)
        p.SourceColumn = "isHide"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Features)
        p.SourceColumn = "Features"
        p.SourceVersion = DataRowVersion.Current

        ' These three columns have matching Cost columns mapped further down, each bound
        ' separately.
        p = cmd.Parameters.Add(Parameters.ItemCable)
        p.SourceColumn = "ItemCable"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemProgram)
        p.SourceColumn = "ItemProgram"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemInstall)
        p.SourceColumn = "ItemInstall"
        p.SourceVersion = DataRowVersion.Current

        ' The Is-prefixed columns here are each bound on their own; this method sets no relation
        ' between them, such as one flag requiring another.
        p = cmd.Parameters.Add(Parameters.IsOrderNow)
        p.SourceColumn = "IsOrderNow"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsOrdered)
        p.SourceColumn = "IsOrdered"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsReceived)
        p.SourceColumn = "IsReceived"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsInstalled)
        p.SourceColumn = "IsInstalled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Phase)
        p.SourceColumn = "Phase"
        p.SourceVersion = DataRowVersion.Current

        ' Dimension columns are plain value mappings like the rest, with Current as the version.
        p = cmd.Parameters.Add(Parameters.Width)
        p.SourceColumn = "Width"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Height)
        p.SourceColumn = "Height"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Depth)
        p.SourceColumn = "Depth"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Weight)
        p.SourceColumn = "Weight"
        p.SourceVersion = DataRowVersion.Current

        ' ProductUnitPrice sits apart from UnitPrice above; each has its own parameter and each is
        ' read from its own column.
        p = cmd.Parameters.Add(Parameters.ProductUnitPrice)
        p.SourceColumn = "ProductUnitPrice"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemMFGNumber)
        p.SourceColumn = "ItemMFGNumber"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemSupplier)
        p.SourceColumn = "ItemSupplier"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemMFGName)
        p.SourceColumn = "ItemMFGName"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemImage)
        p.SourceColumn = "ItemImage"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductUrl)
        p.SourceColumn = "ProductUrl"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.UnitType)
        p.SourceColumn = "UnitType"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsTaxSellPrice)
        p.SourceColumn = "IsTaxSellPrice"
        p.SourceVersion = DataRowVersion.Current

        ' QBId is paired further down with QBtype, but the two are bound in separate blocks with
        ' no dependency between them here.
        p = cmd.Parameters.Add(Parameters.QBId)
        p.SourceColumn = "QBId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProdSerial)
        p.SourceColumn = "ProdSerial"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsOption)
        p.SourceColumn = "IsOption"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemShipping)
        p.SourceColumn = "ItemShipping"
        p.SourceVersion = DataRowVersion.Current

        ' The rent term, unit and four rate columns below are bound in sequence, each to a column
        ' of the same name.
        p = cmd.Parameters.Add(Parameters.RentTerm)
        p.SourceColumn = "RentTerm"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.RentUnit)
        p.SourceColumn = "RentUnit"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsPriceLevel)
        p.SourceColumn = "IsPriceLevel"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemRentDyRate)
        p.SourceColumn = "ItemRentDyRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemRentWkRate)
        p.SourceColumn = "ItemRentWkRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemRentMoRate)
        p.SourceColumn = "ItemRentMoRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemRentYrRate)
        p.SourceColumn = "ItemRentYrRate"
        p.SourceVersion = DataRowVersion.Current

        ' UnitPriceBase has a counterpart, ProductUnitPriceBase, mapped later in the method.
        p = cmd.Parameters.Add(Parameters.UnitPriceBase)
        p.SourceColumn = "UnitPriceBase"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsInvoiceNow)
        p.SourceColumn = "IsInvoiceNow"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsInvoiced)
        p.SourceColumn = "IsInvoiced"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SystemNameCode)
        p.SourceColumn = "SystemNameCode"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SystemPrintPos)
        p.SourceColumn = "SystemPrintPos"
        p.SourceVersion = DataRowVersion.Current

        ' Phase columns 4 to 10 follow the same pattern as the three named ones above: first the
        ' base columns, then the Hr set, then the Rt set, then the CostRt set, each seven blocks
        ' long.
        p = cmd.Parameters.Add(Parameters.ItemPhase4)
        p.SourceColumn = "ItemPhase4"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase5)
        p.SourceColumn = "ItemPhase5"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase6)
        p.SourceColumn = "ItemPhase6"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase7)
        p.SourceColumn = "ItemPhase7"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase8)
        p.SourceColumn = "ItemPhase8"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase9)
        p.SourceColumn = "ItemPhase9"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase10)
        p.SourceColumn = "ItemPhase10"
        p.SourceVersion = DataRowVersion.Current

        ' Hr set for phases 4 to 10; the string suffix Hr must match the table column exactly.
        p = cmd.Parameters.Add(Parameters.ItemPhase4Hr)
        p.SourceColumn = "ItemPhase4Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase5Hr)
        p.SourceColumn = "ItemPhase5Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase6Hr)
        p.SourceColumn = "ItemPhase6Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase7Hr)
        p.SourceColumn = "ItemPhase7Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase8Hr)
        p.SourceColumn = "ItemPhase8Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase9Hr)
        p.SourceColumn = "ItemPhase9Hr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase10Hr)
        p.SourceColumn = "ItemPhase10Hr"
        p.SourceVersion = DataRowVersion.Current

        ' Rt set for phases 4 to 10.
        p = cmd.Parameters.Add(Parameters.ItemPhase4Rt)
        p.SourceColumn = "ItemPhase4Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase5Rt)
        p.SourceColumn = "ItemPhase5Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase6Rt)
        p.SourceColumn = "ItemPhase6Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase7Rt)
        p.SourceColumn = "ItemPhase7Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase8Rt)
        p.SourceColumn = "ItemPhase8Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase9Rt)
        p.SourceColumn = "ItemPhase9Rt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase10Rt)
        p.SourceColumn = "ItemPhase10Rt"
        p.SourceVersion = DataRowVersion.Current

        ' CostRt set for phases 4 to 10.
        p = cmd.Parameters.Add(Parameters.ItemPhase4CostRt)
        p.SourceColumn = "ItemPhase4CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase5CostRt)
        p.SourceColumn = "ItemPhase5CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase6CostRt)
        p.SourceColumn = "ItemPhase6CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase7CostRt)
        p.SourceColumn = "ItemPhase7CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase8CostRt)
        p.SourceColumn = "ItemPhase8CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase9CostRt)
        p.SourceColumn = "ItemPhase9CostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemPhase10CostRt)
        p.SourceColumn = "ItemPhase10CostRt"
        p.SourceVersion = DataRowVersion.Current

        ' The cost columns for the first three named items come after the numbered ones. This
        ' string is spelled ItemPrewireCostRt, with a lowercase w, unlike ItemPreWire above, and
        ' it must match the table column exactly as written here.
        p = cmd.Parameters.Add(Parameters.ItemPrewireCostRt)
        p.SourceColumn = "ItemPrewireCostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemTrimCostRt)
        p.SourceColumn = "ItemTrimCostRt"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemFinishCostRt)
        p.SourceColumn = "ItemFinishCostRt"
        p.SourceVersion = DataRowVersion.Current

        ' TotalLabor is read from the row like any other column; no total is computed in this
        ' method.
        p = cmd.Parameters.Add(Parameters.TotalLabor)
        p.SourceColumn = "TotalLabor"
        p.SourceVersion = DataRowVersion.Current

        ' Cost counterparts to ItemCable, ItemProgram and ItemInstall from the earlier block.
        p = cmd.Parameters.Add(Parameters.ItemCableCost)
        p.SourceColumn = "ItemCableCost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemProgramCost)
        p.SourceColumn = "ItemProgramCost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemInstallCost)
        p.SourceColumn = "ItemInstallCost"
        p.SourceVersion = DataRowVersion.Current

        ' IsAllocated and IsExRate are flags; the numeric AllocatedQty appears later in its own
        ' block.
        p = cmd.Parameters.Add(Parameters.IsAllocated)
        p.SourceColumn = "IsAllocated"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsExRate)
        p.SourceColumn = "IsExRate"
        p.SourceVersion = DataRowVersion.Current

        ' Counterpart of UnitPriceBase, bound separately.
        p = cmd.Parameters.Add(Parameters.ProductUnitPriceBase)
        p.SourceColumn = "ProductUnitPriceBase"
        p.SourceVersion = DataRowVersion.Current

        ' Quantity columns are each taken directly from the row; this method does not check them
        ' against Quantity or against each other.
        p = cmd.Parameters.Add(Parameters.ReceivedQty)
        p.SourceColumn = "ReceivedQty"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BackOrderQty)
        p.SourceColumn = "BackOrderQty"
        p.SourceVersion = DataRowVersion.Current

        ' The last-update user and time are sent from the row's Current values, so the row must
        ' already hold them when the command runs, because this method does not stamp them.
        p = cmd.Parameters.Add(Parameters.LastUpdateUserId)
        p.SourceColumn = "LastUpdateUserId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.LastUpdateDateTime)
        p.SourceColumn = "LastUpdateDateTime"
        p.SourceVersion = DataRowVersion.Current

        ' The Asset01 to Asset20 columns come in pairs, a DE column followed by a Data column,
        ' forty blocks in all, each bound by its exact name.
        p = cmd.Parameters.Add(Parameters.Asset01DE)
        p.SourceColumn = "Asset01DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset01Data)
        p.SourceColumn = "Asset01Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset02DE)
        p.SourceColumn = "Asset02DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset02Data)
        p.SourceColumn = "Asset02Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset03DE)
        p.SourceColumn = "Asset03DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset03Data)
        p.SourceColumn = "Asset03Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset04DE)
        p.SourceColumn = "Asset04DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset04Data)
        p.SourceColumn = "Asset04Data"
        p.SourceVersion = DataRowVersion.Current

        ' Pairs continue with the same DE then Data order; the order does not affect binding,
        ' since SqlClient matches by name.
        p = cmd.Parameters.Add(Parameters.Asset05DE)
        p.SourceColumn = "Asset05DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset05Data)
        p.SourceColumn = "Asset05Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset06DE)
        p.SourceColumn = "Asset06DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset06Data)
        p.SourceColumn = "Asset06Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset07DE)
        p.SourceColumn = "Asset07DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset07Data)
        p.SourceColumn = "Asset07Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset08DE)
        p.SourceColumn = "Asset08DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset08Data)
        p.SourceColumn = "Asset08Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset09DE)
        p.SourceColumn = "Asset09DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset09Data)
        p.SourceColumn = "Asset09Data"
        p.SourceVersion = DataRowVersion.Current

        ' Pair numbers from 10 on use two digits without a leading zero, while 01 to 09 keep one,
        ' so the strings must match the table exactly as written.
        p = cmd.Parameters.Add(Parameters.Asset10DE)
        p.SourceColumn = "Asset10DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset10Data)
        p.SourceColumn = "Asset10Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset11DE)
        p.SourceColumn = "Asset11DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset11Data)
        p.SourceColumn = "Asset11Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset12DE)
        p.SourceColumn = "Asset12DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset12Data)
        p.SourceColumn = "Asset12Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset13DE)
        p.SourceColumn = "Asset13DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset13Data)
        p.SourceColumn = "Asset13Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset14DE)
        p.SourceColumn = "Asset14DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset14Data)
        p.SourceColumn = "Asset14Data"
        p.SourceVersion = DataRowVersion.Current

        ' Pairs 15 to 20 follow the same rule; adding a pair 21 would need a new Parameters entry
        ' as well as a new block here.
        p = cmd.Parameters.Add(Parameters.Asset15DE)
        p.SourceColumn = "Asset15DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset15Data)
        p.SourceColumn = "Asset15Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset16DE)
        p.SourceColumn = "Asset16DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset16Data)
        p.SourceColumn = "Asset16Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset17DE)
        p.SourceColumn = "Asset17DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset17Data)
        p.SourceColumn = "Asset17Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset18DE)
        p.SourceColumn = "Asset18DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset18Data)
        p.SourceColumn = "Asset18Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset19DE)
        p.SourceColumn = "Asset19DE"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset19Data)
        p.SourceColumn = "Asset19Data"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Asset20DE)
        p.SourceColumn = "Asset20DE"
        p.SourceVersion = DataRowVersion.Current

        ' Last of the asset pairs; the remaining blocks return to single columns.
        p = cmd.Parameters.Add(Parameters.Asset20Data)
        p.SourceColumn = "Asset20Data"
        p.SourceVersion = DataRowVersion.Current

        ' QBtype is written with a lowercase t in both the member and the column string, unlike
        ' the QBId column above.
        p = cmd.Parameters.Add(Parameters.QBtype)
        p.SourceColumn = "QBtype"
        p.SourceVersion = DataRowVersion.Current

        ' MSRP and MAP are mapped directly like the other price columns.
        p = cmd.Parameters.Add(Parameters.MSRP)
        p.SourceColumn = "MSRP"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.MAP)
        p.SourceColumn = "MAP"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsOrderRequested)
        p.SourceColumn = "IsOrderRequested"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsOrderApproved)
        p.SourceColumn = "IsOrderApproved"
        p.SourceVersion = DataRowVersion.Current

        ' JobLineStatus is sent as stored in the row; no status transition is checked here.
        p = cmd.Parameters.Add(Parameters.JobLineStatus)
        p.SourceColumn = "JobLineStatus"
        p.SourceVersion = DataRowVersion.Current

        ' AllocatedQty, ShippedQty and InstalledQty are three independent columns, none derived
        ' here from the others.
        p = cmd.Parameters.Add(Parameters.AllocatedQty)
        p.SourceColumn = "AllocatedQty"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ShippedQty)
        p.SourceColumn = "ShippedQty"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.InstalledQty)
        p.SourceColumn = "InstalledQty"
        p.SourceVersion = DataRowVersion.Current

        ' The transfer columns form a group of eight, source and destination then a send set and a
        ' receive set, each of date, user and quantity.
        p = cmd.Parameters.Add(Parameters.TransferSource)
        p.SourceColumn = "TransferSource"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferDestination)
        p.SourceColumn = "TransferDestination"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferSendDate)
        p.SourceColumn = "TransferSendDate"
        p.SourceVersion = DataRowVersion.Current

        ' The ID suffix is uppercase in both TransferSendUserID and TransferReceiveUserID, unlike
        ' LastUpdateUserId above, and each string must match its column exactly.
        p = cmd.Parameters.Add(Parameters.TransferSendUserID)
        p.SourceColumn = "TransferSendUserID"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferSendQty)
        p.SourceColumn = "TransferSendQty"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferReceiveDate)
        p.SourceColumn = "TransferReceiveDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferReceiveUserID)
        p.SourceColumn = "TransferReceiveUserID"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TransferReceiveQty)
        p.SourceColumn = "TransferReceiveQty"
        p.SourceVersion = DataRowVersion.Current

        ' AssetToken and IsAsset are bound like the rest; nothing here ties them to the Asset01 to
        ' Asset20 pairs.
        p = cmd.Parameters.Add(Parameters.AssetToken)
        p.SourceColumn = "AssetToken"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsAsset)
        p.SourceColumn = "IsAsset"
        p.SourceVersion = DataRowVersion.Current

        ' ShipTo is the last parameter added. After this block the method returns with cmd holding
        ' every mapped parameter and nothing else changed on the command.
        p = cmd.Parameters.Add(Parameters.ShipTo)
        p.SourceColumn = "ShipTo"
        p.SourceVersion = DataRowVersion.Current

    End Sub

#End Region

End Class
End Namespace
