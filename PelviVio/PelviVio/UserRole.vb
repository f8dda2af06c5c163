Namespace PelviVio
Public Class UserRole
    Inherits _UserRole
    ''' <summary>
    ''' Loads every UserRole row for the given UserId, so a user holding several roles yields
    ''' several rows.
    ''' </summary>
    Public Overloads Function LoadByUserId(UserId As Integer) As Boolean

        Dim result As Boolean = MyBase.LoadFromRawSql("Select * from UserRole where UserId= {0}", UserId)
        Return result

    End Function
    ''' <summary>
    ''' Returns the base DataTable typed as Object, because no return type is declared.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function
End Class
End Namespace
