Namespace PelviVio
Public Class Inventory
Inherits _Inventory

#Region "Static Cache"
    ''' <summary>
    ''' Bucket width in minutes for CalcExpiration. Lookups only match keys from the current bucket,
    ''' so a cached result is reused for at most one bucket.
    ''' </summary>
    Private _time As Integer = 10
    ''' <summary>
    ''' Shared by every Inventory instance. Each key ends in "-" plus the time bucket, and
    ''' RemoveByTime reads that suffix.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, Inventory)


    ''' <summary>
    ''' byPass skips the cache and reloads. It also drops any cached entry for this key, so the next
    ''' normal call reloads too.
    ''' </summary>
    Public Function LoadInventoryByLocationModel(ByVal Location As String, ByVal Model As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key = Location & "-" & Model & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from Inventory where Location= {0} and Model= {1}", Location, Model)
            If Not byPass Then
                ' The cached value holds a copy of this instance's rows. This line is reached only
                ' when the key is absent, so Add never sees a duplicate here.
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock

    End Function

    Public Function LoadInventoryByModel(ByVal Model As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key = Model & "-" & CalcExpiration.ToString
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso (Not byPass) Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim result = Me.LoadFromRawSql("Select * from Inventory where Model= {0}", Model)
            If Not byPass Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then
                _cache.Remove(key)
            End If
            Return result
        End If
        End SyncLock

    End Function

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

#End Region

#Region "MyBase2"


#End Region
#Region "StaticCache"


    ''' <summary>
    ''' At 14:37, (14*60+37)/10 = 87.7, which CInt rounds to 88.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        Return CInt((Now.Hour * 60 + Now.Minute) / _time)
    End Function

    Public Sub RemoveByTime()
        SyncLock _cache
            Dim keys(_cache.Count - 1) As String

            _cache.Keys.CopyTo(keys, 0)
            For Each key As String In keys
                ' LastIndexOf takes the text after the final dash, so dashes inside Location or
                ' Model do not break parsing. An entry from bucket 88 is removed once the bucket
                ' reaches 90, or drops below it after midnight.
                If Math.Abs(Integer.Parse(CalcExpiration() - key.Substring(key.LastIndexOf("-") + 1))) > 1 Then
                    _cache.Remove(key)
                End If
            Next
        End SyncLock
    End Sub

#End Region
End Class
End Namespace
