' Loads status rows for one POItem kind or for one AppCommand value.
Namespace PelviVio
Public Class PurchaseOrderStatus
    Inherits _PurchaseOrderStatus

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Function LoadByPOItem(ByVal POItem As String) As Boolean
        ' The value is quoted in the SQL text with inner quotes doubled, so a'b becomes 'a''b'.
        Dim SqlStr As String = String.Format("SELECT * FROM PurchaseOrderStatus WHERE POItem = '{0}'", Replace(POItem, "'", "''"))
        Return MyBase.LoadFromRawSql(SqlStr)
    End Function

    Public Function LoadByAppCommand(ByVal AppCommand As String) As Boolean
        Dim SqlStr As String = String.Format("SELECT * FROM PurchaseOrderStatus WHERE AppCommand = '{0}'", Replace(AppCommand, "'", "''"))
        Return MyBase.LoadFromRawSql(SqlStr)
    End Function

End Class
End Namespace
