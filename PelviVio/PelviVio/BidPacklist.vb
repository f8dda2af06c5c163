' Adds raw-SQL loads, a delete and a DataTable accessor to the _BidPacklist entity. Each method
' passes its SQL and values to LoadFromRawSql and returns that call's Boolean. Packlist rows are
' found by bid, product model or packlist id, by the highest PacklistId or TrackingNumber, or as a
' list of distinct ids.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class BidPacklist
    Inherits _BidPacklist
	
	Public Sub New()
    End Sub	

	Public Function DataTable()
		return MyBase.DataTable
	End Function
	
	Public Function LoadMaxPacklistId() As Boolean
		' Every row sharing the highest PacklistId is loaded, so a packlist with several lines
		' gives several rows.
		return Me.LoadFromRawSql("Select * from BidPacklist where PacklistId = (Select Max(PacklistId) from BidPacklist)")
	End Function

	Public Function LoadMaxTrackingNum() As Boolean
		' All rows tied at the highest TrackingNumber are loaded.
		return Me.LoadFromRawSql("Select * from BidPacklist where TrackingNumber = (Select Max(TrackingNumber) from BidPacklist)")
	End Function

	Public Function LoadByBidIdDistinct(ByVal BidId As Integer) As Boolean
		' Only the PacklistId column is loaded, one row per packlist of the bid, so the entity's
		' other columns hold no data afterwards.
		return Me.LoadFromRawSql("Select distinct PacklistId from BidPacklist where BidId = {0}",BidId)
	End Function
	
	Public Function LoadByDistinct() As Boolean
		return Me.LoadFromRawSql("Select distinct PacklistId from BidPacklist")
	End Function	

	Public Function LoadByProductModel(ByVal ProductModel As String) As Boolean
		return Me.LoadFromRawSql("Select * from BidPacklist where ProductModel = {0}",ProductModel)
	End Function
		
	Public Function LoadByBidIdProductModel_Grouped(ByVal BidId As Integer,  ByVal ProductModel As String) As Boolean
		' Collapses the bid's lines for one model into at most one row: total shipped, smallest
		' back order, and the highest packlist and line ids. When no lines match, no row is
		' returned.
		return Me.LoadFromRawSql("Select Sum(ShippedQty) as ShippedQty, Min(BackOrderQty) as BackOrderQty, Max(PacklistId) as PacklistId, Max(PacklistLineId) as PacklistLineId From BidPacklist where BidId = {0} And ProductModel = {1} Group By ProductModel",BidId, ProductModel)
	End Function
	
	Public Function DeleteByBidId(ByVal BidId As Integer) As Boolean
		' The delete runs through LoadFromRawSql, so the Boolean reflects what that call loads,
		' not a count of deleted rows.
		return Me.LoadFromRawSql("Delete From BidPacklist Where BidId = {0}",BidId)
	End Function

	Public Function LoadByPackListIdLine(ByVal PackListId As Integer, ByVal PackLisItem As String) As Boolean
		return Me.LoadFromRawSql("Select * from BidPacklist where PackListId = {0} and ProductModel = {1}",PackListId, PackLisItem)
	End Function	

	Public Function LoadByPackListId(ByVal PackListId As Integer) As Boolean
		return Me.LoadFromRawSql("Select * from BidPacklist where PackListId = {0}",PackListId)
	End Function
	
End Class
End Namespace
