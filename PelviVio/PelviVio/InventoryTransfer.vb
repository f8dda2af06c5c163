' Loads InventoryTransfer rows into the inherited entity by filtering on product ID or on product
' model, and exposes the loaded table through DataTable.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class InventoryTransfer
	Inherits _InventoryTransfer
	Public Function DataTable() As Object
		Return MyBase.DataTable
	End Function
	Public Function LoadByProductId(ProductID As Integer) As Boolean
		' LoadFromRawSql puts the argument in place of the {0} placeholder.
		Dim sql As String = "SELECT * FROM InventoryTransfer WHERE ProductID = {0}"
		Return Me.LoadFromRawSql(sql, ProductID)
	End Function
	Public Function LoadByProductModel(ProductModel As String) As Boolean
		Dim sql As String = "SELECT * FROM InventoryTransfer WHERE ProductModel = {0}"
		Return Me.LoadFromRawSql(sql, ProductModel)
	End Function
End Class
End Namespace
