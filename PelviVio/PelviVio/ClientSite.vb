' Loads ClientSite rows by id, by client, or by client and ship-to, through an in-memory cache
' that all instances of the type share. Each cache key is built from the query arguments plus a
' time bucket from CalcExpiration, so a lookup can hit only within the same bucket. Each load
' first prunes older buckets through RemoveByTime. A byPass load always reads the database and
' evicts that key.
Imports System.Data
Imports MyGeneration.dOOdads
Imports System

Namespace PelviVio
Public Class ClientSite
    Inherits _ClientSite
    ''' <summary>
    ''' Bucket width in minutes used by CalcExpiration.
    ''' </summary>
    Private _time As Integer = 10
    Private Shared _cache As Dictionary(Of String, ClientSite) = New Dictionary(Of String, ClientSite)
    Public Overloads Function LoadClientSiteByPrimaryKey(ByVal ClientSiteId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Key is the id, a dash and the bucket; id 42 at 14:25 gives "42-86".
        Dim _key As String = ClientSiteId.ToString & "-" & CalcExpiration.ToString
        ' The whole lookup-or-load runs under the shared cache lock. RemoveByTime takes the same
        ' lock again, which Monitor allows on the same thread.
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            ' The cached table is copied, so edits made on this entity never reach the cached one.
            MyBase.DataTable = _cache(_key).DataTable.Copy
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from ClientSite where ClientSiteId = {0}", ClientSiteId)
            If byPass = False Then
                ' A separate entity holding a copy of the loaded table is cached, so later loads or
                ' edits made on this instance do not show up in it.
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    Public Overloads Function LoadClientSiteByClient(ByVal ClientId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' The "__ByClient__" prefix keeps a client key apart from a primary-key key with the same
        ' number.
        Dim _key As String = "__ByClient__" & ClientId.ToString & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from ClientSite where ClientId = {0}", ClientId)
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    Public Overloads Function LoadClientShipToByClient(ByVal ClientId As Integer, ByVal ShipToId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Key is client, ship-to and bucket, such as "7-3-86". RemoveByTime reads only the text
        ' after the last dash.
        Dim _key As String = ClientId.ToString & "-" & ShipToId.ToString & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then Me.RemoveByTime()
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy
            r = MyBase.DataTable.Rows.Count > 0
        Else
            r = MyBase.LoadFromRawSql("Select * from ClientSite where ClientId = {0} and ShipToID = {1}", ClientId, ShipToId)
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        Return r
        End SyncLock
    End Function

    ''' <summary>
    ''' Not cached. Loads the client's row with the highest ShipToID, and the load result is
    ''' converted to Integer on return.
    ''' </summary>
    Public Function LoadMaxClientShipToID(ByVal ClientId As String) As Integer
        Dim r As Integer
        r = MyBase.LoadFromRawSql("select top 1  * from ClientSite where ClientId = {0} and ShipToID = (select max(shiptoid) as shiptoid from clientsite where clientid = {0})", ClientId)
        Return r
    End Function

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Private Function CalcExpiration() As Integer
        ' Minutes since midnight divided by _time, rounded to even on conversion. 14:25 gives 86.5
        ' and so 86, while 14:35 gives 87.5 and so 88, so values run from 0 to 144.
        Return ((((Now.Hour * 60) + Now.Minute) / _time)) 'En minutos
    End Function

    Public Sub RemoveByTime()
        SyncLock Me._cache
            ' Keys are copied to an array first because removing from a Dictionary while
            ' enumerating its Keys throws.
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
