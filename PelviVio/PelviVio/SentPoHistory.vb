' Exposes the loaded table of its base class and adds nothing else.
Namespace PelviVio
Public Class SentPoHistory
    Inherits _SentPoHistory

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

End Class
End Namespace
