Namespace PelviVio
Public Class UsersBid
	Inherits _UsersBid

	Public Overloads Function LoadByUserId(UserId As Integer) As Boolean
		Dim result As Boolean = MyBase.LoadFromRawSql("Select * from usersBid where UserId= {0}", UserId)
		Return result
	End Function

	Public Overloads Function LoadByBidId(BidId As Integer) As Boolean
		Dim result As Boolean = MyBase.LoadFromRawSql("Select * from usersBid where BidId= {0}", BidId)
		Return result
	End Function

	''' <summary>
	''' Sends a DELETE through the raw SQL loader and returns whatever that call reports.
	''' </summary>
	Public Overloads Function DeleteByBidId(BidId As Integer) As Boolean
		Dim result As Boolean = MyBase.LoadFromRawSql("Delete usersBid where BidId= {0}", BidId)
		Return result
	End Function

	Public Overloads Function LoadByUserIdBidId(UserId As Integer, BidId As Integer) As Boolean
		Dim result As Boolean = MyBase.LoadFromRawSql("Select * from usersBid where UserId = {0} and BidId= {1}", UserId, BidId)
		Return result
	End Function

	Public Overloads Function LoadByClientId(ClientId As Integer) As Boolean
		' Filters on Bid.ClientNum, so only UsersBid rows whose bid belongs to that client are
		' loaded.
		Dim result As Boolean = MyBase.LoadFromRawSql("Select a.* from usersBid a Inner Join Bid b on a.BidId = b.BidId where b.ClientNum = {0}", ClientId)
		Return result
	End Function

    ''' <summary>
    ''' Adds BidName and the client's clName and coName to each row. The inner joins drop any bid
    ''' that lacks a Bid or Client match.
    ''' </summary>
    Public Overloads Function LoadByUserId(UserId As Integer, IsOwner As Boolean) As Boolean



        Dim result As Boolean = MyBase.LoadFromRawSql("select a.*, b.BidName, c.clName,c.coName from UsersBid a Inner join Bid b on a.BidId = b.BidId Inner join Client c on b.clientnum = c.clientId where a.UserId = {0} and a.IsOwner = {1}", UserId, IsOwner)
        Return result
    End Function

    Public Overloads Function LoadByUserIdShareWithUserId(UserIdOwner As Integer, ShareWithUserId As Integer, IsOwner As Boolean) As Boolean
        ' The ISNULL wrappers turn a missing share row into zeros. For example, if owner 5 has bid
        ' 12 and user 9 has no UsersBid row for it, the row still appears with UsersBidId 0 and
        ' CanRead, CanUpdate, CanDelete and isOwner all 0.
        Dim Sql As String = "select IsNUll(d.UsersBidId,0) UsersBidId,a.BidId, IsNull(d.CanRead,0) CanRead, Isnull(d.CanUPdate,0) CanUpdate, IsNull(d.CanDelete,0) CanDelete, isNull(d.isOwner,0) isOwner, b.BidName, c.clName,c.coName, b.Location from UsersBid a "
        ' Placeholders are numbered by argument position, not by text order. {1} is
        ' ShareWithUserId in the outer join, {0} is UserIdOwner and {2} is IsOwner in the WHERE
        ' clause.
        Sql += " Inner join Bid b on a.BidId = b.BidId Inner join Client c on b.clientnum = c.clientId Left outer Join UsersBid d on b.BidId = d.BidId and d.userId = {1} Where a.Userid = {0} And a.IsOwner = {2}"

        Dim result As Boolean = MyBase.LoadFromRawSql(Sql, UserIdOwner, ShareWithUserId, IsOwner)

        Return result
    End Function

    ''' <summary>
    ''' Returns the base DataTable typed as Object, because no return type is declared.
    ''' </summary>
    Function DataTable()
        Return MyBase.DataTable

    End Function
End Class
End Namespace
