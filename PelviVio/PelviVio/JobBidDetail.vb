' Wraps the JobBidDetail table with raw-SQL loads that pick rows by either the MstBidId or the
' LnkBidId column, plus a delete covering both columns, all run through the inherited
' LoadFromRawSql.
Namespace PelviVio
<Serializable()> _
Public Class JobBidDetail
	Inherits _JobBidDetail
#Region "Custom Loads"
#Region "Static Cache"


#End Region

#Region "MyBase"


#End Region
#Region "StaticCache"




#End Region
#End Region

#Region "Custom Methods"
    Public Function DataTable() As Object
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' BidId is matched against both columns, so rows that name the bid as master and rows that
    ''' name it as link are removed in one statement.
    ''' </summary>
    Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Delete JobBidDetail Where [MstBidId]={0} Or [LnkBidId]={0}", BidId)
    End Function

    Public Function LoadByMstBidId(ByVal MstBidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * From JobBidDetail Where [MstBidId]={0}", MstBidId)
    End Function

    Public Function LoadByLnkBidId(ByVal LnkBidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * From JobBidDetail Where [LnkBidId]={0}", LnkBidId)
    End Function
#End Region

End Class
End Namespace
