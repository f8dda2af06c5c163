Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.IsolationLevel
Imports System.Data   


Namespace PelviVio
Public Class GridManager
	Inherits _GridManager
	Private _time as Integer = 10
	Shared _cache as new Dictionary(Of String, GridManager)

	Public Function DataTable()
		Return MyBase.DataTable
	End Function
	
	Public Overloads Function LoadByFormOwnerGridName(ByVal FormOwner As String, ByVal GridName As String, Optional byPass as boolean = false) As boolean

		' The key joins FormOwner, GridName, a "-" and the current time bucket, and RemoveByTime
		' reads the bucket back from after the last "-". For example, at 10:07 CalcExpiration
		' gives 61, so owner "Orders" and grid "Main" give "OrdersMain-61".
		dim key as string = FormOwner & GridName & "-" & CalcExpiration().ToString
		SyncLock _cache
		' Stale buckets are purged before the lookup so that an outdated entry is never served.
		If _cache.Count > 0 Then
			RemoveByTime
		End If
		 
		If _cache.ContainsKey(key) andalso byPass = False Then
			
			' The cached table is copied so that changes the caller makes to this instance's table
			' leave the cached entry untouched.
			MyBase.DataTable =_cache.Item(key).DataTable.Copy()
			Return MyBase.DataTable.Rows.Count > 0
			
		End If
		dim result as boolean = Me.LoadFromRawSql("Select * from GridManager where [FormOwner]={0} and [GridName]={1}", FormOwner, GridName)
		' A bypassed load reads fresh data and also drops any cached entry for this key, so later
		' normal calls reload instead of getting the old rows.
		If byPass=False Then  
			_cache.Add(key, CacheCopy(Me))
		ElseIf _cache.ContainsKey(key) Then
			_cache.Remove(key)
		End If
		Return result
		End SyncLock

	End Function
	
	Public Overloads Function LoadByColumnName(ByVal FormOwner As String, ByVal GridName As String, ByVal ColumnName As String, Optional byPass as boolean = false) As boolean

		dim key as string = FormOwner & GridName & ColumnName & "-" & CalcExpiration().ToString
		SyncLock _cache
		If _cache.Count > 0 Then
			RemoveByTime
		End If
		 
		If _cache.ContainsKey(key) andalso byPass = False Then
			
			MyBase.DataTable =_cache.Item(key).DataTable.Copy()
			Return MyBase.DataTable.Rows.Count > 0
			
		End If
		dim result as boolean = Me.LoadFromRawSql("Select * from GridManager where [FormOwner]={0} and [GridName]={1} and [ColumnName]={2}", FormOwner, GridName, ColumnName)
		If byPass=False and Not _cache.ContainsKey(key) Then  
			_cache.Add(key, CacheCopy(Me))
		ElseIf _cache.ContainsKey(key) Then
			_cache.Remove(key)
		End If
		Return result
		End SyncLock

	End Function
	
	Public Overloads Function LoadAll(Optional byPass as boolean = false) As boolean

		dim key as string = "__Default__-" & CalcExpiration().ToString
		SyncLock _cache
		If _cache.Count > 0 Then
			RemoveByTime
		End If
		 
		If _cache.ContainsKey(key) andalso byPass = False Then
			
			MyBase.DataTable =_cache.Item(key).DataTable.Copy()
			Return MyBase.DataTable.Rows.Count > 0
			
		End If
		dim result as boolean = MyBase.LoadAll
		If byPass=False Then  
			_cache.Add(key, CacheCopy(Me))
		ElseIf _cache.ContainsKey(key) Then
			_cache.Remove(key)
		End If
		Return result
		End SyncLock

	End Function

	Private Function CalcExpiration() as integer
		' VB "/" divides as Double, and the result is rounded on return. At 10:07, 607/10 = 60.7
		' becomes 61; at 10:05, 60.5 rounds to even and gives 60. With _time at 10, the bucket
		' changes about every ten minutes and starts again at 0 after midnight.
		return (now.Hour * 60 + now.minute) / _time
	End Function
	
	Public Sub RemoveByTime
		SyncLock(_cache)
			dim keys(_cache.Count - 1) As String 
			_cache.Keys.CopyTo(keys, 0)
			For Each key as String in keys
				' An entry is kept while its bucket is within 1 of the current one. Just after
				' midnight the current bucket is 0, so an entry from bucket 144 differs by 144 and
				' is removed.
				If Math.Abs(Integer.Parse(CalcExpiration - CDbl(key.Substring(key.LastIndexOf("-") + 1)))) > 1 Then
						_cache.Remove(key)
				End If
			Next
		End SyncLock
	End Sub

End Class
End Namespace
