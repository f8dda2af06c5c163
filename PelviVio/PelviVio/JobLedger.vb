' Adds job ledger queries on top of the base class: distinct job names with their bid names,
' distinct user ids, rows for one bid, and a filtered search by job name, user and created date.
' Each query fills this instance through LoadFromRawSql, and DataTable() returns the result.
Namespace PelviVio
Public Class JobLedger
Inherits _JobLedger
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
    ''' The inner join on bid keeps only ledger rows whose BidId has a Bid row, and Distinct yields
    ''' one row per job name, bid id and bid name combination.
    ''' </summary>
    Public Function LoadByUniqueJobName() As Boolean
        Return Me.LoadFromRawSql("Select Distinct jl.JobNameLong,jl.bidid, b.bidname From JobLedger jl join bid b on jl.bidid=b.bidid Order By jl.JobNameLong")
    End Function

    Public Function LoadByUniqueUserId() As Boolean
        Return Me.LoadFromRawSql("Select Distinct UserId From JobLedger")
    End Function

    Public Function LoadByBidId(ByVal BidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * from JobLedger where BidId = {0}", BidId)
    End Function

    Public Function LoadByJobNameUserIdDateRange(ByVal JobNameLong As String, ByVal UserId As Integer, ByVal StartDate As DateTime, ByVal EndDate As DateTime) As Boolean
        ' Where 1=1 lets each optional filter below be appended with a leading And, whichever
        ' filters apply.
        Dim sql As String = "Select a.*, b.BidName From JobLedger a Left Join Bid b on a.BidId=b.BidId Where 1=1"
        If Not String.IsNullOrEmpty(JobNameLong) Then sql &= String.Format(" And a.JobNameLong='{0}'", JobNameLong.Replace("'", "''"))
        If UserId > 0 Then sql &= String.Format(" And a.UserId={0}", UserId)
        ' A date filter applies only when both dates differ from Nothing (DateTime.MinValue). One
        ' day is added to EndDate so the strict < bound still includes every row created on the
        ' end day when EndDate is at midnight.
        If Not StartDate = Nothing And Not EndDate = Nothing Then
            EndDate = EndDate.AddDays(1)
            sql &= String.Format(System.Globalization.CultureInfo.InvariantCulture, " And ((a.Created >= '{0:yyyy-MM-dd'T'HH:mm:ss.fff}') And (a.Created < '{1:yyyy-MM-dd'T'HH:mm:ss.fff}'))", StartDate, EndDate)
        End If
        Return Me.LoadFromRawSql(sql)
    End Function

    Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
        Return Me.LoadFromRawSql("Delete From JobLedger Where BidId = {0}", BidId)
    End Function
#End Region

End Class
End Namespace
