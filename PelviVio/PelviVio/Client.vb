' Loads Client rows through a set of raw SQL lookups, and keeps a shared, time-bucketed cache for
' the full client list. LoadAll builds a key from "__Default__" and the current ten-minute bucket
' from CalcExpiration. It prunes old buckets with RemoveByTime, then either serves a copy of the
' cached table or loads from the database and caches the result. The byPass flag forces a database
' load and evicts that bucket's entry. ClearCache empties the shared dictionary for every
' instance.
Imports Microsoft.VisualBasic

Namespace PelviVio


	<Serializable()> _
	Public Class Client
		Inherits _Client
		''' <summary>
		''' Minutes per cache bucket, used as the divisor in CalcExpiration.
		''' </summary>
		Private _time As Integer = 10
		''' <summary>
		''' Shared by every Client instance and guarded by locking the dictionary itself. Keys end
		''' in "-" plus a bucket number, and each value's DataTable holds the cached rows.
		''' </summary>
		Private Shared _cache As New Dictionary(Of String, Client)

		Public Sub New()
		End Sub

        Public Shared Sub ClearCache()
            ' The dictionary is cleared in place under its lock, so loads running now keep locking the same object.
            SyncLock _cache
                _cache.Clear()
            End SyncLock
        End Sub

        Public Function LoadClientByName(ByVal Name As String) As Boolean
			' The name is passed as an argument for the {0} placeholder, not concatenated into the
			' text here.
			Return Me.LoadFromRawSql("Select * from Client where [clName]={0}", Name)
		End Function

        Public Function LoadClientByQBId(ByVal QBId As String) As Boolean
            Return Me.LoadFromRawSql("Select * from Client where [QBId]={0}", QBId)
        End Function
        Public Function LoadClientByQBOId(ByVal QBOId As String) As Boolean
            Return Me.LoadFromRawSql("Select * from Client where [QBOId]={0}", QBOId)
        End Function
        Public Function LoadClientById(ByVal Id As String) As Boolean
			Return Me.LoadFromRawSql("Select * from Client where [ClientId]={0}", Id)
		End Function

		Public Function LoadAllWithNotes() As Boolean
			' Returns every column plus clNotes a second time under the alias Notes.
			Return Me.LoadFromRawSql("SELECT *, clNotes as Notes from Client")
		End Function

		Public Function LoadClientWithBid() As Boolean
			Return Me.LoadFromRawSql("Select distinct cl.* from Client cl inner join Bid bi on cl.clientid = bi.clientnum")
		End Function

		''' <summary>
		''' No return type is declared, so callers receive the base DataTable as Object.
		''' </summary>
		Public Function DataTable()
			Return MyBase.DataTable
		End Function

		Public Function LoadByMultiClientId(ByVal aClientId() As Integer) As Boolean
			' A null or empty array leaves "0", so the query becomes "In (0)". For example, {3, 7}
			' gives "Select * From Client Where ClientId In (3,7)".
			Dim ClientIds As String = "0"
			Dim sqlStr As String = String.Empty
			If (Not aClientId Is Nothing AndAlso aClientId.Length > 0) Then
				ClientIds = String.Join(",", Array.ConvertAll(aClientId, (Function(intParameter) intParameter.ToString())))
			End If
			sqlStr = String.Format("Select * From Client Where ClientId In ({0})", ClientIds)
			Return Me.LoadFromRawSql(sqlStr)
		End Function

		Public Function LoadAll(Optional byPass As Boolean = False) As Boolean
			' At 10:15 the bucket is 615 / 10 = 61.5, which rounds to 62, so the key is
			' "__Default__-62".
			Dim tStr As String = "__Default__" & "-" & CalcExpiration().ToString

			' Stale buckets are dropped before the lookup, so an entry from an earlier window is
			' not served.
			If _cache.Count > 0 Then
				RemoveByTime()
			End If

			SyncLock _cache
			If _cache.ContainsKey(tStr) AndAlso Not byPass Then
				' The cached table is copied, so callers that edit rows do not change what later
				' callers receive.
				MyBase.DataTable = CType(_cache(tStr).DataTable, System.Data.DataTable).Copy()
				Return MyBase.DataTable.Rows.Count > 0
			Else
				Dim tBool As Boolean = MyBase.LoadAll()
				If Not byPass Then
					' A copy of the rows is cached, and later hits read a copy of it.
					_cache.Add(tStr, CacheCopy(Me))
				Else
					' A bypassed load evicts the current bucket's entry, so the next normal call
					' reloads and recaches.
					If _cache.ContainsKey(tStr) Then
						_cache.Remove(tStr)
					End If
				End If
				Return tBool
			End If
			End SyncLock
		End Function

		Private Function CalcExpiration() As Integer
			' The division yields a Double, and the implicit conversion to Integer rounds half to
			' even. So 605 minutes gives 60.5, which becomes 60, and 615 gives 61.5, which becomes
			' 62. Buckets run from 0 to 144.
			Return (((Now.Hour * 60) + Now.Minute) / _time)
		End Function
		Public Sub RemoveByTime()
			SyncLock _cache
				' The keys are copied into an array first, so entries can be removed without
				' changing the collection being iterated.
				Dim keys(_cache.Count - 1) As String
				_cache.Keys.CopyTo(keys, 0)
				For Each key As String In keys
					' The bucket is read from after the last "-". An entry is removed when the
					' current bucket is more than one greater than it, or smaller than it after midnight.
					If Math.Abs(Integer.Parse(CStr(CalcExpiration() - CDbl(key.Substring(key.LastIndexOf("-") + 1))))) > 1 Then
						' With the current bucket at 62, a key ending "-60" is removed and one
						' ending "-61" is kept. At bucket 0, a key ending "-144" differs by 144
						' and is removed.
						_cache.Remove(key)
					End If
				Next
			End SyncLock
		End Sub

		Public Function LoadClientWithoutBid() As Boolean
			' Returns clients whose id appears in no bid's clientnum.
			Return Me.LoadFromRawSql("Select distinct * from Client Where clientid Not In (select distinct clientnum from bid)")
		End Function
		Public Function LoadClientWithBidByOwner(ByVal OwnerID As Integer) As Boolean
			Dim tSQL As String = String.Empty
			' Keeps bids assigned to the user in UsersBid whose Location matches that user's
			' 'Location' setting. A setting of 'LocationAll' compares the location to itself, so
			' every location matches. Both sides use DATABASE_DEFAULT collation so the comparison
			' is legal.
			tSQL = String.Format("Select distinct cl.* from Client cl inner join Bid bi on cl.clientid = bi.clientnum inner join [UsersBid] ubd on bi.BidId = ubd.BidId inner join UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and bi.Location COLLATE DATABASE_DEFAULT = (CASE WHEN ParamValue='LocationAll' THEN bi.Location ELSE ParamValue END) COLLATE DATABASE_DEFAULT where ubd.UserId={0}", OwnerID)
			Return Me.LoadFromRawSql(tSQL)
		End Function
		Public Function GetClientWithBidbyLocation(ByVal OwnerID As Integer) As Boolean
			Dim tSQL As String = String.Empty
			' Uses the same location filter as LoadClientWithBidByOwner but does not require the
			' bid to be assigned to the user.
			tSQL = String.Format("Select distinct cl.* from Client cl inner join Bid bi on cl.clientid = bi.clientnum inner join UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and bi.Location COLLATE DATABASE_DEFAULT = (CASE WHEN ParamValue='LocationAll' THEN bi.Location ELSE ParamValue END) COLLATE DATABASE_DEFAULT", OwnerID)
			Return Me.LoadFromRawSql(tSQL)
		End Function
	End Class
End Namespace
