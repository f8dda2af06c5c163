' Loads PatronInfo rows either for one patron and license pair or for every license of a patron.
Imports System.Text
Imports MyGeneration.dOOdads
Imports PelviVio.Data

Namespace PelviVio
Public Class PatronInfo
    Inherits _PatronInfo   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default


    Public Function DataTable()
        Return MyBase.DataTable
    End Function


    Public Function LoadByKey(PatronId As String, PatronLicenseId As String) As Boolean
        Dim query As New StringBuilder
        ' Both ids must match, so only rows for that patron and license pair are loaded.
        query.Append("Select * from PatronInfo where PatronId = {0} and PatronLicenseId = {1}")
        Return MyBase.LoadFromRawSql(query.ToString(), PatronId, PatronLicenseId)
    End Function
    Public Function LoadByPatronKey(PatronId As String) As Boolean
        Dim query As New StringBuilder
        ' Without the license filter, rows for all of the patron's licenses come back together.
        query.Append("Select * from PatronInfo where PatronId = {0}")
        Return MyBase.LoadFromRawSql(query.ToString(), PatronId)
    End Function

End Class
End Namespace
