' Loads purchase order rows by order number, by bid name, or the latest order whose number starts
' with a given prefix.
Namespace PelviVio
Public Class PurchaseOrder
    Inherits _PurchaseOrder

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Function LoadPurchaseOrderByPO(ByVal PONumber As String) As Boolean
        Return MyBase.LoadFromRawSql("Select * From PurchaseOrder Where PurchaseOrderNumber = {0}", PONumber)
    End Function

    Public Function LoadPurchaseOrderByBidName(ByVal BidName As String) As Boolean
        Return MyBase.LoadFromRawSql("Select * From PurchaseOrder Where BidName = {0}", BidName)
    End Function

    Public Function LoadByPurMgmtLastPo(ByVal PoPrefix As String) As Boolean
        ' Quotes in the prefix are doubled before it goes into the LIKE text, and the subquery
        ' picks the highest PurchaseOrderId among the matches.
        Return MyBase.LoadFromRawSql("Select * From PurchaseOrder Where PurchaseOrderId = (Select Max(PurchaseOrderId) From PurchaseOrder Where PurchaseOrderNumber Like '" & Replace(PoPrefix, "'", "''") & "%')")
    End Function

End Class
End Namespace
