Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class BidRoomNote
    Inherits _BidRoomNote

	Public Sub New()
    End Sub
	
	Private _time As Integer = 10
	''' <summary>
	''' Shared by every instance and thread. The key is the query values plus a time bucket, and it
	''' stores a separate instance holding a copy of the loaded rows.
	''' </summary>
	Private Shared _cache As Dictionary(Of String, BidRoomNote) = New Dictionary(Of String, BidRoomNote)

	Public Shared Sub ClearCache()
		SyncLock _cache
			_cache.Clear()
		End SyncLock
	End Sub
	
	Public Function LoadByBidId(ByVal BidId As Integer, Optional byPass As Boolean = False) As Boolean
		' For example, BidId 42 at 14:35 gives 875 / 10 = 87.5, which CInt rounds to 88, so the
		' key is "bid:42-88".
		Dim key As String = "bid:" + BidId.ToString() + "-" + CalcExpiration.ToString()
		SyncLock _cache
		If _cache.Count > 0 Then
			RemoveByTime()
		End If
				
		' byPass forces a database read and removes any cached entry under this key instead of
		' adding one.
		If _cache.ContainsKey(key) AndAlso byPass = false Then
			MyBase.DataTable = _cache(key).DataTable().Copy()
			Return MyBase.DataTable.Rows.Count > 0
		Else
			Dim loaded As Boolean = Me.LoadFromRawSql("Select * from BidRoomNote where [BidNumber]={0}", BidId)
			If byPass = false Then
				_cache.Add(key, CacheCopy(Me))
			Else
				If _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If
			End If
			Return loaded
		End If
		End SyncLock
	End Function	
	
	Public Function LoadByRoom(ByVal RoomName As String, Optional byPass As Boolean = False) As Boolean
		Dim key As String = "room:" + RoomName + "-" + CalcExpiration.ToString()
		SyncLock _cache
		If _cache.Count > 0 Then
			RemoveByTime()
		End If
				
		If _cache.ContainsKey(key) AndAlso byPass = false Then
			MyBase.DataTable = _cache(key).DataTable().Copy()
			Return MyBase.DataTable.Rows.Count > 0
		Else
			Dim loaded As Boolean = Me.LoadFromRawSql("Select * from BidRoomNote where [RoomName]={0}", RoomName)
			If byPass = false Then
				_cache.Add(key, CacheCopy(Me))
			Else
				If _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If
			End If
			Return loaded
		End If
		End SyncLock
	End Function		

	Public Function LoadByBidIdRoom(ByVal BidId As Integer, ByVal RoomName As String, Optional byPass As Boolean = False) As Boolean
		Dim key As String = "bidroom:" + BidId.ToString() + ":" + RoomName + "-" + CalcExpiration.ToString()
		SyncLock _cache
		If _cache.Count > 0 Then
			RemoveByTime()
		End If
				
		If _cache.ContainsKey(key) AndAlso byPass = false Then
			MyBase.DataTable = _cache(key).DataTable().Copy()
			Return MyBase.DataTable.Rows.Count > 0
		Else
			Dim loaded As Boolean = Me.LoadFromRawSql("Select * from BidRoomNote where [BidNumber]={0} and [RoomName]={1}", BidId, RoomName)
			If byPass = false Then
				_cache.Add(key, CacheCopy(Me))
			Else
				If _cache.ContainsKey(key) Then
					_cache.Remove(key)
				End If
			End If
			Return loaded
		End If
		End SyncLock
	End Function
	
	Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
		Return Me.LoadFromRawSql("Delete BidRoomNote where [BidNumber]={0}", BidId)
	End Function
	
	Public Function DataTable()
		Return MyBase.DataTable
	End Function
	
	''' <summary>
	''' Minutes since midnight divided by _time, rounded, giving a 10-minute bucket from 0 to 144.
	''' For example, 23:59 gives 1439 / 10 = 143.9, which rounds to 144.
	''' </summary>
	Private Function CalcExpiration() As Integer
		Return CInt(((Now.Hour*60)+Now.Minute)/_time)
	End Function

	''' <summary>
	''' Keys are copied first because removing entries while enumerating Keys would throw. The
	''' bucket is read after the last "-", so names containing "-" still parse.
	''' </summary>
	Public Sub RemoveByTime()
		SyncLock (_cache)
			Dim datetimekeys as string()
			ReDim datetimekeys(_cache.Count - 1)
			_cache.Keys.CopyTo(datetimekeys, 0)
			
			For Each key as string In datetimekeys
				' With the current bucket at 88, a key ending in 86 gives 2 and is removed, and
				' one ending in 87 gives 1 and is kept. After midnight, at 0, one ending in 143 gives -143 and is removed.
				Dim test As Integer = Integer.Parse(CalcExpiration - (key.Substring(key.LastIndexOf("-") + 1)))
				If Math.Abs(test) > 1 Then
					_cache.Remove(key)
				End If
			Next			
		End SyncLock

	End Sub
	
End Class
End Namespace
