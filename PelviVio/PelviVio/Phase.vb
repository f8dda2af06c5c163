Imports PelviVio.Data
Namespace PelviVio
''' <summary>
''' Work phases with rate and cost, cached like LabelMapping with keys of the form
''' "&lt;value&gt;-&lt;slot&gt;", the value led by "Display:", "Existing:" or "Active:" except for key names.
''' </summary>
Public Class Phase
    Inherits Global.PelviVio.Data._Phase

    ''' <summary>
    ''' Shared across instances. Each entry holds its own copy of the loaded rows.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, Phase)
    Private _time As Integer = 10 'number of minutes

    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' LOAD phase BY KEY NAME
    ''' </summary>
    ''' <param name="KeyName">KeyName</param>
    Public Function LoadByKeyName(KeyName As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key As String = KeyName & "-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            ' A copy is handed out, so the caller's edits never alter the cached table.
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from Phase where [KeyName]={0}", KeyName)
            ' Not byPass here means the key was absent, so Add finds no duplicate in sequential
            ' use.
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' LOAD phase BY display name 
    ''' </summary>
    ''' <param name="DisplayName">DisplayName </param>
    Public Function LoadByDisplayName(DisplayName As String, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key As String = "Display:" & DisplayName & "-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from Phase where [DisplayName]={0}", DisplayName)
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' TO GET THE RECORD IF ALREADY EXIST.
    ''' </summary>
    Public Function GetExistingPhase(id As Integer, DisplayName As String, rate As Decimal, cost As Decimal, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key As String = "Existing:" & id & "|" & DisplayName & "|" & rate & "|" & cost & "-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from Phase where PhaseId={0} AND UPPER([DisplayName])=UPPER({1}) AND Rate={2} AND Cost={3}", id, DisplayName, rate, cost)
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' LOAD phase BY ACTIVE FLAG
    ''' </summary>
    Public Function LoadByIsActive(IsActive As Boolean, Optional ByVal byPass As Boolean = False) As Boolean
        Dim key As String = "Active:" & IsActive.ToString() & "-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
            ' IsNull treats a null IsActive as 0, so LoadByIsActive(False) also returns phases
            ' that have no flag.
            Dim b As Boolean = MyBase.LoadFromRawSql("Select * from Phase where IsNull([IsActive], 0)={0}", IsActive)
            If Not (byPass) Then
                _cache.Add(key, CacheCopy(Me))
            ElseIf _cache.ContainsKey(key) Then 'for byPass = True -- remove the current entry
                _cache.Remove(key)
            End If
            Return b
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' RETRIEVE THE NEXT AVAILABLE INACTIVE PHASE
    ''' </summary>
    Public Function GetNextAvailable() As Boolean
        ' Picks the inactive phase (including a null flag) with the lowest PhaseId. Returns no row
        ' when every phase is active.
        Return MyBase.LoadFromRawSql("Select Top 1 * From Phase Where IsNull([IsActive], 0)=0 Order By PhaseId")
    End Function

    ''' <summary>
    ''' RETRIEVE THE cURRENT AvAILALBE lAST RANK
    ''' </summary>
    Public Function GetLastRank() As Boolean
        ' Several rows come back when phases tie on the highest Rank. An empty table, or ranks
        ' that are all null, gives none.
        Return MyBase.LoadFromRawSql("Select * From Phase Where [Rank] = (Select Max([Rank]) From Phase)")
    End Function

    ' *  Page Phase load all
    Public Function LoadAll(Optional ByVal byPass As Boolean = False) As Boolean
        Dim key As String = "__Default__-" & CalcExpiration().ToString
        SyncLock _cache
        If _cache.Count > 0 Then RemoveByTime()
        If _cache.ContainsKey(key) AndAlso Not (byPass) Then
            MyBase.DataTable = _cache.Item(key).DataTable().Copy
            Return MyBase.DataTable.Rows.Count > 0
        Else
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
    ''' Rounded to the nearest integer with ties to even; for example, 10:35 gives 63.5, which
    ''' becomes slot 64.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        'number of _time-minute intervals elapsed since midnight
        Return (Now.Hour * 60 + Now.Minute) / _time
    End Function

    Sub RemoveByTime()
        'remove all cache elements with timestamp different than the current one
        SyncLock _cache
            ' The keys are copied first because removing during enumeration of a Dictionary
            ' throws.
            Dim keys(_cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)
            For Each z As String In keys
                ' Entries from the current slot and the one before survive; anything two or more
                ' slots old, or from before midnight, is removed.
                If Math.Abs(Integer.Parse(CalcExpiration - z.Substring(z.LastIndexOf("-") + 1))) > 1 Then
                    _cache.Remove(z)
                End If
            Next
        End SyncLock
    End Sub
#End Region

    ''' <summary>
    ''' Set the DataTable.
    ''' </summary>
    Public Sub SetDataTable(ByVal dt As System.Data.DataTable)
        MyBase.DataTable = dt
    End Sub

End Class
End Namespace
