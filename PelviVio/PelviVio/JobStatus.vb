' Loads job status rows by name, by NoAction flag or in full, caching each result in a dictionary
' shared by every instance. Keys are the query value plus a ten-minute bucket from CalcExpiration.
' Each load holds the cache lock for its whole run. That run purges stale buckets through
' RemoveByTime, then either copies the cached table for the current bucket or queries and stores
' CacheCopy(Me). With byPass set, it queries fresh and evicts the entry.
Namespace PelviVio
Public Class JobStatus
Inherits _JobStatus
    Private _time As Integer = 10
    Private Shared _cache As New Dictionary(Of String, JobStatus)
#Region "MyBase Load"

    Public Function LoadJobStatusByName(ByVal Name As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key = Name & "-" & CalcExpiration.ToString
        ' RemoveByTime locks _cache again. Monitor locks are re-entrant on the same thread, so
        ' this nesting does not block.
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        ' A hit returns True only if the copied table has rows. A miss returns the result of the
        ' query call.
        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from JobStatus where JobStatus= {0}", Name)
            ' Add is reached only when the key is absent, because byPass being False and the key
            ' being present would have taken the hit branch.
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock
    End Function

    Public Function LoadJobStatusByAction(Optional ByVal NoAction As Boolean = False, Optional ByVal byPass As Boolean = False) As Boolean
        ' The prefix and the flag text keep NoAction keys apart from name keys, for example
        ' "_Action_True-88".
        Dim key = "_Action_" & NoAction.ToString & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from JobStatus where NoAction={0}", NoAction)
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock
    End Function
    Public Function DataTable() As Object
        Return MyBase.DataTable
    End Function


    ''' <summary>
    ''' Overloads keeps the base LoadAll reachable. The cached path here stores the full table under
    ''' the "__Default__" key for the current bucket.
    ''' </summary>
    Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        Dim key = "__Default__" & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = MyBase.LoadAll()
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' CInt rounds halves to even: 885 minutes (14:45) divided by 10 is 88.5, which becomes 88,
    ''' while 875 gives 87.5, which becomes 88.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)
    End Function

    Public Sub RemoveByTime()
        SyncLock _cache
            ' With an empty cache, the array has length zero and the loop is skipped. The copy
            ' avoids modifying the dictionary while its Keys are enumerated.
            Dim keys(_cache.Count - 1) As String

            _cache.Keys.CopyTo(keys, 0)
            For Each key As String In keys
                ' The bucket is parsed from after the last dash. Entries two or more buckets old,
                ' or from before midnight, are dropped.
                If Math.Abs(Integer.Parse(CalcExpiration() - key.Substring(key.LastIndexOf("-") + 1))) > 1 Then
                    _cache.Remove(key)
                End If
            Next
        End SyncLock
    End Sub
#End Region

End Class
End Namespace
