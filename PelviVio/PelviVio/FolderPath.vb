' Wraps the generated folder-path entity and exposes its loaded DataTable publicly.
Imports System.Data

Namespace PelviVio
Public Class FolderPath
    Inherits _FolderPath

    Public Function DataTable()
        Return MyBase.DataTable
    End Function
End Class
End Namespace
