' Loads purchase order headers with their status name under StatusName_C. It also finds the
' highest header ID, lists the headers used by a bid, and finds other headers from the same
' supplier as merge candidates.
Namespace PelviVio
Public Class PurchaseOrderHeader
    Inherits _PurchaseOrderHeader

    Public Class ExtPropertyNames
        Public Shared ReadOnly StatusName_C As String = "StatusName" + "_C"
    End Class

    Public Property StatusName_C As String

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' Returns 0 when no header exists; otherwise the instance holds only that row.
    ''' </summary>
    Public Function GetLastId() As Long
        Me.LoadFromRawSql("SELECT TOP 1 ID FROM PurchaseOrderHeader ORDER BY ID DESC")

        If Me.RowCount = 0 Then
            Return 0
        Else
            Return Me.ID
        End If
    End Function

    Public Function LoadByBidId(ByVal BidId As Integer) As Boolean
        ' DISTINCT gives one row per header; BidId 0 also matches lines with no bid, since ISNULL
        ' maps NULL to 0.
        Dim SQLStr As String = String.Format("SELECT DISTINCT ph.ID, ph.NAME, ISNULL(pd.BidId, 0) AS BidId, ph.Supplier FROM PurchaseOrderDetail pd LEFT JOIN PurchaseOrderHeader ph ON pd.POHeaderID = ph.ID WHERE ISNULL(BidId, 0)= {0}", BidId)

        Return MyBase.LoadFromRawSql(SQLStr)
    End Function

    Public Function LoadByIsDeleted(Optional ByVal IsDeleted As Boolean = False, Optional ByVal showClosed As Boolean = True) As Boolean
        Dim _IsDeleted As Integer = IIf(IsDeleted = True, 1, 0)
        ' Status 300 is left out only when showClosed is False; headers with no status stay.
        Dim _showClosed As String = IIf(showClosed = True, "", " AND (ph.POStatusID <> 300 OR ph.POStatusID IS NULL)")

        ' The deleted flag is tested on both header and batch. A header with no batch counts as
        ' not deleted, so with IsDeleted True it is never returned.
        Dim SqlStr As String = String.Format("SELECT DISTINCT ph.*, ps.StatusName AS StatusName_C FROM PurchaseOrderHeader ph LEFT JOIN PurchaseOrderBatch pb ON ph.POBatchID = pb.ID LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' WHERE ISNULL(ph.IsDeleted, 0) = {0} AND ISNULL(pb.IsDeleted, 0) = {0} {1}", _IsDeleted, _showClosed)

        Return MyBase.LoadFromRawSql(SqlStr)
    End Function

    Public Function LoadBySupplierForMerge(ByVal Supplier As String, ByVal PurchaseOrderHeaderId As Integer) As Boolean
        Dim SqlStr As String
        ' Finds other headers of the same supplier, where a NULL supplier compares as '', and
        ' excludes the given header. Both deleted flags must be clear and the status must not be
        ' CancelPO or OutputPO. Headers with no status row are left out, as the NULL comparison
        ' fails.
        SqlStr = String.Format("SELECT ph.*, ps.StatusName AS StatusName_C FROM PurchaseOrderHeader ph LEFT JOIN PurchaseOrderBatch pb ON ph.POBatchID = pb.ID LEFT JOIN PurchaseOrderStatus ps ON ph.POStatusID = ps.StatusKey AND ps.POItem = 'POHeader' WHERE (ISNULL(ph.Supplier, '') = '{0}' AND ph.ID <> {1}) AND (ISNULL(ph.IsDeleted, 0) = 0 AND ISNULL(pb.IsDeleted, 0) = 0) AND (ps.AppCommand <> 'CancelPO' AND ps.AppCommand <> 'OutputPO')", _
                    Replace(Supplier, "'", "''"), PurchaseOrderHeaderId)
        Return MyBase.LoadFromRawSql(SqlStr)
    End Function

End Class
End Namespace
