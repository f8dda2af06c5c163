' Adds more filter conditions to a bid-item entity's query through the dOOdads library, and lays
' out per-column aggregate slots. Inside the WhereClause, the TearOffWhereParameter class has one
' read-only property per column, from the Asset13 to Asset20 pairs through ShipTo. Each getter
' builds a WhereParameter from the column's ColumnNames constant and its Parameters entry. It
' registers that object on the entity's Query by going through the owning clause, then hands it
' back for the caller to set up. The AggregateClause part declares one AggregateParameter field
' per table column, plus a reference to the entity and a tear-off object.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _BidItems
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "TearOff's"
        Partial Public Class TearOffWhereParameter

            ''' <summary>
            ''' A getter with a side effect: each read makes a new WhereParameter and adds it to the
            ''' entity's query. Reading it twice leaves two separate conditions on Asset13DE, not
            ''' one. Evaluating this property in a watch window or a debugger tooltip also runs the
            ''' getter, so the condition is added there too.
            ''' </summary>
            Public ReadOnly Property Asset13DE() As WhereParameter
                Get
                    ' The ColumnNames constant and the Parameters entry must name the same column.
                    ' Pairing one column's name with another column's parameter would still
                    ' compile but would bind the wrong parameter in the WHERE clause.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset13DE, Parameters.Asset13DE)
                    ' The path goes from this tear-off to its owning WhereClause through _clause,
                    ' then to that clause's entity and its Query. The condition is registered
                    ' before it is returned, so it is already part of the query even if the caller
                    ' never touches the returned object.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    ' The caller gets the new parameter back so it can finish the condition in the
                    ' same expression that created it.
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The Data half of the Asset13 pair uses the same three steps as Asset13DE, only with
            ''' the Asset13Data name and parameter. The two can be filtered on their own or
            ''' together, each read adding its own condition.
            ''' </summary>
            Public ReadOnly Property Asset13Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset13Data, Parameters.Asset13Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset14DE follows the same add-and-return pattern. There is no check for an existing
            ''' condition on this column, so each repeated read stacks one more.
            ''' </summary>
            Public ReadOnly Property Asset14DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset14DE, Parameters.Asset14DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset14Data likewise builds, registers and returns a fresh parameter per read.
            ''' </summary>
            Public ReadOnly Property Asset14Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset14Data, Parameters.Asset14Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset15DE: the condition joins the query when the property is read, not when a value
            ''' is later given to it.
            ''' </summary>
            Public ReadOnly Property Asset15DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset15DE, Parameters.Asset15DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset15Data pairs its own ColumnNames and Parameters entries; keep both in step if
            ''' this column is renamed.
            ''' </summary>
            Public ReadOnly Property Asset15Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset15Data, Parameters.Asset15Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset16DE uses the same path through _clause._entity.Query as every other property
            ''' in this class.
            ''' </summary>
            Public ReadOnly Property Asset16DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset16DE, Parameters.Asset16DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Asset16Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset16Data, Parameters.Asset16Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset17DE, like its neighbours, keeps no state in the tear-off itself. The only
            ''' lasting effect of a read is the entry added to the query.
            ''' </summary>
            Public ReadOnly Property Asset17DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset17DE, Parameters.Asset17DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Asset17Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset17Data, Parameters.Asset17Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset18DE: a new property for another column would copy these three steps with that
            ''' column's ColumnNames and Parameters members.
            ''' </summary>
            Public ReadOnly Property Asset18DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset18DE, Parameters.Asset18DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Asset18Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset18Data, Parameters.Asset18Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset19DE is part of the asset pairs numbered 13 to 20 handled in this file, each
            ''' pair getting one DE and one Data property.
            ''' </summary>
            Public ReadOnly Property Asset19DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset19DE, Parameters.Asset19DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Asset19Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset19Data, Parameters.Asset19Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Asset20DE ends the numbered asset pairs; the columns after it follow the same
            ''' pattern.
            ''' </summary>
            Public ReadOnly Property Asset20DE() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset20DE, Parameters.Asset20DE)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Asset20Data() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Asset20Data, Parameters.Asset20Data)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' QBtype takes the same path as the asset columns. Nothing in these getters changes
            ''' with the column's data type, so any type-specific handling lies in the Parameters
            ''' entry or in WhereParameter.
            ''' </summary>
            Public ReadOnly Property QBtype() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QBtype, Parameters.QBtype)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MSRP: each read adds one more MSRP condition. For example, reading it once for a
            ''' lower bound and once for an upper bound gives two MSRP entries in the query.
            ''' </summary>
            Public ReadOnly Property MSRP() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.MSRP, Parameters.MSRP)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' MAP is handled exactly like MSRP, with its own column name and parameter.
            ''' </summary>
            Public ReadOnly Property MAP() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.MAP, Parameters.MAP)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' Flag columns such as IsOrderRequested use the same getter shape as the numeric and
            ''' text columns; the value to match is set on the returned object.
            ''' </summary>
            Public ReadOnly Property IsOrderRequested() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOrderRequested, Parameters.IsOrderRequested)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsOrderApproved registers its condition on read, the same way as IsOrderRequested
            ''' above.
            ''' </summary>
            Public ReadOnly Property IsOrderApproved() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOrderApproved, Parameters.IsOrderApproved)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' JobLineStatus: the returned parameter is the caller's only handle on this condition,
            ''' so store it if it will be set up in a later statement. Reading the property again
            ''' makes a second condition rather than giving back the first.
            ''' </summary>
            Public ReadOnly Property JobLineStatus() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.JobLineStatus, Parameters.JobLineStatus)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The quantity columns (AllocatedQty, ShippedQty, InstalledQty) each add a fresh
            ''' condition per read. Filtering AllocatedQty and ShippedQty together takes two reads
            ''' and adds two entries.
            ''' </summary>
            Public ReadOnly Property AllocatedQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AllocatedQty, Parameters.AllocatedQty)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ShippedQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ShippedQty, Parameters.ShippedQty)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property InstalledQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.InstalledQty, Parameters.InstalledQty)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' The Transfer columns from here to TransferReceiveQty each get their own property, so
            ''' source, destination, dates, user ids and quantities can be combined in one query.
            ''' </summary>
            Public ReadOnly Property TransferSource() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferSource, Parameters.TransferSource)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TransferDestination() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferDestination, Parameters.TransferDestination)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TransferSendDate goes through the same getter as the other columns; date handling is
            ''' left to the parameter and the query.
            ''' </summary>
            Public ReadOnly Property TransferSendDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferSendDate, Parameters.TransferSendDate)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TransferSendUserID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferSendUserID, Parameters.TransferSendUserID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TransferSendQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferSendQty, Parameters.TransferSendQty)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' TransferReceiveDate mirrors TransferSendDate on the receive side, with its own
            ''' column name and parameter.
            ''' </summary>
            Public ReadOnly Property TransferReceiveDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferReceiveDate, Parameters.TransferReceiveDate)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TransferReceiveUserID() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferReceiveUserID, Parameters.TransferReceiveUserID)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property TransferReceiveQty() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TransferReceiveQty, Parameters.TransferReceiveQty)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' AssetToken: each read registers a new condition, so read it once per condition you
            ''' actually want in the query.
            ''' </summary>
            Public ReadOnly Property AssetToken() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AssetToken, Parameters.AssetToken)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' IsAsset is a flag column handled like the other Is columns.
            ''' </summary>
            Public ReadOnly Property IsAsset() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsAsset, Parameters.IsAsset)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            ''' <summary>
            ''' ShipTo is the last tear-off property; it follows the same build, register and return
            ''' steps as the rest.
            ''' </summary>
            Public ReadOnly Property ShipTo() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ShipTo, Parameters.ShipTo)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


        End Class
#End Region

    End Class
#End Region

#Region "Aggregate Clause"
    Partial Public Class AggregateClause

        ''' <summary>
        ''' One AggregateParameter slot per column of the table, named after the column with a _W
        ''' suffix. As reference fields with no initialiser, they all start as Nothing.
        ''' </summary>
        Private _BidItemId_W As AggregateParameter
        Private _BidId_W As AggregateParameter
        Private _Counter_W As AggregateParameter
        Private _Quantity_W As AggregateParameter
        Private _ProductModel_W As AggregateParameter
        Private _Note_W As AggregateParameter
        Private _RoomPrintPos_W As AggregateParameter
        Private _RoomName_W As AggregateParameter
        Private _UnitPrice_W As AggregateParameter
        Private _TotalPrice_W As AggregateParameter
        Private _Description_W As AggregateParameter
        Private _Taxable_W As AggregateParameter
        Private _Linked_W As AggregateParameter
        Private _ItemPreWire_W As AggregateParameter
        Private _ItemTrim_W As AggregateParameter
        Private _ItemFinish_W As AggregateParameter
        Private _ItemPreWireHr_W As AggregateParameter
        Private _ItemTrimHr_W As AggregateParameter
        Private _ItemFinishHr_W As AggregateParameter
        Private _ItemPreWireRt_W As AggregateParameter
        Private _ItemTrimRt_W As AggregateParameter
        Private _ItemFinishRt_W As AggregateParameter
        Private _TaxableLabor_W As AggregateParameter
        Private _IsHide_W As AggregateParameter
        Private _Features_W As AggregateParameter
        Private _ItemCable_W As AggregateParameter
        Private _ItemProgram_W As AggregateParameter
        Private _ItemInstall_W As AggregateParameter
        Private _IsOrderNow_W As AggregateParameter
        Private _IsOrdered_W As AggregateParameter
        Private _IsReceived_W As AggregateParameter
        Private _IsInstalled_W As AggregateParameter
        Private _Phase_W As AggregateParameter
        Private _Width_W As AggregateParameter
        Private _Height_W As AggregateParameter
        Private _Depth_W As AggregateParameter
        Private _Weight_W As AggregateParameter
        Private _ProductUnitPrice_W As AggregateParameter
        Private _ItemMFGNumber_W As AggregateParameter
        Private _ItemSupplier_W As AggregateParameter
        Private _ItemMFGName_W As AggregateParameter
        Private _ItemImage_W As AggregateParameter
        Private _ProductUrl_W As AggregateParameter
        Private _UnitType_W As AggregateParameter
        Private _IsTaxSellPrice_W As AggregateParameter
        Private _QBId_W As AggregateParameter
        Private _ProdSerial_W As AggregateParameter
        Private _IsOption_W As AggregateParameter
        Private _ItemShipping_W As AggregateParameter
        Private _RentTerm_W As AggregateParameter
        Private _RentUnit_W As AggregateParameter
        Private _IsPriceLevel_W As AggregateParameter
        Private _ItemRentDyRate_W As AggregateParameter
        Private _ItemRentWkRate_W As AggregateParameter
        Private _ItemRentMoRate_W As AggregateParameter
        Private _ItemRentYrRate_W As AggregateParameter
        Private _UnitPriceBase_W As AggregateParameter
        Private _IsInvoiceNow_W As AggregateParameter
        Private _IsInvoiced_W As AggregateParameter
        Private _SystemNameCode_W As AggregateParameter
        Private _SystemPrintPos_W As AggregateParameter
        Private _ItemPhase4_W As AggregateParameter
        Private _ItemPhase5_W As AggregateParameter
        Private _ItemPhase6_W As AggregateParameter
        Private _ItemPhase7_W As AggregateParameter
        Private _ItemPhase8_W As AggregateParameter
        Private _ItemPhase9_W As AggregateParameter
        Private _ItemPhase10_W As AggregateParameter
        Private _ItemPhase4Hr_W As AggregateParameter
        Private _ItemPhase5Hr_W As AggregateParameter
        Private _ItemPhase6Hr_W As AggregateParameter
        Private _ItemPhase7Hr_W As AggregateParameter
        Private _ItemPhase8Hr_W As AggregateParameter
        Private _ItemPhase9Hr_W As AggregateParameter
        Private _ItemPhase10Hr_W As AggregateParameter
        Private _ItemPhase4Rt_W As AggregateParameter
        Private _ItemPhase5Rt_W As AggregateParameter
        Private _ItemPhase6Rt_W As AggregateParameter
        Private _ItemPhase7Rt_W As AggregateParameter
        Private _ItemPhase8Rt_W As AggregateParameter
        Private _ItemPhase9Rt_W As AggregateParameter
        Private _ItemPhase10Rt_W As AggregateParameter
        Private _ItemPhase4CostRt_W As AggregateParameter
        Private _ItemPhase5CostRt_W As AggregateParameter
        Private _ItemPhase6CostRt_W As AggregateParameter
        Private _ItemPhase7CostRt_W As AggregateParameter
        Private _ItemPhase8CostRt_W As AggregateParameter
        Private _ItemPhase9CostRt_W As AggregateParameter
        Private _ItemPhase10CostRt_W As AggregateParameter
        Private _ItemPrewireCostRt_W As AggregateParameter
        Private _ItemTrimCostRt_W As AggregateParameter
        Private _ItemFinishCostRt_W As AggregateParameter
        Private _TotalLabor_W As AggregateParameter
        Private _ItemCableCost_W As AggregateParameter
        Private _ItemProgramCost_W As AggregateParameter
        Private _ItemInstallCost_W As AggregateParameter
        Private _IsAllocated_W As AggregateParameter
        Private _IsExRate_W As AggregateParameter
        Private _ProductUnitPriceBase_W As AggregateParameter
        Private _ReceivedQty_W As AggregateParameter
        Private _BackOrderQty_W As AggregateParameter
        Private _LastUpdateUserId_W As AggregateParameter
        Private _LastUpdateDateTime_W As AggregateParameter
        ''' <summary>
        ''' The asset columns appear as DE and Data pairs numbered 01 through 20, in the same order
        ''' as the rest of the column list.
        ''' </summary>
        Private _Asset01DE_W As AggregateParameter
        Private _Asset01Data_W As AggregateParameter
        Private _Asset02DE_W As AggregateParameter
        Private _Asset02Data_W As AggregateParameter
        Private _Asset03DE_W As AggregateParameter
        Private _Asset03Data_W As AggregateParameter
        Private _Asset04DE_W As AggregateParameter
        Private _Asset04Data_W As AggregateParameter
        Private _Asset05DE_W As AggregateParameter
        Private _Asset05Data_W As AggregateParameter
        Private _Asset06DE_W As AggregateParameter
        Private _Asset06Data_W As AggregateParameter
        Private _Asset07DE_W As AggregateParameter
        Private _Asset07Data_W As AggregateParameter
        Private _Asset08DE_W As AggregateParameter
        Private _Asset08Data_W As AggregateParameter
        Private _Asset09DE_W As AggregateParameter
        Private _Asset09Data_W As AggregateParameter
        Private _Asset10DE_W As AggregateParameter
        Private _Asset10Data_W As AggregateParameter
        Private _Asset11DE_W As AggregateParameter
        Private _Asset11Data_W As AggregateParameter
        Private _Asset12DE_W As AggregateParameter
        Private _Asset12Data_W As AggregateParameter
        ''' <summary>
        ''' These Asset13 to Asset20 slots match the tear-off where properties above; the
        ''' AggregateClause keeps its own separate field per column.
        ''' </summary>
        Private _Asset13DE_W As AggregateParameter
        Private _Asset13Data_W As AggregateParameter
        Private _Asset14DE_W As AggregateParameter
        Private _Asset14Data_W As AggregateParameter
        Private _Asset15DE_W As AggregateParameter
        Private _Asset15Data_W As AggregateParameter
        Private _Asset16DE_W As AggregateParameter
        Private _Asset16Data_W As AggregateParameter
        Private _Asset17DE_W As AggregateParameter
        Private _Asset17Data_W As AggregateParameter
        Private _Asset18DE_W As AggregateParameter
        Private _Asset18Data_W As AggregateParameter
        Private _Asset19DE_W As AggregateParameter
        Private _Asset19Data_W As AggregateParameter
        Private _Asset20DE_W As AggregateParameter
        Private _Asset20Data_W As AggregateParameter
        ''' <summary>
        ''' The fields after the asset pairs follow the same column order as the tear-off where
        ''' properties above, ending with ShipTo.
        ''' </summary>
        Private _QBtype_W As AggregateParameter
        Private _MSRP_W As AggregateParameter
        Private _MAP_W As AggregateParameter
        Private _IsOrderRequested_W As AggregateParameter
        Private _IsOrderApproved_W As AggregateParameter
        Private _JobLineStatus_W As AggregateParameter
        Private _AllocatedQty_W As AggregateParameter
        Private _ShippedQty_W As AggregateParameter
        Private _InstalledQty_W As AggregateParameter
        Private _TransferSource_W As AggregateParameter
        Private _TransferDestination_W As AggregateParameter
        Private _TransferSendDate_W As AggregateParameter
        Private _TransferSendUserID_W As AggregateParameter
        Private _TransferSendQty_W As AggregateParameter
        Private _TransferReceiveDate_W As AggregateParameter
        Private _TransferReceiveUserID_W As AggregateParameter
        Private _TransferReceiveQty_W As AggregateParameter
        Private _AssetToken_W As AggregateParameter
        Private _IsAsset_W As AggregateParameter
        Private _ShipTo_W As AggregateParameter

        ''' <summary>
        ''' The entity is typed as BusinessEntity, the dOOdads base type, rather than as _BidItems,
        ''' so anything reached through it uses base-type members.
        ''' </summary>
        Private _entity As BusinessEntity
        ''' <summary>
        ''' Holds the aggregate tear-off object for this clause; like the other fields, it is
        ''' Nothing until something assigns it.
        ''' </summary>
        Private _tearOff As TearOffAggregateParameter
    End Class
#End Region


End Class
End Namespace
