' Wraps the Log table and runs its purge stored procedure.
Imports System.Collections.Specialized
Imports MyGeneration.dOOdads
Imports PelviVio.Data
Imports System.Data
Imports System.Data.SqlClient

Namespace PelviVio
Public Class Log
    Inherits Global.PelviVio.Data._Log   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Function LogPurge() As Boolean
        ' The SchemaStoredProcedure prefix goes inside the brackets ahead of proc_LogPurge; the
        ' procedure is called with no parameters, hence the Nothing ListDictionary.
        Dim spName As String = String.Format("[{0}proc_LogPurge]", Me.SchemaStoredProcedure)
        Dim success As Boolean
        success = MyBase.LoadFromSql(spName, CType(Nothing, ListDictionary), CommandType.StoredProcedure)
        Return success
    End Function

End Class
End Namespace
