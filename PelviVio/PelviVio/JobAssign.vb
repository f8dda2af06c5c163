' Loads and deletes JobAssign rows through the inherited dOOdads entity, using raw SQL whose {0}
' and {1} placeholders LoadFromRawSql fills from the following arguments in order. Lookups go by
' BidId or by JobNameLong. One query joins UserJobStatus to pick the assignments of users tied to
' a given status.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class JobAssign
	Inherits _JobAssign
    Public Sub New()
    End Sub
    Public Function LoadJobAssignByBidId(BidId As Int32) As Boolean
        Dim sql As String = "Select * From JobAssign Where BidId = {0}"

        Return Me.LoadFromRawSql(sql, BidId)
    End Function
    Public Function LoadJobAssignByBidIdAndJobStatus(BidId As Int32, JobStatus As String) As Boolean
        ' A row qualifies when the user's JobStatus or JobLineStatus matches. AssignNotify must
        ' also be 'A', or be 'P' with the user's SendChange or LockNotify set.
        Dim sql As String = "Select ja.* from UserJobStatus uj " & _
            " inner join JobAssign ja on ja.UserName = uj.UserName " & _
            " where (uj.JobStatus={0} OR uj.JobLineStatus={0}) " & _
            " and ja.BidId={1} " & _
            " and ja.AssignNotify IN ('A','P') " & _
            " and (ja.AssignNotify='A' OR (uj.SendChange = 1 OR uj.LockNotify=1) ) "
        ' JobStatus fills both {0} slots and BidId fills {1}, so the argument order must match.
        Return Me.LoadFromRawSql(sql, JobStatus, BidId)
    End Function
    Public Function LoadJobAssignByJobName(JobName As String) As Boolean
        Dim sql As String = "Select * From JobAssign Where JobNameLong = {0}"

        Return Me.LoadFromRawSql(sql, JobName)
    End Function
    ''' <summary>
    ''' Sends a DELETE for every JobAssign row with this BidId through the same raw-SQL call the
    ''' loads use.
    ''' </summary>
    Public Function DeleteByBidId(BidId As Int32) As Boolean
        Dim sql As String = "Delete From JobAssign Where BidId = {0}"
        Return Me.LoadFromRawSql(sql, BidId)
    End Function
    Public Function DeleteJobAssignByJobName(JobName As String) As Boolean
        Dim sql As String = "Delete From JobAssign Where JobNameLong = {0}"
        Return Me.LoadFromRawSql(sql, JobName)
    End Function
    Public Function DataTable() As Object
        Return MyBase.DataTable
    End Function
End Class
End Namespace
