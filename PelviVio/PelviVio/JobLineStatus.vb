' Loads job line status rows by name, by NoAction flag or in full, keeping results in a dictionary
' shared by every instance. Each key is the query value plus a ten-minute time bucket from
' CalcExpiration. When the cache is not empty, every load first calls RemoveByTime. On a hit it
' copies the cached table into this instance; on a miss it queries and stores CacheCopy(Me).
' Passing byPass forces a fresh query and evicts the current bucket's entry. SetDataTable places a
' caller's table straight into the instance.
Namespace PelviVio
Public Class JobLineStatus
Inherits _JobLineStatus
    Private _time As Integer = 10
    Private Shared _cache As New Dictionary(Of String, JobLineStatus)
#Region "MyBase Load"
    Public Function DataTable() As Object
        Return MyBase.DataTable
    End Function

    Public Sub SetDataTable(ByVal dt As System.Data.DataTable)
        MyBase.DataTable = dt
    End Sub

    Public Function LoadJobLineStatusByName(ByVal Name As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key = Name & "-" & CalcExpiration.ToString
        ' RemoveByTime takes the cache lock itself, so here the purge runs before this method's
        ' own lock is taken.
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        SyncLock _cache
        ' On a hit the return value comes from the copied table's row count. On a miss it is
        ' whatever LoadFromRawSql returns.
        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from JobLineStatus where JobLineStatus= {0}", Name)
            ' Add only runs when the key is absent and byPass is False. With byPass True, the
            ' current bucket's entry is dropped, so the next normal call reloads.
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock
    End Function

    Public Function LoadJobLineStatusByAction(Optional ByVal NoAction As Boolean = False, Optional ByVal byPass As Boolean = False) As Boolean
        ' The "_Action_" prefix plus the flag text (True or False) gives this query its own keys,
        ' separate from name lookups.
        Dim key = "_Action_" & NoAction.ToString & "-" & CalcExpiration.ToString
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        SyncLock _cache
        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from JobLineStatus where NoAction={0}", NoAction)
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock
    End Function

    Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        ' "__Default__" marks the unfiltered LoadAll result, and the bucket suffix is added the
        ' same way as in the other keys.
        Dim key = "__Default__" & "-" & CalcExpiration.ToString
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        SyncLock _cache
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
    ''' Minutes since midnight are divided by _time (10) and rounded by CInt, which rounds halves to
    ''' even. For example, 14:34 gives 87.4, which becomes 87, and 14:35 gives 87.5, which becomes
    ''' 88. Values run from 0 to 144 and fall back near zero after midnight.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)
    End Function

    Public Sub RemoveByTime()
        SyncLock _cache
            ' Keys are copied into an array first because removing from the dictionary while
            ' enumerating its Keys would throw. With an empty cache, the array has length zero and
            ' the loop does nothing.
            Dim keys(_cache.Count - 1) As String

            _cache.Keys.CopyTo(keys, 0)
            For Each key As String In keys
                ' Removes entries more than one bucket away from now, including those from the
                ' previous day. Lookups only hit the current bucket anyway.
                If Math.Abs(Integer.Parse(CalcExpiration() - key.Substring(key.LastIndexOf("-") + 1))) > 1 Then
                    _cache.Remove(key)
                End If
            Next
        End SyncLock
    End Sub
#End Region

End Class
End Namespace
