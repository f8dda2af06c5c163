' Adds raw-SQL reads, deletes and rank updates to the _BidSystems entity, keyed by bid id and
' system name code. IncreaseRank and DecreaseRank shift the Rank values of a bid's systems to open
' or close a gap at one position.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class BidSystems
    Inherits _BidSystems

	Public Sub New()
    End Sub

	Public Function LoadByBidId(ByVal BidId As Integer) As Boolean
		return Me.LoadFromRawSql("Select * from BidSystems where [BidId]={0}", BidId)
	End Function
	
	Public Function LoadByBidIdSystemCode(ByVal BidId As Integer, ByVal SystemCode As String) As Boolean
		return Me.LoadFromRawSql("Select * from BidSystems where [BidId]={0} and [SystemNameCode]={1}", BidId, SystemCode)
	End Function
	
	Public Function UpdateSystemCode(ByVal sOldSystemCode As String, ByVal sNewSystemCode As String) As Boolean
		' Renames a system code across every bid. The new value is passed first because {0} is the
		' SET value.
		return Me.LoadFromRawSql("Update BidSystems Set SystemNameCode = {0} Where SystemNameCode = {1}", sNewSystemCode,sOldSystemCode)

	End Function

	Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
		return Me.LoadFromRawSql("Delete BidSystems where [BidId]={0}", BidId)
	End Function

	Public Function DeleteByBidIdSystemCode(ByVal BidId As Integer, ByVal SystemCode As String) As Boolean
		return Me.LoadFromRawSql("Delete BidSystems where [BidId]={0} and [SystemNameCode]={1}", BidId, SystemCode)
	End Function		

	'This will increase the positions by 1 which come after that current postion.
	'Make sure to exclude the rank for the beginning system. 
	'Because it has already been set by the testing
	Public Function IncreaseRank(ByVal BidId As Integer, ByVal StartRank As Integer, ByVal ExcludeSystem As String) As Boolean
		' For example, with ranks A=1, B=2, C=3 and system X already given rank 2,
		' IncreaseRank(bid, 2, "X") makes B 3 and C 4. A null ExcludeSystem is sent as an empty
		' string.
		Dim strQuery As String = "Update BidSystems Set [Rank]=([Rank] + 1) where [BidId]={0} and [Rank]>={1} and [SystemNameCode]<>{2}"
		return Me.LoadFromRawSql(strQuery, BidId, StartRank, If(ExcludeSystem, String.Empty))
	End Function

	Public Function DecreaseRank(ByVal BidId As Integer, ByVal StartRank As Integer) As Boolean
		' Ranks above StartRank move down by one, so after the system at rank 2 is deleted, ranks
		' 1,2,3,4 become 1,2,3. Both values are formatted into the SQL text before the call.
		Dim strQuery As String = String.Format("Update BidSystems Set [Rank]=([Rank] - 1) where [BidId]={0} and [Rank]>{1}", BidId, StartRank)
		return Me.LoadFromRawSql(strQuery)
	End Function
		
	Public Function DataTable()
		return MyBase.DataTable
	End Function
		
End Class
End Namespace
