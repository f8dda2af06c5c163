' Loads purchase order detail lines for a bid or for a purchase order header, either line by line
' or summed per product model and unit cost. Bid, bid item, client and product data are joined in
' as extra columns. Lines flagged deleted are left out of every query. Aliases built from
' ExtPropertyNames keep the added column names in step with the matching _C properties. Other
' loads find the lines behind one summary row, all lines on live orders, or the lines for one
' product.
Namespace PelviVio
Public Class PurchaseOrderDetail
    Inherits _PurchaseOrderDetail

    ''' <summary>
    ''' Names of the extra columns the queries add; using these as aliases keeps the SQL and the
    ''' property names spelled alike.
    ''' </summary>
    Public Class ExtPropertyNames
		Public Shared ReadOnly BidId_C As String = "BidId" + "_C"
		Public Shared ReadOnly BidNumber_C As String = "BidNumber" + "_C"
		Public Shared ReadOnly BidName_C As String = "BidName" + "_C"
		Public Shared ReadOnly JobNameLong_C As String = "JobNameLong" + "_C"
		Public Shared ReadOnly HasPurchaseNote_C As String = "HasPurchaseNote_C"
	End Class

	Public Property BidId_C As Integer
	Public Property BidNumber_C As Integer
	Public Property BidName_C As String
	Public Property JobNameLong_C As String
	Public Property RoomName_C As String
	''' <summary>
	''' Matches the BuyQty column that the header-based queries select, which is 1 when no product
	''' matches.
	''' </summary>
	Public Property BuyQty As Integer
	Public Property HasPurchaseNote_C As Boolean

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' Filters on pd.BidId, so it returns the lines for one bid across all its purchase orders; it
    ''' differs from the overload below only by its extra parameter.
    ''' </summary>
    Public Function LoadByPurchaseOrderId(ByVal BidId As Integer, ByVal IsSummaryView As Boolean, ByVal IsBidId As Boolean) As Boolean
        If IsSummaryView = True Then
            ' Groups by model and unit cost, so one model bought at two prices gives two rows.
            ' Quantities, costs, received and back-order counts are summed, and text columns take
            ' MAX, one value per group. Each flag is cast to int and back to bit around MIN, so it
            ' is true only when every line in the group is true. For example, lines with
            ' IsReceived 1, 1 and 0 give 0. Lines without a bid item count as false through
            ' ISNULL.
            Return MyBase.LoadFromRawSql("SELECT " & _
                                                        "pd.ProductModel, " & _
                                                        "pd.UnitCost, " & _
                                                        "SUM(pd.Quantity) AS Quantity, " & _
                                                        "SUM(pd.TotalCost) AS TotalCost, " & _
                                                        "MAX(pd.UnitType) AS UnitType, " & _
                                                        "MAX(pd.Description) AS Description, " & _
                                                        "MAX(pd.MfgNumber) AS MfgNumber, " & _
                                                        "MAX(pd.MfgName) AS MfgName, " & _
                                                        "MAX(pd.Notes) AS Notes, " & _
                                                        "MAX(ISNULL(pd.ProductId,0)) AS ProductId, " & _
                                                        "MAX(ISNULL(pd.BidItemId,0)) AS BidItemId, " & _
                                                        "MAX(ISNULL(pd.BidId,0)) AS BidId, " & _
														"MAX(ISNULL(bi.JobLineStatus,'')) AS JobLineStatus," & _
                                                        "( SELECT [dbo].HasBidItemPurchaseNote(MAX(ISNULL(pd.BidId,0))) ) AS " & PurchaseOrderDetail.ExtPropertyNames.HasPurchaseNote_C & "," & _
														"CAST(MIN(CAST(ISNULL(pd.IsReceived,0) AS int)) AS bit) AS IsReceived," & _
														"SUM(ISNULL(pd.ReceivedQty,0)) AS ReceivedQty," & _
														"SUM(ISNULL(pd.BackOrderQty,0)) AS BackOrderQty," & _
														"CAST(MIN(CAST(ISNULL(bi.IsOrderNow,0) AS int)) AS bit) AS IsOrderNow," & _
														"CAST(MIN(CAST(ISNULL(bi.IsOrdered,0) AS int)) AS bit) AS IsOrdered," & _
														"CAST(MIN(CAST(ISNULL(bi.IsOrderApproved,0) AS int)) AS bit) AS IsOrderApproved," & _
														"CAST(MIN(CAST(ISNULL(bi.IsOrderRequested,0) AS int)) AS bit) AS IsOrderRequested," & _
														"CAST(MIN(CAST(ISNULL(bi.IsInstalled,0) AS int)) AS bit) AS IsInstalled," & _
														"CAST(MIN(CAST(ISNULL(bi.IsAllocated,0) AS int)) AS bit) AS IsAllocated " & _
                                                        "FROM PurchaseOrderDetail pd " & _
														"LEFT JOIN BidItems bi ON bi.BidItemId = ISNULL(pd.BidItemId,0) " & _
                                                        "WHERE pd.BidId = {0} AND ISNULL(pd.IsDeleted,0) = 0 " & _
                                                        "GROUP BY pd.ProductModel, pd.UnitCost " & _
                                                        "ORDER BY pd.ProductModel", BidId)
        Else
            ' Returns every detail column plus the job name under JobNameLong_C, the item status
            ' and its flags. The left joins keep lines with no bid or bid item, and ISNULL turns
            ' their missing values into '' or false.
            Return MyBase.LoadFromRawSql("SELECT pd.*, " & _
                                                                            "b.JobNameLong as " & PurchaseOrderDetail.ExtPropertyNames.JobNameLong_C & ", " & _
																			"ISNULL(bi.JobLineStatus,'') as JobLineStatus, " & _
                                                                            "( SELECT [dbo].HasBidItemPurchaseNote(ISNULL(pd.BidItemId,0)) ) AS " & PurchaseOrderDetail.ExtPropertyNames.HasPurchaseNote_C & "," & _
																			"CAST(CAST(ISNULL(bi.IsOrderNow,0) AS int) AS bit) AS IsOrderNow," & _
																			"CAST(CAST(ISNULL(bi.IsOrdered,0) AS int) AS bit) AS IsOrdered," & _
																			"CAST(CAST(ISNULL(bi.IsOrderApproved,0) AS int) AS bit) AS IsOrderApproved," & _
																			"CAST(CAST(ISNULL(bi.IsOrderRequested,0) AS int) AS bit) AS IsOrderRequested," & _
																			"CAST(CAST(ISNULL(bi.IsInstalled,0) AS int) AS bit) AS IsInstalled," & _
																			"CAST(CAST(ISNULL(bi.IsAllocated,0) AS int) AS bit) AS IsAllocated " & _
                                                        "FROM PurchaseOrderDetail pd " & _
                                                        "LEFT JOIN Bid b ON pd.BidId = b.BidId " & _
                                                        "LEFT JOIN BidItemPurchaseNote bn ON pd.BidItemId = bn.BidItemId " & _
														"LEFT JOIN BidItems bi ON pd.BidItemId = bi.BidItemId " & _
                                                        "WHERE pd.BidId = {0} AND ISNULL(pd.IsDeleted,0) = 0", BidId)
        End If
    End Function

    ''' <summary>
    ''' Same shape as the bid overload, but filtered on pd.POHeaderID, the header the lines belong
    ''' to, and joined to Product for its buy quantity.
    ''' </summary>
    Public Function LoadByPurchaseOrderId(ByVal PurchaseOrderId As Integer, ByVal IsSummaryView As Boolean) As Boolean
        If IsSummaryView = True Then
            ' Product is matched on model and manufacturer number. When the upper-cased unit type
            ' is neither EA nor EACH and the buy quantity exceeds 1, the description gains a
            ' suffix: "Gloves" in BOX with 12 gives "Gloves (12 BOX)". FieldBuyQty is in the GROUP
            ' BY, so each group has one BuyQty, and that value is 1 when no product matches.
            Return MyBase.LoadFromRawSql("SELECT " & _
                                                        "pd.ProductModel, " & _
                                                        "pd.UnitCost, " & _
                                                        "SUM(pd.Quantity) AS Quantity, " & _
                                                        "SUM(pd.TotalCost) AS TotalCost, " & _
                                                        "MAX(pd.UnitType) AS UnitType, " & _
                                                        "MAX(pd.Description + (case when (UPPER(pd.UnitType)<>'EA' AND UPPER(pd.UnitType)<>'EACH' AND ISNULL(p.FieldBuyQty,1)>1) then ' (' + cast(p.FieldBuyQty as varchar) + ' ' + pd.UnitType + ')' else '' end)) AS Description, " & _
                                                        "MAX(pd.MfgNumber) AS MfgNumber, " & _
                                                        "MAX(pd.MfgName) AS MfgName, " & _
                                                        "MAX(pd.Notes) AS Notes, " & _
                                                        "MAX(ISNULL(pd.ProductId,0)) AS ProductId, " & _
                                                        "MAX(ISNULL(pd.BidItemId,0)) AS BidItemId, " & _
                                                        "MAX(ISNULL(pd.BidId,0)) AS BidId, " & _
                                                        "MAX(ISNULL(bi.JobLineStatus,'')) AS JobLineStatus," & _
                                                        "( SELECT [dbo].HasBidItemPurchaseNote(MAX(ISNULL(pd.BidId,0))) ) AS " & PurchaseOrderDetail.ExtPropertyNames.HasPurchaseNote_C & "," & _
                                                        "CAST(MIN(CAST(ISNULL(pd.IsReceived,0) AS int)) AS bit) AS IsReceived," & _
                                                        "SUM(ISNULL(pd.ReceivedQty,0)) AS ReceivedQty," & _
                                                        "SUM(ISNULL(pd.BackOrderQty,0)) AS BackOrderQty," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsOrderNow,0) AS int)) AS bit) AS IsOrderNow," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsOrdered,0) AS int)) AS bit) AS IsOrdered," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsOrderApproved,0) AS int)) AS bit) AS IsOrderApproved," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsOrderRequested,0) AS int)) AS bit) AS IsOrderRequested," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsInstalled,0) AS int)) AS bit) AS IsInstalled," & _
                                                        "CAST(MIN(CAST(ISNULL(bi.IsAllocated,0) AS int)) AS bit) AS IsAllocated, " & _
                                                        "ISNULL(p.FieldBuyQty,1) AS BuyQty " & _
                                                        "FROM PurchaseOrderDetail pd " & _
                                                        "LEFT JOIN BidItems bi ON bi.BidItemId = ISNULL(pd.BidItemId,0) " & _
                                                        "LEFT JOIN Product p ON p.Model = pd.ProductModel and p.MfgNumber = pd.MfgNumber " & _
                                                        "WHERE pd.POHeaderID = {0} AND ISNULL(pd.IsDeleted,0) = 0 " & _
                                                        "GROUP BY pd.ProductModel, pd.UnitCost, p.FieldBuyQty " & _
                                                        "ORDER BY pd.ProductModel", PurchaseOrderId)
        Else
            ' Lists the detail columns one by one because Description is rebuilt with the same
            ' buy-quantity suffix as the summary view. It also adds the client name through the
            ' bid, the room name under RoomName_C, the bid item note as InstallNotes, and BuyQty.
            Return MyBase.LoadFromRawSql("SELECT pd.ID,pd.IsDeleted,pd.POHeaderID,pd.POStatusID,pd.DateAdded,pd.AddedBy,pd.DateModified,pd.ModifiedBy,pd.DateDeleted, " & _
                                                       "pd.DeletedBy,pd.ProductId,pd.ProductModel,pd.BidItemId,pd.BidId,pd.BidNumber,pd.BidName,pd.MfgNumber,pd.MfgName," & _
                                                       "pd.Notes, pd.Quantity, pd.UnitCost, pd.UnitType, pd.TotalCost, pd.TrackingNumber, pd.IsReceived, pd.ReceivedQty, pd.BackOrderQty," & _
                                                       "b.JobNameLong as " & PurchaseOrderDetail.ExtPropertyNames.JobNameLong_C & ", " & _
                                                       "ISNULL(bi.JobLineStatus,'') as JobLineStatus, " & _
                                                       "pd.Description + (case when (UPPER(pd.UnitType)<>'EA' AND UPPER(pd.UnitType)<>'EACH' AND ISNULL(p.FieldBuyQty,1)>1) then ' (' + cast(p.FieldBuyQty as varchar) + ' ' + pd.UnitType + ')' else '' end)  as [Description]," & _
                                                       "b.JobNameLong as " & PurchaseOrderDetail.ExtPropertyNames.JobNameLong_C & ", " & _
                                                       "ISNULL(bi.JobLineStatus,'') as JobLineStatus, " & _
                                                       "( SELECT [dbo].HasBidItemPurchaseNote(ISNULL(pd.BidItemId,0)) ) AS " & PurchaseOrderDetail.ExtPropertyNames.HasPurchaseNote_C & "," & _
                                                       "CAST(CAST(ISNULL(bi.IsOrderNow,0) AS int) AS bit) AS IsOrderNow," & _
                                                       "CAST(CAST(ISNULL(bi.IsOrdered,0) AS int) AS bit) AS IsOrdered," & _
                                                       "CAST(CAST(ISNULL(bi.IsOrderApproved,0) AS int) AS bit) AS IsOrderApproved," & _
                                                       "CAST(CAST(ISNULL(bi.IsOrderRequested,0) AS int) AS bit) AS IsOrderRequested," & _
                                                       "CAST(CAST(ISNULL(bi.IsInstalled,0) AS int) AS bit) AS IsInstalled," & _
                                                       "CAST(CAST(ISNULL(bi.IsAllocated,0) AS int) AS bit) AS IsAllocated, " & _
                                                       "ISNULL(c.clName, '') AS ClientName, " & _
                                                       "ISNULL(bi.RoomName, '') AS RoomName_C, " & _
                                                       "ISNULL(bi.Note, '') AS InstallNotes, " & _
                                                       "ISNULL(p.FieldBuyQty,1) AS BuyQty " & _
                                                       "FROM PurchaseOrderDetail pd " & _
                                                       " LEFT JOIN Bid b ON pd.BidId = b.BidId " & _
                                                       " LEFT JOIN Client c ON b.clientNum = c.ClientId " & _
                                                       " LEFT JOIN BidItemPurchaseNote bn ON pd.BidItemId = bn.BidItemId " & _
                                                       " LEFT JOIN BidItems bi ON pd.BidItemId = bi.BidItemId " & _
                                                       " LEFT JOIN Product p ON p.Model = pd.ProductModel and p.MfgNumber = pd.MfgNumber " & _
                                                       "WHERE pd.POHeaderID = {0} AND ISNULL(pd.IsDeleted,0) = 0", PurchaseOrderId)
        End If
    End Function

    Public Function LoadByPurchaseOrderIdProductModelUnitCost(ByVal PurchaseOrderId As Integer, ByVal ProductModel As String, ByVal UnitCost As Decimal) As Boolean
        ' Values go into the text through String.Format, with quotes in the model doubled. ISNULL
        ' makes a line with no unit cost match UnitCost 0. This selects the lines behind the pair
        ' the summary view groups on, e.g. model A'B at 12.5 gives "pd.ProductModel = 'A''B' AND
        ' ISNULL(pd.UnitCost,0) = 12.5".
        Dim SqlString As String = String.Format("SELECT pd.* FROM PurchaseOrderDetail pd " & _
                                                        "WHERE pd.POHeaderID = {0} " & _
                                                        "AND pd.ProductModel = '{1}' " & _
                                                        "AND ISNULL(pd.UnitCost,0) = {2} " & _
                                                        "AND ISNULL(pd.IsDeleted,0) = 0", PurchaseOrderId, Replace(ProductModel, "'", "''"), UnitCost)
        Return MyBase.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadAllJobsPOs() As Boolean
        ' String.Format gets no arguments here, so the text is used as written. Lines on deleted
        ' headers or batches are dropped, while a header with no batch passes because ISNULL reads
        ' its flag as 0. The AppCommand test in WHERE also drops lines whose header has no
        ' matching status row, since a comparison with NULL is never true.
        Dim SqlString = String.Format("SELECT pd.BidItemId, pd.ID, pd.POHeaderID, pd.POStatusID, pd.Quantity, pd.TotalCost, pd.Notes, ph.Name, ph.DateCreated " & _
                                        "FROM PurchaseOrderDetail pd " & _
                                                        "LEFT JOIN PurchaseOrderHeader ph ON pd.POHeaderID = ph.ID " & _
                                                        "LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' " & _
                                                        "LEFT Join PurchaseOrderBatch pb ON ph.POBatchID = pb.ID WHERE (ISNULL(pb.IsDeleted, 0) = 0 AND ISNULL(ph.IsDeleted, 0) = 0 AND ISNULL(pd.IsDeleted, 0) = 0) AND (ps.AppCommand <> 'CancelPO')")
        Return MyBase.LoadFromRawSql(SqlString)
    End Function

    Public Function LoadByProduct(ByVal ProductId As Integer, ByVal ProductModel As String) As Boolean
        Dim SqlString As String = String.Empty
        ' Matches lines by product id or by model text, either one being enough. The same deleted
        ' and cancelled filters as LoadAllJobsPOs apply, and ReceivedQty is added.
        SqlString = String.Format("SELECT pd.BidItemId, pd.ID, pd.POHeaderID, pd.POStatusID, pd.Quantity, pd.ReceivedQty, pd.TotalCost, pd.Notes, ph.Name, ph.DateCreated " & _
                                                       "FROM PurchaseOrderDetail pd " & _
                                                        "LEFT JOIN PurchaseOrderHeader ph ON pd.POHeaderID = ph.ID " & _
                                                        "LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' " & _
                                                        "LEFT Join PurchaseOrderBatch pb ON ph.POBatchID = pb.ID " & _
                                                        "WHERE (pd.ProductId = {0} OR pd.ProductModel = '{1}') AND (ISNULL(pb.IsDeleted, 0) = 0 AND ISNULL(ph.IsDeleted, 0) = 0 AND ISNULL(pd.IsDeleted, 0) = 0) AND (ps.AppCommand <> 'CancelPO')", ProductId, Replace(ProductModel, "'", "''"))

        Return MyBase.LoadFromRawSql(SqlString)
    End Function
End Class
End Namespace
