' Adds raw-SQL loaders to the InventoryLedger entity: one fetches the row with the highest
' ControlNumber, the other filters by user and creation-date range.
Namespace PelviVio
Public Class InventoryLedger
    Inherits _InventoryLedger

    Public Function DataTable() As Object

        Return MyBase.DataTable

    End Function

    Public Function GetMaxControlNumber() As Boolean

        Return LoadFromRawSql("SELECT TOP 1 * FROM InventoryLedger WHERE ControlNumber = (SELECT MAX(ControlNumber) FROM InventoryLedger)")

    End Function

    ''' <summary>
    ''' Placeholders are numbered from args.Count at the moment each filter is appended, so indices
    ''' match argument order whether or not the user filter was added. A UserId of zero or less adds
    ''' no user filter.
    ''' </summary>
    Public Function LoadByUserIdDateRange(UserId As Integer, StartDate As DateTime, EndDate As DateTime) As Boolean
        Dim command As String = "Select * From InventoryLedger where 1=1"
        Dim args As New List(Of Object)
        If UserId > 0 Then
            command += " And UserId={" & args.Count & "}"
            args.Add(UserId)
        End If
        ' Both dates must differ from the default DateTime, or no date filter is applied. Adding a
        ' day to EndDate and using < makes the whole end day count.
        If StartDate <> Nothing And EndDate <> Nothing Then
            EndDate = EndDate.AddDays(1)
            command += " And ((Created >= {" & args.Count & "}) And (Created < {" & (args.Count + 1) & "}))"
            args.Add(StartDate)
            args.Add(EndDate)
        End If
        Return LoadFromRawSql(command, args.ToArray())

    End Function

End Class
End Namespace
