''' <summary>
''' Plain data holder for one work-order entry, carrying task, time range, user, account, project,
''' phase, bid and client identifiers as public fields with no logic.
''' </summary>
Public Class WorkOrderComposite
    Public TaskId As String
    Public TaskName As String
    Public TrackNo As String
    Public StartTime As DateTime
    Public EndTime As DateTime
    Public UserId As String
    Public UserName As String
    Public AccountId As String
    Public AccountName As String
    Public ProjectId As String
    Public ProjectName As String
    Public ProjectTaskId As String
    Public PhaseKeyName As String
    Public BidId As Int32
    Public BidItemId As Int32
    Public ClientId As Int32
End Class
