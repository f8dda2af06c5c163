Imports MyGeneration.dOOdads
Namespace PelviVio
''' <summary>
''' Per-user job and job-line status settings. Each cached lookup is keyed by its arguments plus a
''' ten-minute bucket in a Shared dictionary, pruned on each call and skipped with byPass True. Rows
''' changed elsewhere can still come from a cached entry until its bucket is pruned or a byPass load
''' removes it.
''' </summary>
Public Class UserJobStatus
	Inherits _UserJobStatus

	Private _time As Integer = 10
	''' <summary>
	''' Shared by all instances and threads. Every access is under SyncLock on this object.
	''' </summary>
	Private Shared _cache As Dictionary(Of String, UserJobStatus) = New Dictionary(Of String, UserJobStatus)()

    Public Overloads Function LoadUserJobStatusByUserName(UserName As String, Optional byPass As Boolean = False) As Boolean
        ' The key is, e.g., "user1-88" for user1 at 14:37.
        Dim key As String = (UserName & "-") + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Only statuses with AllowUse = 1 that also have a row in JobStatus are returned. The
            ' inner join drops status values with no match.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select a.UserJobStatusID, a.JobStatus, a.AllowUse, a.SendChange, a.LockNotify, b.Description from UserJobStatus a inner join JobStatus b on a.JobStatus = b.JobStatus where UserName= {0} and AllowUse = 1", UserName)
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
    Public Overloads Function LoadUserJobStatusByUserNameJobStatus(UserName As String, JobStatus As String, Optional byPass As Boolean = False) As Boolean
        ' The pipe joins both arguments, e.g. "user1|Open-88".
        Dim key As String = (UserName & "|" & JobStatus) & "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Either column may match. An empty JobStatus argument matches rows where JobStatus or
            ' JobLineStatus is NULL or empty, because ISNULL turns NULL into ''.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * from UserJobStatus  where UserName= {0} and (  ISNULL(JobStatus,'') = {1}  OR  ISNULL(JobLineStatus,'') = {1}  )", UserName, JobStatus)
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
    Public Overloads Function LoadUserJobStatusFlagsByUserName(UserName As String, Optional byPass As Boolean = False) As Boolean
        ' The "_flag" suffix separates this unfiltered variant from the AllowUse-filtered one
        ' above.
        Dim key As String = (UserName & "_flag") + "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Selects the same columns as the AllowUse query but without that filter, so
            ' disallowed statuses also appear, with their AllowUse flag.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select a.UserJobStatusID, a.JobStatus, a.AllowUse, a.SendChange, a.LockNotify, b.Description from UserJobStatus a inner join JobStatus b on a.JobStatus = b.JobStatus where UserName= {0} ", UserName)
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

    Public Overloads Function LoadUserJobLineStatusFlagsByUserName(UserName As String, Optional byPass As Boolean = False) As Boolean
        ' "_flag_", with its trailing underscore, keeps the job-line keys apart from the "_flag"
        ' job-status keys.
        Dim key As String = (UserName & "_flag_") + "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Joins JobLineStatus rather than JobStatus, so only line statuses with a match there
            ' are returned.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select a.UserJobStatusID, a.JobLineStatus, a.AllowUse, a.SendChange, a.LockNotify, b.Description from UserJobStatus a inner join JobLineStatus b on a.JobLineStatus = b.JobLineStatus where UserName= {0} ", UserName)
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


    Public Overloads Function LoadByJobStatus(JobStatus As String, Optional byPass As Boolean = False) As Boolean
        Dim key As String = (JobStatus) & "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * from UserJobStatus  where JobStatus= {0} ", JobStatus)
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
    Public Overloads Function LoadByJobStatusAndBidId(JobStatus As String, BidId As Integer, Optional byPass As Boolean = False) As Boolean
        ' The key looks like "Open-42-88". RemoveByTime reads only the text after the last dash,
        ' so the extra dash from BidId does not disturb pruning.
        Dim key As String = (JobStatus & "-" & BidId.ToString()) & "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' Users assigned to the bid with AssignNotify 'A' always qualify. Those with 'P'
            ' qualify only when SendChange or LockNotify is 1. A user with several matching
            ' JobAssign rows for the bid appears once per row.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select uj.* from UserJobStatus uj " &
            " inner join JobAssign ja on ja.UserName = uj.UserName " &
            " where (uj.JobStatus={0} OR uj.JobLineStatus={0}) " &
            " and ja.BidId={1} " &
            " and ja.AssignNotify IN ('A','P') " &
            " and (ja.AssignNotify='A' OR (uj.SendChange = 1 OR uj.LockNotify=1) ) ",
                JobStatus, BidId)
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

    Public Overloads Function LoadByJobLineStatus(JobLineStatus As String, Optional byPass As Boolean = False) As Boolean
        ' The "_line" suffix keeps line-status keys apart from job-status keys with the same text.
        Dim key As String = (JobLineStatus & "_line") & "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim result As Boolean = MyBase.LoadFromRawSql("Select * from UserJobStatus  where JobLineStatus= {0} ", JobLineStatus)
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
    Public Overloads Function LoadByJobLineStatusAndBidId(JobLineStatus As String, BidId As Integer, Optional byPass As Boolean = False) As Boolean
        ' "_line-" keeps these keys apart from those of LoadByJobStatusAndBidId, even though both
        ' methods run the same query.
        Dim key As String = (JobLineStatus & "_line-" & BidId.ToString()) & "-" + CalcExpiration.ToString()
        SyncLock _cache
        If _cache.Count > 0 Then
            RemoveByTime()
        End If
        If _cache.ContainsKey(key) AndAlso byPass = False Then
            MyBase.DataTable = CType(_cache(key).DataTable, DataTable).Copy()
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            ' The argument is tested against both JobStatus and JobLineStatus, the same filter
            ' used by LoadByJobStatusAndBidId.
            Dim result As Boolean = MyBase.LoadFromRawSql("Select uj.* from UserJobStatus uj " &
            " inner join JobAssign ja on ja.UserName = uj.UserName " &
            " where (uj.JobStatus={0} OR uj.JobLineStatus={0}) " &
            " and ja.BidId={1} " &
            " and ja.AssignNotify IN ('A','P') " &
            " and (ja.AssignNotify='A' OR (uj.SendChange = 1 OR uj.LockNotify=1) ) ",
                JobLineStatus, BidId)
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


    Public Overloads Function DeleteUserJobStatusByUserName(UserName As String) As Boolean

        ' Runs a DELETE on every row for the user through LoadFromRawSql. It neither reads nor
        ' clears the cache.
        Dim sql As String = "Delete UserJobStatus where UserName= {0} "
        Dim result As Boolean = MyBase.LoadFromRawSql(sql, UserName)

        Return result
    End Function

	Function DataTable()
		Return MyBase.DataTable
	End Function
    Public Overloads Function LoadAll(Optional byPass As Boolean = False) As Boolean
        ' Fixed key for the whole table, giving one entry per bucket.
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

    Private Function CalcExpiration() As Integer
        ' Divides the minute of the day by _time and rounds to the nearest integer, with halves
        ' going to even: 14:25 gives 86.5, which becomes 86.
        Return (((Now.Hour * 60) + Now.Minute) / _time)
    End Function
    Public Sub RemoveByTime()

        SyncLock _cache
            ' this should prevent removing twice the same key
            Dim ks(_cache.Count - 1) As String
            _cache.Keys.CopyTo(ks, 0)

            For Each s As String In ks
                ' Entries whose bucket, parsed after the last dash, is more than one away from the
                ' current bucket are removed. Only the current and adjacent buckets survive a
                ' call.
                If (Math.Abs(Integer.Parse(CalcExpiration() - CDbl(s.Substring(s.LastIndexOf("-") + 1)))) > 1) Then
                    _cache.Remove(s)
                End If
            Next

        End SyncLock

    End Sub
End Class
End Namespace
