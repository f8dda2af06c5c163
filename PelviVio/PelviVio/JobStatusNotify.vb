' Looks up job status notification rows by bid, by user email or by long job name, and deletes
' them by bid or job name, all through the inherited LoadFromRawSql.
Namespace PelviVio
Public Class JobStatusNotify
Inherits _JobStatusNotify

    Public Function LoadJobStatusNotifyByBidId(ByVal BidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * From JobStatusNotify Where BidId = {0}", BidId)
    End Function
    Public Function LoadJobStatusNotifyByUserEmail(ByVal Email As String) As Boolean
        Return Me.LoadFromRawSql("Select * From JobStatusNotify Where UserEmail = {0}", Email)
    End Function
    Public Function LoadJobStatusNotifyByJobName(ByVal JobName As String) As Boolean
        Return Me.LoadFromRawSql("Select * From JobStatusNotify Where JobNameLong = {0}", JobName)
    End Function
    ''' <summary>
    ''' Deletes run through the same LoadFromRawSql call as the loads, so the Boolean returned is
    ''' whatever that call reports.
    ''' </summary>
    Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Delete From JobStatusNotify Where BidId = {0}", BidId)
    End Function
    Public Function DeleteJobStatusNotifyByJobName(ByVal JobName As String) As Boolean
        Return Me.LoadFromRawSql("Delete From JobStatusNotify Where JobNameLong = {0}", JobName)
    End Function
    Public Function DataTable() As Object
        Return MyBase.DataTable
    End Function
End Class
End Namespace
