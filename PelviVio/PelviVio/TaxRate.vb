Imports MyGeneration.dOOdads
Namespace PelviVio
''' <summary>
''' Tax rate lookups cached in a Shared dictionary by rate and ten-minute bucket. They use the same
''' hit, miss and byPass rules as the other cached loads here.
''' </summary>
Public Class TaxRate

    Inherits _TaxRate

    Private _time As Integer = 10
    Private Shared _cache As Dictionary(Of String, TaxRate) = New Dictionary(Of String, TaxRate)()
    Public Overloads Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Overloads Function LoadTaxRateIDbyRate(TaxRate As Double, Optional byPass As Boolean = False) As Boolean
        ' The key is the Double's ToString plus the bucket, e.g. 0.075 gives "0.075-88". A
        ' negative rate adds a leading dash, but the bucket is still read after the last dash.
        Dim key As String = (TaxRate.ToString & "-") + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso byPass = False Then
            ' Copying keeps edits to this instance's rows out of the cached entry.
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Matches the rate by exact equality against the column.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * from TaxRate where TaxRate = {0}", TaxRate)
            If byPass = False Then
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If
            Return result
        End If
        End SyncLock
    End Function

    Function DataTable()
        Return MyBase.DataTable

    End Function

    Public Overloads Function LoadAll(Optional byPass As Boolean = False) As Boolean
        Dim key As String = "__Default__-" + CalcExpiration.ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadAll()
            If byPass = False Then
                ' A miss stores CacheCopy(Me) only when byPass is False. With byPass True the
                ' current entry is removed instead, so the next ordinary call queries again.
                _cache.Add(key, CacheCopy(Me))
            Else
                If _cache.ContainsKey(key) Then
                    _cache.Remove(key)
                End If
            End If
            Return result
        End If
        End SyncLock
    End Function

    Private Function CalcExpiration() As Integer
        ' The Double quotient is returned as an Integer by rounding to the nearest value, with
        ' halves going to even; e.g. 14:37 gives 87.7, which becomes 88.
        Return (((Now.Hour * 60) + Now.Minute) / _time)
    End Function
    Public Sub RemoveByTime()

        SyncLock _cache
            ' this should prevent removing twice the same key
            Dim ks(_cache.Count - 1) As String
            _cache.Keys.CopyTo(ks, 0)

            For Each s As String In ks
                ' Drops entries more than one bucket away from now. At bucket 0, just after
                ' midnight, a key ending in 144 differs by 144 and is removed.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(s.Substring(s.LastIndexOf("-") + 1)))) > 1) Then
                    _cache.Remove(s)
                End If
            Next

        End SyncLock

    End Sub
End Class
End Namespace
