' Loads Company rows, either the default one, one by location name or one by location code.
' Results go through a cache shared by all Company instances, keyed by the query argument plus a
' time bucket. Each load prunes old buckets through RemoveByTime before looking up its key. A
' byPass load always queries and drops any cached entry. ClearCache empties the cache at once.
Imports System.Data

Namespace PelviVio
Public Class Company
    Inherits _Company

    Private _time As Integer = 10
    Private Shared _cache As Dictionary(Of String, Company) = New Dictionary(Of String, Company)

    ''' <summary>
    ''' Empties every cached entry, so the next call to each load goes to the database.
    ''' </summary>
    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Overloads Function LoadDefault(Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Key is "__Default__-" plus the bucket, so one default company is cached per bucket.
        Dim _key As String = "__Default__" & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            ' Top 1 with no ORDER BY takes whichever row the server returns first.
            r = MyBase.LoadFromRawSql("Select Top 1 * from Company")
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    Public Overloads Function LoadCompanyLocationByName(ByVal Location As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Key is "Name|" plus the location plus the bucket, e.g. "Name|Main-88". Dashes inside the location are
        ' fine, since only the text after the last "-" is the bucket.
        Dim _key As String = "Name|" & Location & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            ' A copy of the cached table is handed out, so changes on this entity leave the cached
            ' copy untouched.
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from Company where Location = {0}", Location)
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function


    Public Overloads Function LoadByLocationCode(ByVal LocationCode As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' The "Code|" and "Name|" prefixes keep a code and a name with the same text from sharing
        ' a cache entry.
        Dim _key As String = "Code|" & LocationCode & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from Company where LocationCode = {0}", LocationCode)
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function


    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Private Function CalcExpiration() As Integer
        ' Minutes since midnight divided by _time, rounded to even when converted. 14:25 yields
        ' 86.5 and so 86, and 14:35 yields 87.5 and so 88.
        Return ((((Now.Hour * 60) + Now.Minute) / _time)) 'En minutos
    End Function
    Public Sub RemoveByTime()
        SyncLock Me._cache
            ' The keys are snapshotted because removing from the Dictionary while enumerating its
            ' Keys throws.
            Dim keys(Me._cache.Count - 1) As String
            Me._cache.Keys.CopyTo(keys, 0)
            For Each _key In keys
                ' Removes entries two or more buckets older than now, or from before midnight, and frees memory only.
                ' Lookups already miss them once the bucket moves on.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(_key.Substring(_key.LastIndexOf("-") + 1)))) > 1) Then Me._cache.Remove(_key)
            Next
        End SyncLock
    End Sub

End Class
End Namespace
