Imports MyGeneration.dOOdads
Namespace PelviVio
''' <summary>
''' Uses the same cache scheme as the other lookups here: a Shared dictionary keyed by argument and
''' ten-minute bucket, pruned by RemoveByTime on each cached call. Passing byPass forces a query and
''' drops the current entry.
''' </summary>
Public Class SystemName
    Inherits _SystemName

    Private _time As Integer = 10
    ''' <summary>
    ''' Shared across instances and guarded by SyncLock on itself.
    ''' </summary>
    Private Shared _cache As Dictionary(Of String, SystemName) = New Dictionary(Of String, SystemName)()
    Public Overloads Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Overloads Function LoadByCode(Code As String, Optional byPass As Boolean = False) As Boolean

        ' The key is the code, a dash and the bucket, e.g. "ABC-88". Only the part after the last
        ' dash is read back as the bucket.
        Dim key As String = (Code & "-") + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            ' The copy keeps this instance's edits out of the shared entry. A hit on an empty
            ' cached table returns False.
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * from [SystemName] where [Code]={0}", Code)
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
    Public Function LoadByCodeMulti(Code As String, Optional byPass As Boolean = False) As Boolean

        Dim values As New List(Of Object)()
        ' The list is parsed before the lock. The markers {0},{1},... stand in the SQL, and values
        ' supplies their arguments in the same order.
        Dim sql As String = String.Format("Select * from [SystemName] where [Code] in ({0})", BuildInList(Code, values))
        ' The "in" prefix separates list keys from single-code keys. Without it, LoadByCode("A")
        ' and LoadByCodeMulti("A") would share the key "A-88".
        Dim key As String = ("in" + Code) & "-" + CalcExpiration.ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If

        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadFromRawSql(sql, values.ToArray())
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
    ''' <summary>
    ''' Parses a comma-separated list into values, honoring quoted items with an optional N prefix
    ''' and '' escapes. It returns the matching {n} markers, or "NULL" when no items were found.
    ''' Example: "'A', B" gives the values A and B and returns "{0},{1}".
    ''' </summary>
    Private Shared Function BuildInList(list As String, values As List(Of Object)) As String
        Dim i As Integer = 0
        If list IsNot Nothing Then
            While i < list.Length
                Dim c As Char = list(i)
                If c = ","c OrElse Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < list.Length AndAlso list(i + 1) = "'"c) Then
                    i += If(c = "'"c, 1, 2)
                    Dim sb As New System.Text.StringBuilder()
                    While i < list.Length
                        If list(i) = "'"c Then
                            If i + 1 < list.Length AndAlso list(i + 1) = "'"c Then
                                sb.Append("'"c)
                                i += 2
                            Else
                                i += 1
                                Exit While
                            End If
                        Else
                            sb.Append(list(i))
                            i += 1
                        End If
                    End While
                    values.Add(sb.ToString())
                Else
                    Dim start As Integer = i
                    While i < list.Length AndAlso list(i) <> ","c
                        i += 1
                    End While
                    ' Bare items stop at the next comma and are trimmed, so " B " becomes "B".
                    ' Text after a closing quote, as in 'a'b, is read as a separate bare value.
                    values.Add(list.Substring(start, i - start).Trim())
                End If
            End While
        End If
        If values.Count = 0 Then
            Return "NULL"
        End If
        Dim marks As New List(Of String)()
        For idx As Integer = 0 To values.Count - 1
            marks.Add("{" & idx.ToString() & "}")
        Next
        Return String.Join(",", marks)
    End Function
    ''' <summary>
    ''' Loads every row that holds the highest Rank, so ties return several rows. On an empty table
    ''' Max is NULL and no rows come back.
    ''' </summary>
    Public Function GetLastRank(Optional byPass As Boolean = False) As Boolean
        ' Fixed key, giving one entry per bucket.
        Dim key As String = "__LastRank__" + "-" + CalcExpiration().ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * From [SystemName] Where [Rank] = (Select Max([Rank]) From [SystemName])")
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
    Public Function DataTable()

        Return MyBase.DataTable
    End Function
    ''' <summary>
    ''' Replaces the table directly and leaves the shared cache as it is.
    ''' </summary>
    Public Overloads Sub SetDataTable(dt As DataTable)
        MyBase.DataTable = dt
    End Sub
    Public Overloads Function LoadAll(Optional byPass As Boolean = False) As Boolean
        Dim key As String = "__Default__-" + CalcExpiration.ToString()

        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = _cache(key).DataTable.Copy()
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

    Private Function CalcExpiration() As Integer
        ' Rounds the minute of the day over _time to the nearest integer, with halves going to
        ' even. So 00:00 is bucket 0, and 23:59 is 1439/10 = 143.9, which is bucket 144.
        Return (((Now.Hour * 60) + Now.Minute) / _time)
    End Function
    Public Sub RemoveByTime()

        SyncLock _cache
            ' this should prevent removing twice the same key
            Dim ks(_cache.Count - 1) As String
            ' Copying the keys first lets entries be removed inside the loop without changing the
            ' collection being enumerated.
            _cache.Keys.CopyTo(ks, 0)

            For Each s As String In ks
                ' The bucket suffix is parsed after the last dash. Entries more than one bucket
                ' away from the current number, in either direction, are dropped.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(s.Substring(s.LastIndexOf("-") + 1)))) > 1) Then
                    _cache.Remove(s)
                End If
            Next

        End SyncLock

    End Sub

End Class
End Namespace
