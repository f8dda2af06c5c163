' Holds one supplier article for a bid or order as plain public fields. Every field starts empty
' except the supplier, which is preset to Avid, and the recalc flag, which starts False.
Imports Microsoft.VisualBasic
Imports system

Public Class AvidRecord
    ' Article variables for Bid/Order
    Public BM_LastUpdate As String = System.String.Empty
    Public BM_Supplier As String = "Avid"
    Public BM_MFGName As String = System.String.Empty
    Public BM_Model As String = System.String.Empty
    Public BM_MFGNumber As String = System.String.Empty 'SupplierNumber
    Public BM_Category As String = System.String.Empty
    ''' <summary>
    ''' Costs, prices and quantities are held as text, so callers parse them before doing
    ''' arithmetic.
    ''' </summary>
    Public BM_UnitCost As String = System.String.Empty
    Public BM_Description As String = System.String.Empty
    Public BM_Unit As String = System.String.Empty
    Public BM_UnitType As String = System.String.Empty
    Public BM_BuyQty As String = System.String.Empty
    Public BM_MSRP As String = System.String.Empty
    Public BM_MAP As String = System.String.Empty
    Public BM_Features As String = System.String.Empty
    Public BM_ImagePath As String = System.String.Empty

    Public BM_ChkUnitRecalc As Boolean = False

End Class
