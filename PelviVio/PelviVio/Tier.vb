Imports MyGeneration.dOOdads
Namespace PelviVio
''' <summary>
''' Tier rows, with an uncached name lookup and a LoadAll that uses the same ten-minute bucket cache
''' as the other classes here.
''' </summary>
Public Class Tier
	Inherits _Tier
    Private _time As Integer = 10
    ''' <summary>
    ''' Shared across instances and guarded by SyncLock.
    ''' </summary>
    Private Shared _cache As Dictionary(Of String, Tier) = New Dictionary(Of String, Tier)()
    Function DataTable()
        Return MyBase.DataTable
    End Function
    Public Sub New()

    End Sub
    Public Overloads Function LoadByName(Name As String) As Boolean
        Dim sql As String = "Select * from [Tier] where [Name]={0}"

        ' Not cached: every call queries by name.
        Dim result As Boolean = MyBase.LoadFromRawSql(sql, Name)
        Return result

    End Function

    ''' <summary>
    ''' byPass defaults to True here, so a plain LoadAll() always queries and removes the current
    ''' bucket's entry. The cache is read or filled only when False is passed.
    ''' </summary>
    Public Overloads Function LoadAll(Optional byPass As Boolean = True) As Boolean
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
    Public Overloads Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Private Function CalcExpiration() As Integer
        ' Gives the nearest-integer bucket of the minute of the day over _time; e.g. 14:37 gives
        ' 88.
        Return (((Now.Hour * 60) + Now.Minute) / _time)
    End Function
    Public Sub RemoveByTime()

        SyncLock _cache
            ' this should prevent removing twice the same key
            Dim ks(_cache.Count - 1) As String
            _cache.Keys.CopyTo(ks, 0)

            For Each s As String In ks
                ' Entries more than one bucket away from now are dropped. The suffix after the
                ' last dash is the bucket.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(s.Substring(s.LastIndexOf("-") + 1)))) > 1) Then
                    _cache.Remove(s)
                End If
            Next

        End SyncLock

    End Sub

End Class
End Namespace
