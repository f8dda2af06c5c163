' Loads room notes whose Description equals the given name, and exposes the loaded table.
Namespace PelviVio
Public Class RoomNote
    Inherits _RoomNote

    Public Function LoadByName(ByVal Name As String) As Boolean

        Return MyBase.LoadFromRawSql("Select * from RoomNote where [Description]={0}", Name)

    End Function

    Public Function DataTable()
        Return MyBase.DataTable
    End Function
End Class
End Namespace
