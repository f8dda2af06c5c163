' Reads the highest batch ID, returning 0 when the table holds no batch.
Namespace PelviVio
Public Class PurchaseOrderBatch
    Inherits _PurchaseOrderBatch

    Public Function DataTable()
		Return MyBase.DataTable
    End Function

    Public Function GetLastId() As Long
        ' Leaves this instance loaded with that single row.
        Me.LoadFromRawSql("SELECT TOP 1 ID FROM PurchaseOrderBatch ORDER BY ID DESC")

        If Me.RowCount = 0 Then
            Return 0
        Else
            Return Me.ID
        End If
    End Function

End Class
End Namespace
