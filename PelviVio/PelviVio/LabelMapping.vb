' Reads and resets rows of the LabelMapping table, each with a DefaultLabel and three preset label
' columns. Loads by item container, by container plus item name, or of all rows go through a
' shared in-memory cache. Its keys are the lookup value plus a ten-minute time slot. A hit copies
' the stored table into this instance; a miss queries the database and stores an entry.
' RemoveByTime runs inside every cached load and drops entries more than one slot away, and
' ClearCache empties everything. The preset loads and all resets go straight to the database and
' never touch the cache.
Imports PelviVio.Data

Namespace PelviVio
Public Class LabelMapping
    Inherits Global.PelviVio._LabelMapping   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default

    ''' <summary>
    ''' Shared by all instances and guarded by SyncLock on itself; every key ends in "-" plus the
    ''' slot number that RemoveByTime parses back out.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, LabelMapping)
    ''' <summary>
    ''' Divisor in CalcExpiration; a larger value gives fewer, longer cache slots.
    ''' </summary>
    Private _time As Integer = 10 'number of minutes

    ''' <summary>
    ''' Needed after ResetAllPreset1 and the other updates, since they leave cached rows holding the
    ''' old labels until their slot expires.
    ''' </summary>
    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    ' *  LoadBySrcTable 
    Public Function LoadBySrcTable(ByVal SrcTable As String, ByVal iPreset As Integer) As Boolean
        ' Only 1 and 2 are matched explicitly; any other value, including 0 or 3, orders by
        ' Preset3.
        If iPreset = 1 Then
            Return MyBase.LoadFromRawSql("Select * from LabelMapping Where [SourceTable]={0} Order By Preset1", SrcTable)
        ElseIf iPreset = 2 Then
            Return MyBase.LoadFromRawSql("Select * from LabelMapping Where [SourceTable]={0} Order By Preset2", SrcTable)
        Else
            Return MyBase.LoadFromRawSql("Select * from LabelMapping Where [SourceTable]={0} Order By Preset3", SrcTable)
        End If
    End Function

    ' *  LoadBySrcTableSrcField 
    Public Function LoadBySrcTableSrcField(ByVal SrcTable As String, ByVal SrcField As String, ByVal iPreset As Integer) As Boolean
        ' SourceTable is fixed by the filter, so rows end up ordered by the chosen preset column,
        ' with the same fallback to Preset3 as LoadBySrcTable.
        If iPreset = 1 Then
            Return MyBase.LoadFromRawSql("Select * from LabelMapping where [SourceTable]={0} And [SourceField]={1} Order By SourceTable, Preset1", SrcTable, SrcField)
        ElseIf iPreset = 2 Then
            Return MyBase.LoadFromRawSql("Select * from LabelMapping where [SourceTable]={0} And [SourceField]={1} Order By SourceTable, Preset2", SrcTable, SrcField)
        Else
            Return MyBase.LoadFromRawSql("Select * from LabelMapping where [SourceTable]={0} And [SourceField]={1} Order By SourceTable, Preset3", SrcTable, SrcField)
        End If
    End Function

    ' *  LoadByItemContainer 
    Public Function LoadByItemContainer(ByVal ItemContainer As String, Optional ByVal byPass As Boolean = False) As Boolean
        ' Because the slot is part of the key, a new slot produces a new key, the old entry stops
        ' matching, and RemoveByTime later prunes it.
        Dim key As String = ItemContainer & "-" & CalcExpiration().ToString
        SyncLock _cache
        ' Pruning on every call keeps the dictionary from growing through the day; the lookup
        ' itself can only match the current slot.
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            ' A copy of the cached table is assigned, so rows the caller edits do not show up in
            ' later hits for this key.
            MyBase.DataTable = _cache.Item(key).DataTable().Copy()
            ' A hit reports whether the copied table has rows, while a miss reports
            ' LoadFromRawSql's own result.
            Return MyBase.DataTable.Rows.Count > 0
        Else
            ' Reached on a miss or whenever byPass is set, so a bypassed call always queries.
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from LabelMapping where [ItemContainer]={0}", ItemContainer)
            If Not (byPass) Then
                ' The key was absent when checked under this same lock, so Add cannot meet a
                ' duplicate here.
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                ' A bypassed load evicts the entry, so the next normal call queries afresh and
                ' caches again.
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ' *  LoadByItemContainerItemName 
    Public Function LoadByItemContainerItemName(ByVal ItemContainer As String, ByVal ItemName As String, Optional ByVal byPass As Boolean = False) As Boolean
        ' Container "A" and item "B" in slot 88 give the key "A|B-88".
        Dim key As String = ItemContainer & "|" & ItemName & "-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from LabelMapping where [ItemContainer]={0} And [ItemName]={1}", ItemContainer, ItemName)
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ' *  ResetAll 
    Public Function ResetAllPreset1() As Boolean
        ' Copies DefaultLabel into Preset1 on every row through the raw-SQL loader; cached loads
        ' keep the old labels until ClearCache runs or their slot ends.
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset1]=[DefaultLabel]")
    End Function

    ' *  ResetAll 
    Public Function ResetAllPreset2() As Boolean
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset2]=[DefaultLabel]")
    End Function

    ' *  ResetAll 
    Public Function ResetAllPreset3() As Boolean
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset3]=[DefaultLabel]")
    End Function

    ' *  ResetBySrcTable 
    Public Function ResetBySrcTablePreset1(ByVal SrcTable As String) As Boolean
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset1]=[DefaultLabel] Where [SourceTable]={0}", SrcTable)
    End Function

    ' *  ResetBySrcTable 
    Public Function ResetBySrcTablePreset2(ByVal SrcTable As String) As Boolean
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset2]=[DefaultLabel] Where [SourceTable]={0}", SrcTable)
    End Function

    ' *  ResetBySrcTable 
    Public Function ResetBySrcTablePreset3(ByVal SrcTable As String) As Boolean
        Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset3]=[DefaultLabel] Where [SourceTable]={0}", SrcTable)
    End Function

    ' *  ResetByItemContainer 
    Public Function ResetByItemContainer(ByVal ItemContainer As String, ByVal iPreset As Integer) As Boolean
        ' Same fallback as LoadBySrcTable: any value other than 1 or 2 resets Preset3.
        If iPreset = 1 Then
            Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset1]=[DefaultLabel] Where [ItemContainer]={0}", ItemContainer)
        ElseIf iPreset = 2 Then
            Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset2]=[DefaultLabel] Where [ItemContainer]={0}", ItemContainer)
        Else
            Return MyBase.LoadFromRawSql("Update LabelMapping Set [Preset3]=[DefaultLabel] Where [ItemContainer]={0}", ItemContainer)
        End If

    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object and the cache's DataTable().Copy()
    ''' calls are late-bound.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ' *  LabelMapping load all
    Public Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        ' __Default__ marks the whole-table entry for the current slot.
        Dim key As String = "__Default__-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy()
            Return MyBase.DataTable.Rows.Count > 0
        Else
            ' Calls the base class loader, not this method, so there is no recursion.
            Dim b As Boolean = MyBase.LoadAll()
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

#Region "Cache helpers"

    ''' <summary>
    ''' "/" divides as Double and the Integer return rounds, so 14:37 gives 877/10 = 87.7, returned
    ''' as 88 rather than 87; slots run from 0 to 144.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        'number of _time-minute intervals elapsed since midnight
        Return (Now.Hour * 60 + Now.Minute) / _time
    End Function

    Sub RemoveByTime()
        'remove all cache elements with timestamp different than the current one
        SyncLock _cache
            ' Keys are copied to an array first because removing from a Dictionary while
            ' enumerating its Keys throws; with no entries the array is empty.
            Dim keys(_cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)
            For Each z As String In keys
                ' Entries from the current or previous slot (difference 0 or 1) are kept, and
                ' older ones, or ones from before midnight, are removed. LastIndexOf reads only the text after the final dash, so
                ' dashes inside the lookup value are harmless.
                If Math.Abs(Integer.Parse(CalcExpiration - z.Substring(z.LastIndexOf("-") + 1))) > 1 Then
                    _cache.Remove(z)
                End If
            Next
        End SyncLock
    End Sub
#End Region

End Class
End Namespace
