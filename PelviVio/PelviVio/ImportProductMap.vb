' Looks up and deletes ImportProductMap rows by map code and user id, both passed as positional
' placeholders to LoadFromRawSql. The delete uses the same call, so its Boolean is whatever
' LoadFromRawSql reports for that statement.
Namespace PelviVio
<Serializable()>
Public Class ImportProductMap
    Inherits _ImportProductMap

    Sub New()
    End Sub

    Public Function DataTable() As Object

        Return MyBase.DataTable


    End Function
    Public Function LoadByMapCodeUser(MapCode As String, UserId As Integer) As Boolean

        Return LoadFromRawSql("Select * from ImportProductMap where MapCode= {0} And UserId = {1}", MapCode, UserId)

    End Function
    Public Function DeleteByMapCodeUser(MapCode As String, UserId As Integer) As Boolean

        Return LoadFromRawSql("Delete ImportProductMap where MapCode= {0} And UserId = {1}", MapCode, UserId)

    End Function


End Class
End Namespace
