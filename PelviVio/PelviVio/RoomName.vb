' Loads room names for one campus and name, or all rooms of a campus through a cache shared by
' every instance. Campus loads are keyed by campus id and a 20-minute bucket, and RemoveByTime
' prunes old buckets on each call.
Imports System.Data.SqlClient


Namespace PelviVio
Public Class RoomName
    Inherits _RoomName

    ''' <summary>
    ''' Bucket width in minutes, twice the width used for manufacturers and subcategories.
    ''' </summary>
    Private _time As Integer = 20
	Private Shared _cache As New Dictionary(Of String, RoomName)

	Public Shared Sub ClearCache()
		SyncLock _cache
			_cache.Clear()
		End SyncLock
	End Sub

    ''' <summary>
    ''' Not cached; every call queries.
    ''' </summary>
    Public Function LoadByRoomName(ByVal CampusId As Integer, ByVal RoomName As String) As Boolean

        Return MyBase.LoadFromRawSql("Select * from RoomName where CampusId= {0} and RoomName= {1}", CampusId, RoomName)

    End Function

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

	Public Function LoadAllCampus(ByVal CampusId As Integer, Optional byPass As Boolean = False) As Boolean
		' Campus 7 at 10:30 gives 630 / 20 = 31.5, which CInt rounds to even 32, so the key is
		' "7-32".
		Dim index As String = CampusId.ToString + "-" + CalcExpiration.ToString()

		SyncLock _cache
		If _cache.Count > 0 Then RemoveByTime()

		If _cache.ContainsKey(index) AndAlso Not byPass Then
			MyBase.DataTable = _cache(index).DataTable().Copy()
			Return (MyBase.DataTable.Rows.Count > 0)
		Else
			Dim ret As Boolean = MyBase.LoadFromRawSql("Select * from RoomName where CampusId= {0}", CampusId)
			' With byPass the fresh rows are returned but not stored, and any old entry is dropped
			' so the next normal call queries again.
			If Not byPass Then
				' The cache holds a copy of this instance's rows, not the instance itself.
				_cache.Add(index, CacheCopy(Me))
			ElseIf _cache.ContainsKey(index) Then
				_cache.Remove(index)
			End If

			Return ret
		End If
		End SyncLock
	End Function

	Public Sub RemoveByTime()
		SyncLock (_cache)
			Dim index As String()
			ReDim index(_cache.Count - 1)
			_cache.Keys.CopyTo(index, 0)

			For Each k As String In index
				' Removes entries whose bucket is more than one behind the current one, or ahead of it after midnight.
				If Math.Abs(Integer.Parse(CalcExpiration - CDbl(k.Substring(k.LastIndexOf("-") + 1)))) > 1 Then
					_cache.Remove(k)
				End If
			Next
		End SyncLock
	End Sub

	Private Function CalcExpiration() As Integer

		Return CInt(((Now.Hour * 60) + Now.Minute) / _time)

	End Function

End Class
End Namespace
