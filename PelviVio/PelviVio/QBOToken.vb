' Loads QBOToken rows by company id, the one with the highest first column, or all rows, through a
' cache shared by every QBOToken instance. Each key joins the argument and a time bucket. Each
' load prunes stale buckets under the lock, then either copies a cached table or queries and
' caches a copy. A byPass load always queries and evicts the key, and ClearCache empties
' everything.
Imports System.Data

Namespace PelviVio
<Serializable()> _
Public Class QBOToken
    Inherits _QBOToken

    Private _time As Integer = 10
    Private Shared _cache As Dictionary(Of String, QBOToken) = New Dictionary(Of String, QBOToken)

    ''' <summary>
    ''' Clears all cached token results, so the next load of each kind queries the database.
    ''' </summary>
    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Overloads Function LoadByCompanyId(ByVal CompanyId As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Company id 123 in bucket 86 gives "123-86". Only the text after the last dash is treated
        ' as the bucket.
        Dim _key As String = CompanyId & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from QBOToken where CompanyID = {0}", CompanyId) 'Aqui se carga
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    Public Overloads Function LoadFirst(Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' A fixed "__First__" prefix gives one cached latest row per bucket.
        Dim _key As String = "__First__" & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            ' ORDER BY 1 DESC sorts on the first column, so TOP 1 picks the row with its largest
            ' value.
            r = MyBase.LoadFromRawSql("Select TOP 1 * from QBOToken ORDER BY 1 DESC")
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function
    Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Same "__Default__" prefix as other types, but this cache belongs only to QBOToken.
        Dim _key As String = "__Default__" & "-" & CalcExpiration.ToString
        SyncLock _cache
        If Me._cache.Count > 0 Then Me.RemoveByTime()
        If Me._cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = Me._cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadAll
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If Me._cache.ContainsKey(_key) Then Me._cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    Private Function CalcExpiration() As Integer
        ' Minutes since midnight over _time, rounded to even; 14:25 gives 86 and 14:35 gives 88.
        Return ((((Now.Hour * 60) + Now.Minute) / _time)) 'En minutos
    End Function
    Public Sub RemoveByTime()
        SyncLock Me._cache
            ' The snapshot of keys lets entries be removed without changing the collection being
            ' enumerated.
            Dim keys(Me._cache.Count - 1) As String
            Me._cache.Keys.CopyTo(keys, 0)
            For Each _key In keys
                ' Removes entries two or more buckets older than the current one, or from before midnight.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(_key.Substring(_key.LastIndexOf("-") + 1)))) > 1) Then Me._cache.Remove(_key)
            Next
        End SyncLock
    End Sub
End Class
End Namespace
