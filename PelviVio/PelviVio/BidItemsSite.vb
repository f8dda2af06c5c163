' Adds two raw-SQL loads to the _BidItemsSite entity. One checks whether a bid item already has a
' given ship-to text, using the values passed to the two-argument constructor. The other lists the
' distinct ship-to locations available for a client and a bid item, in sorted order.
Imports System
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class BidItemsSite
    Inherits _BidItemsSite
		
	Private _ShipToname As String
	Private _BidItemID As String
	
	Public Sub New()
    End Sub
	
	Public Sub New(shiptoname As String, biditemid As Integer)
		_ShipToname = shiptoname
		_BidItemID = biditemid
    End Sub
	
	Public Function isExists() As Boolean
		
		Dim strSQL As String = String.Empty
		strSQL = "SELECT * FROM [dbo].[BidItemsSite] WHERE BidItemId={0} AND ShipToText={1}"
	
    	' A null ship-to name is sent as an empty string, so the check then matches only rows
    	' whose ShipToText is empty.
    	Return Me.LoadFromRawSql(strSQL, _BidItemID, If(_ShipToname, String.Empty))
	End Function												

	Public Function GetAllSiteLocation(clientid As Integer, biditemid As Integer) As Boolean
		
		Dim strSQL As new System.Text.StringBuilder
		' UNION merges company locations, the client's sites and this item's sites and drops
		' duplicates. The collation casts let the three text columns combine and sort together.
		strSQL.Append("SELECT LOCATION COLLATE DATABASE_DEFAULT as 'SHIPTOTEXT' FROM [DBO].[COMPANY] ")
		strSQL.Append(String.Format("UNION SELECT SHIPTOTEXT COLLATE DATABASE_DEFAULT FROM [DBO].[CLIENTSITE] WHERE CLIENTID={0} ", clientid))
		strSQL.Append(String.Format("UNION SELECT SHIPTOTEXT COLLATE DATABASE_DEFAULT FROM [DBO].[BIDITEMSSITE] WHERE BIDITEMID={0} ", biditemid))
		strSQL.Append("ORDER BY SHIPTOTEXT ASC ")
    	Return Me.LoadFromRawSql(strSQL.ToString)
	End Function												

End Class
End Namespace
