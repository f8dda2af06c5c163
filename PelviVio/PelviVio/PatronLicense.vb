Imports System.Text
Imports MyGeneration.dOOdads
Imports PelviVio.Data

Namespace PelviVio
Public Class PatronLicense
    Inherits _PatronLicense   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default

    ''' <summary>
    ''' Returns Object because no type is declared.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' LOAD LICENSE BASED ON hardware id
    ''' </summary>
    Public Function LoadByHardwareId(HardwareId As String) As Boolean
        Dim query As New StringBuilder
        query.Append("Select * from PatronLicense where HardwareId = {0}")
        Return MyBase.LoadFromRawSql(query.ToString(), HardwareId)
    End Function
    ''' <summary>
    ''' LOAD LICENSE BASED ON PatronId 
    ''' </summary>
    Public Function LoadByPatronId(PatronId As String) As Boolean
        Dim query As New StringBuilder
        ' ProEd is the inverse of StandardEd. A null or 0 StandardEd gives ProEd 1, and any other
        ' value gives 0.
        query.Append("Select PatronLicense.*, Cast((Case When ([StandardEd] Is Null or [StandardEd]=0) Then 1 Else 0 End) As Bit) As [ProEd] from PatronLicense where PatronId = {0}")
        Return MyBase.LoadFromRawSql(query.ToString(), PatronId)
    End Function
    ''' <summary>
    ''' LOAD BY version  licence
    ''' </summary>
    Public Function LoadByVersionLicense() As Boolean
        Dim query As New StringBuilder
        ' Same ProEd rule as LoadByPatronId, limited to active patrons in the view.
        query.AppendFormat("Select *, Cast((Case When ([StandardEd] Is Null or [StandardEd]=0) Then 1 Else 0 End) As Bit) As [ProEd] from VersionLicense_V where PatronIsActive = 1")
        Return MyBase.LoadFromRawSql(query.ToString())
    End Function
End Class
End Namespace
