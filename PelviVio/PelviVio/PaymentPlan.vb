' Loads PaymentPlan rows by id, by bid, or all rows, through a cache shared by every PaymentPlan
' instance. Each key combines the query argument with a time bucket from CalcExpiration. Each
' cached load prunes older buckets and copies the cached table on a hit. A byPass load always
' reads the database and evicts the key. DeleteByBidId runs a delete and leaves the cache alone.
Imports System.Data
Namespace PelviVio
<Serializable()> _
Public Class PaymentPlan
    Inherits _PaymentPlan

    ''' <summary>
    ''' Bucket width in minutes.
    ''' </summary>
    Private _time As Integer = 10
    Private Shared _cache As Dictionary(Of String, PaymentPlan) = New Dictionary(Of String, PaymentPlan)

    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Overloads Function LoadByPaymentPlanId(ByVal PaymentPlanId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        Dim _key As String = PaymentPlanId.ToString & "-" & CalcExpiration.ToString
        ' RemoveByTime is called before the lock is taken here, and it takes the lock itself.
        If _cache.Count > 0 Then Me.RemoveByTime()
        SyncLock _cache
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            ' The integer id is passed to LoadByPrimaryKey as its text form.
            r = MyBase.LoadByPrimaryKey(PaymentPlanId.ToString) 'Aqui se carga
            If byPass = False Then
                ' A copy of the entity's table is cached, and later hits take a copy of it.
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        End SyncLock
        Return r
    End Function

    Public Overloads Function LoadByBidId(ByVal BidId As Integer, Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' The "__ByBid__" prefix keeps bid keys apart from plan-id keys with the same number.
        Dim _key As String = "__ByBid__" & BidId.ToString & "-" & CalcExpiration.ToString
        If _cache.Count > 0 Then Me.RemoveByTime()
        SyncLock _cache
        If _cache.ContainsKey(_key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(_key).DataTable.Copy()
            r = MyBase.DataTable.Rows.Count > 0
        Else
            ' The bid id is an Integer, so only its digits go into the SQL text.
            r = MyBase.LoadFromRawSql("Select * from PaymentPlan WHERE BidId = " & BidId.ToString) 'Aqui se carga
            If byPass = False Then
                Me._cache.Add(_key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(_key) Then _cache.Remove(_key)
            End If
        End If
        End SyncLock
        Return r
    End Function

    ''' <summary>
    ''' Runs the delete through LoadFromRawSql and touches no cache entry. Cached bid results stay
    ''' until their bucket ages out, ClearCache runs, or a byPass load evicts them.
    ''' </summary>
    Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
        Return MyBase.LoadFromRawSql("Delete from paymentplan where BidId= {0}", BidId)
    End Function

    Public Overloads Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        Dim r As Boolean
        ' Each type has its own cache, so this "__Default__" key cannot meet the one in Company.
        Dim _key As String = "__Default__" & "-" & CalcExpiration.ToString
        If Me._cache.Count > 0 Then Me.RemoveByTime()
        SyncLock Me._cache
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
        End SyncLock
        Return r
    End Function
    Private Function CalcExpiration() As Integer
        ' Minutes since midnight over _time, rounded to even; 09:05 gives 54.5 and so 54.
        Return ((((Now.Hour * 60) + Now.Minute) / _time)) 'En minutos
    End Function
    Public Sub RemoveByTime()
        SyncLock Me._cache
            ' Keys are copied out first because removing from the Dictionary during enumeration of
            ' its Keys throws.
            Dim keys(Me._cache.Count - 1) As String
            Me._cache.Keys.CopyTo(keys, 0)
            For Each _key In keys
                ' The bucket is the text after the last "-". An entry is removed once its bucket is two
                ' or more away from the current one, though lookups stop matching it as soon as the bucket changes.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(_key.Substring(_key.LastIndexOf("-") + 1)))) > 1) Then Me._cache.Remove(_key)
            Next
        End SyncLock
    End Sub
End Class
End Namespace
