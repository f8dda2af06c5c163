' Extends the base purchase-note entity so a note can be loaded along with details of its bid item
' and parent bid, carried in the _C properties. LoadByBidItemId chooses between a query joined
' from BidItems and a plain query on the note table. ExtPropertyNames holds the matching column
' names.
Namespace PelviVio
Public Class BidItemPurchaseNote
	Inherits _BidItemPurchaseNote


	''' <summary>
	''' These properties match the columns aliased with _C in the joined query; the plain query does
	''' not select them.
	''' </summary>
	Public Property BidId_C As Integer
    Public Property BidNumber_C As Integer
    Public Property BidName_C As String
	Public Property JobNameLong_C As String
    Public Property ProductModel_C As String
    Public Property ItemMFGNumber_C As String
    Public Property ItemMFGName_C As String
	Public Property ItemSupplier_C As String
	Public Property Description_C As String

	Public Overloads Function DataTable()
		Return MyBase.DataTable
	End Function

    ''' <summary>
    ''' When IncludeNoData is true, the query starts from BidItems and left-joins the note, so an
    ''' item without a note still yields a row with null note columns. When it is false, only
    ''' existing notes are read.
    ''' </summary>
    Public Overloads Function LoadByBidItemId(ByVal BidItemId As Integer, ByVal IncludeNoData As Boolean) As Boolean

        If IncludeNoData Then

            Return MyBase.LoadFromRawSql("SELECT b.BidId AS BidId_C, b.BidNumber AS BidNumber_C, b.BidName AS BidName_C, b.JobNameLong AS JobNameLong_C, " _
                                        & "bi.ProductModel AS ProductModel_C, bi.ItemMFGNumber AS ItemMFGNumber_C, bi.ItemMFGName AS ItemMFGName_C, " _
                                        & "bi.ItemSupplier AS ItemSupplier_C, bi.Description AS Description_C, bn.* FROM BidItems bi " _
                                        & "LEFT JOIN Bid b ON bi.BidId = b.BidId " _
                                        & "LEFT JOIN BidItemPurchaseNote bn ON bi.BidItemId = bn.BidItemId " _
                                        & "WHERE bi.BidItemId = {0}", BidItemId)

        Else

            Return MyBase.LoadFromRawSql("SELECT * FROM BidItemPurchaseNote WHERE BidItemId = {0}", BidItemId)

        End If

    End Function

	''' <summary>
	''' Each name is the column name plus "_C", so "BidId" &amp; "_C" gives "BidId_C". These names
	''' must stay in step with the aliases in the joined SELECT.
	''' </summary>
	Public Class ExtPropertyNames

        Public Shared ReadOnly BidId_C As String = "BidId" & "_C"
        Public Shared ReadOnly BidNumber_C As String = "BidNumber" & "_C"
        Public Shared ReadOnly BidName_C As String = "BidName" & "_C"
        Public Shared ReadOnly JobNameLong_C As String = "JobNameLong" & "_C"
        Public Shared ReadOnly ProductModel_C As String = "ProductModel" & "_C"
        Public Shared ReadOnly ItemMFGNumber_C As String = "ItemMFGNumber" & "_C"
        Public Shared ReadOnly ItemMFGName_C As String = "ItemMFGName" & "_C"
        Public Shared ReadOnly ItemSupplier_C As String = "ItemSupplier" & "_C"
        Public Shared ReadOnly Description_C As String = "Description" & "_C"

	End Class


End Class
End Namespace
