' Loads subcategories by name, or all of them, and keeps copies in a dictionary shared by every
' instance. Keys join the name, or __Default__ for the full list, with a 10-minute bucket. Each
' call prunes old buckets first, and byPass forces a query and drops any entry for that key.
Namespace PelviVio
Public Class SubCategory
	Inherits _SubCategory

	Private _time As Integer = 10
	Private Shared _cache As New Dictionary(Of String, SubCategory)

	Public Shared Sub ClearCache()
		' Empties the shared dictionary, so every instance starts uncached.
		SyncLock _cache
			_cache.Clear()
		End SyncLock
	End Sub

	Public Function DataTable()
		Return MyBase.DataTable
	End Function

	Public Function LoadByName(ByVal Name As String, Optional byPass As Boolean = False) As Boolean
		' "Pipe" at 09:05 gives 545 / 10 = 54.5, which CInt rounds to even 54, so the key is
		' "Pipe-54".
		Dim index As String = Name + "-" + CalcExpiration.ToString()
		SyncLock (_cache)

		If _cache.Count > 0 Then RemoveByTime()

		If _cache.ContainsKey(index) AndAlso Not byPass Then
			MyBase.DataTable = _cache(index).DataTable().Copy()
			Return (MyBase.DataTable.Rows.Count > 0)
		Else
			Dim ret As Boolean = MyBase.LoadFromRawSql("Select * from SubCategory where [Name]={0}", Name)
			If Not byPass Then
				' Stored even when no row matched, so later calls for that name return False from
				' the cache until the bucket moves on.
				_cache.Add(index, CacheCopy(Me))
			ElseIf _cache.ContainsKey(index) Then
				_cache.Remove(index)
			End If

			Return ret
		End If
		End SyncLock
	End Function

	Public Function LoadAll(Optional byPass As Boolean = False) As Boolean
		Dim index As String = "__Default__-" + CalcExpiration.ToString()
		SyncLock (_cache)

		If _cache.Count > 0 Then RemoveByTime()

		If _cache.ContainsKey(index) AndAlso Not byPass Then
			MyBase.DataTable = _cache(index).DataTable().Copy()
			Return (MyBase.DataTable.Rows.Count > 0)
		Else
			Dim ret As Boolean = MyBase.LoadAll()
			If Not byPass Then
				_cache.Add(index, CacheCopy(Me))
			ElseIf _cache.ContainsKey(index) Then
				_cache.Remove(index)
			End If

			Return ret
		End If
		End SyncLock
	End Function

	Private Function CalcExpiration() As Integer

		' Midnight resets the bucket to 0, so the next prune removes every late-evening entry,
		' whose bucket is near 144.
		Return CInt(((Now.Hour * 60) + Now.Minute) / _time)

	End Function

	Public Sub RemoveByTime()
		SyncLock (_cache)
			Dim index As String()
			ReDim index(_cache.Count - 1)
			_cache.Keys.CopyTo(index, 0)

			For Each k As String In index
				' An entry survives while its bucket is the current one or one behind it.
				' Lookups only hit the current bucket.
				If Math.Abs(Integer.Parse(CalcExpiration - CDbl(k.Substring(k.LastIndexOf("-") + 1)))) > 1 Then
					_cache.Remove(k)
				End If
			Next
		End SyncLock
	End Sub

End Class
End Namespace
