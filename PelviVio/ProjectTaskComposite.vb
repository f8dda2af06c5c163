''' <summary>
''' Plain data holder for one project task row, carrying task, schedule, hours, team, bid, room and
''' phase fields as public fields with no behavior.
''' </summary>
Public Class ProjectTaskComposite
    Public DueDate As DateTime
    Public Hours As Double
    Public TaskName As String
    Public UserId As String
    Public TeamId As String
    Public ProjectId As String
    Public TaskHour As Double
    Public TaskNumber As Int32
    Public ProjectTaskId As String
    Public BidId As Int32
    Public BidItemId As Int32
    Public RoomName As String
    Public RankOrder As Int32
    Public PhaseKeyName As String
    Public JobId As String
End Class
