' Loads manufacturer rows by one name, by a quoted list of names, or all at once, and keeps copies
' of the results in a dictionary shared by every instance. Each cache key ends with a time bucket
' from CalcExpiration. Every load first prunes old buckets through RemoveByTime, then either
' copies a cached table into this instance or queries and stores a copy. Setting byPass forces the
' query and drops any entry for that key.
Imports System.Data.SqlClient


Namespace PelviVio
Public Class MFG
    Inherits _MFG
    Private _time As Integer = 10
    Private Shared _cache As New Dictionary(Of String, MFG)


	Public Shared Sub ClearCache()
		SyncLock _cache
			_cache.Clear()
		End SyncLock
	End Sub

	Public Function LoadMFGByName(ByVal MfgName As String, Optional byPass As Boolean = False) As Boolean

        ' Key is the name plus the bucket, e.g. "ABC-88" at 14:37, since 877 minutes / 10 = 87.7
        ' rounds to 88.
        Dim index As String = MfgName + "-" + CalcExpiration.ToString()

        SyncLock _cache
        ' SyncLock is reentrant for the same thread, so RemoveByTime can take this lock again.
        If _cache.Count > 0 Then RemoveByTime()

		If _cache.ContainsKey(index) AndAlso Not byPass Then
			' On a cache hit, a copy of the cached instance's table is assigned here. The result is true
			' only if that table has rows.
			MyBase.DataTable = _cache(index).DataTable().Copy()
			Return (MyBase.DataTable.Rows.Count > 0)
		Else
			Dim ret As Boolean = MyBase.LoadFromRawSql("Select * from MFG where [MfgName]={0}", MfgName)
            If Not byPass Then
                ' Add runs only when the key is absent, since a present key without byPass takes
                ' the hit branch; an empty result is stored too.
                _cache.Add(index, CacheCopy(Me))
			ElseIf _cache.ContainsKey(index) Then
				_cache.Remove(index)
			End If

            Return ret
        End If
        End SyncLock
    End Function

	Public Function LoadByNameMulti(ByVal MfgName As String, Optional byPass As Boolean = False) As Boolean
		' Parsing runs before the lock, so a malformed list throws without touching the cache.
		Dim names As List(Of Object) = ParseNameList(MfgName)
		Dim placeholders As New System.Text.StringBuilder()
		For n As Integer = 0 To names.Count - 1
			If n > 0 Then placeholders.Append(",")
			placeholders.Append("{" & n.ToString() & "}")
		Next
		' Two names give "in ({0},{1})"; no names give "in (NULL)", which matches no row.
		Dim sql As String = "Select * from MFG where MfgName in (" & If(names.Count = 0, "NULL", placeholders.ToString()) & ")"
		' Built from the raw text, so the same names written with other spacing get their own
		' entry.
		Dim index As String = "in" + MfgName + "-" + CalcExpiration.ToString()

		SyncLock _cache
		If _cache.Count > 0 Then RemoveByTime()

		If _cache.ContainsKey(index) AndAlso Not byPass Then
			MyBase.DataTable = _cache(index).DataTable().Copy()
			Return (MyBase.DataTable.Rows.Count > 0)
		Else
			Dim ret As Boolean = MyBase.LoadFromRawSql(sql, names.ToArray())
			If Not byPass Then
				_cache.Add(index, CacheCopy(Me))
			ElseIf _cache.ContainsKey(index) Then
				_cache.Remove(index)
			End If

			Return ret
		End If
		End SyncLock
	End Function

	''' <summary>
	''' Splits on commas and whitespace outside quotes and skips an N or n prefix. 'A', N'B''C'
	''' gives A and B'C. Throws ArgumentException when a name is unquoted or left open. Empty or
	''' blank input returns no names, which matches no rows.
	''' </summary>
	Private Shared Function ParseNameList(ByVal list As String) As List(Of Object)
		Dim names As New List(Of Object)
		Dim i As Integer = 0
		Do While i < list.Length
			Dim c As Char = list(i)
			If Char.IsWhiteSpace(c) OrElse c = ","c Then
				i += 1
				Continue Do
			End If
			' N is skipped only before a quote; a lone N reaches the check below and throws.
			If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < list.Length AndAlso list(i + 1) = "'"c Then i += 1
			If list(i) <> "'"c Then Throw New ArgumentException("Expected a list of quoted names.", "MfgName")
			i += 1
			Dim sb As New System.Text.StringBuilder()
			Dim closed As Boolean = False
			Do While i < list.Length
				If list(i) = "'"c Then
					If i + 1 < list.Length AndAlso list(i + 1) = "'"c Then
						sb.Append("'"c)
						i += 2
					Else
						i += 1
						closed = True
						Exit Do
					End If
				Else
					sb.Append(list(i))
					i += 1
				End If
			Loop
			If Not closed Then Throw New ArgumentException("Expected a list of quoted names.", "MfgName")
			names.Add(sb.ToString())
		Loop
		Return names
	End Function


	Public Function DataTable()
        Return MyBase.DataTable
    End Function

	Public Function LoadAll(Optional byPass As Boolean = False) As Boolean
		Dim index As String = "__Default__-" + CalcExpiration.ToString()

		SyncLock _cache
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

		' CInt rounds halves to even: 14:25 gives 865 / 10 = 86.5, hence 86.
		Return CInt(((Now.Hour * 60) + Now.Minute) / _time)

	End Function

	Public Sub RemoveByTime()
		SyncLock (_cache)
			Dim index As String()
			ReDim index(_cache.Count - 1)
			_cache.Keys.CopyTo(index, 0)

			For Each k As String In index
				' The bucket is read after the last hyphen, so hyphens inside names do no harm.
				If Math.Abs(Integer.Parse(CalcExpiration - CDbl(k.Substring(k.LastIndexOf("-") + 1)))) > 1 Then
					_cache.Remove(k)
				End If
			Next
		End SyncLock
	End Sub

End Class
End Namespace
