' Wraps the generated _CountryCode entity from PelviVio.Data and exposes its loaded DataTable.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class CountryCode
    Inherits Global.PelviVio.Data._CountryCode

	Public Sub New()
    End Sub        

	Public Function DataTable()
		return MyBase.DataTable
	End Function
End Class
End Namespace
