' Loads Patron rows by hardware id or from two database views, and exposes the EndDate column as a
' string.
Imports System.Text
Imports MyGeneration.dOOdads
Imports PelviVio.Data

Namespace PelviVio
Public Class Patron
    Inherits _Patron   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default

    Public ReadOnly Property RegistrationEndDate() As String
        Get
            ' Reads EndDate from the current row of whatever was last loaded.
            Return MyBase.GetString("EndDate")
        End Get
    End Property

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    Public Function LoadDuplicateHardwareId_V() As Boolean
        Return MyBase.LoadFromRawSql("Select * from DuplicateHardwareId_V")
    End Function

    Public Function LoadRegistrationEndDate_V() As Boolean
        Return MyBase.LoadFromRawSql("Select * from RegistrationEndDate_V")
    End Function

    ''' <summary>
    ''' LOAD PATRON BASED ON HARDWARE ID
    ''' </summary>
    Public Function LoadByHardwareId(HardwareId As String) As Boolean
        Dim query As New StringBuilder
        ' The IN subquery returns each matching patron once, even when several of its licenses
        ' carry this hardware id.
        query.Append("Select * from Patron where PatronId IN (Select PatronId from PatronLicense where HardwareId = {0})")
        Return MyBase.LoadFromRawSql(query.ToString(), HardwareId)
    End Function
End Class
End Namespace
