' Loads saved DisplayLayout rows per user, or per user, object and grid, and the full table. Each
' load goes through a shared dictionary cache keyed by the arguments plus a ten-minute time
' bucket. Every loader locks the cache, prunes old buckets, then either copies the cached table
' into this instance or queries the database. A bypassed query evicts the current key instead of
' caching it.
Namespace PelviVio
Public Class DisplayLayout
    Inherits _DisplayLayout
    Private _time As Integer = 10
    ''' <summary>
    ''' Shared by all DisplayLayout instances. Its keys always end with "-" and the bucket number
    ''' that RemoveByTime reads.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, DisplayLayout)

    Public Sub New()
    End Sub
    Public Function GetDisplayLayoutByUserIdObjid(ByVal UserId As Integer, ByVal ObjId As Integer, ByVal GridName As String, Optional ByVal byPass As Boolean = False) As Boolean
        ' For user 5, object 3 and grid "Orders" at bucket 62, the key is "5-3-Orders-62". A "-"
        ' inside GridName is harmless, because the bucket is read after the last "-".
        Dim tStr As String = UserId.ToString & "-" & ObjId.ToString & "-" & GridName & "-" & CalcExpiration().ToString

        SyncLock _cache
        ' RemoveByTime locks the same dictionary again, which is allowed because SyncLock is
        ' reentrant on the same thread.
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(tStr) AndAlso Not byPass Then
            MyBase.DataTable = CType(_cache(tStr).DataTable, System.Data.DataTable).Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim tBool As Boolean = MyBase.LoadFromRawSql("Select * from DisplayLayout where UserId={0} And ObjId = {1} And GridName = {2}", UserId, ObjId, GridName)
            If Not byPass Then
                ' The key cannot already exist here, because the branch above handles a present
                ' key whenever byPass is False.
                _cache.Add(tStr, CacheCopy(Me))
            Else
                If _cache.ContainsKey(tStr) Then
                    _cache.Remove(tStr)
                End If
            End If
            Return tBool
        End If
        End SyncLock

    End Function
    Public Function GetDisplayLayoutByUserId(UserId As Integer, Optional byPass As Boolean = False) As Boolean
        ' For user 5 at bucket 62, the key is "5-62".
        Dim tStr As String = UserId.ToString & "-" & CalcExpiration().ToString

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(tStr) AndAlso Not byPass Then
            MyBase.DataTable = CType(_cache(tStr).DataTable, System.Data.DataTable).Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim tBool As Boolean = MyBase.LoadFromRawSql("Select * from DisplayLayout where UserId={0}", UserId)
            If Not byPass Then
                ' DisplayLayout._cache names the same shared field used by the other loaders.
                DisplayLayout._cache.Add(tStr, CacheCopy(Me))
            Else
                If DisplayLayout._cache.ContainsKey(tStr) Then
                    DisplayLayout._cache.Remove(tStr)
                End If
            End If
            Return tBool
        End If
        End SyncLock
    End Function
    ''' <summary>
    ''' No return type is declared, so the base DataTable is returned as Object.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function
    Public Function LoadAll(Optional byPass As Boolean = False) As Boolean
        ' The "__Default__" prefix keeps full-table entries apart from per-user keys in the same
        ' dictionary.
        Dim tStr As String = "__Default__" & "-" & CalcExpiration().ToString

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(tStr) AndAlso Not byPass Then
            MyBase.DataTable = CType(_cache(tStr).DataTable, System.Data.DataTable).Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim tBool As Boolean = MyBase.LoadAll()
            If Not byPass Then
                _cache.Add(tStr, CacheCopy(Me))
            Else
                If _cache.ContainsKey(tStr) Then
                    _cache.Remove(tStr)
                End If
            End If
            Return tBool
        End If
        End SyncLock
    End Function
    Private Function CalcExpiration() As Integer
        ' Buckets are ten-minute windows, 0 to 144, rounded half to even. For example, 615 / 10 =
        ' 61.5 becomes 62.
        Return (((Now.Hour * 60) + Now.Minute) / _time)
    End Function

    Public Sub RemoveByTime()
        SyncLock _cache
            Dim keys(_cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)
            For Each key As String In keys
                ' An entry survives only while the current bucket is within one of its own. At
                ' bucket 62, "-61" is kept and "-60" is removed.
                If Math.Abs(Integer.Parse(CStr(CalcExpiration() - CDbl(key.Substring(key.LastIndexOf("-") + 1))))) > 1 Then
                    _cache.Remove(key)
                End If
            Next
        End SyncLock
    End Sub


End Class
End Namespace
