' Loads LinkedProduct rows by master model or by link model, or all rows for export, and lets
' callers swap in a ready-made DataTable. Both master-model loads left join Product on LINKMODEL =
' MODEL and sort by SortOrder.
Imports MyGeneration.dOOdads
Imports PelviVio.Data

Namespace PelviVio
<Serializable()> _
Public Class LinkedProduct
    Inherits _LinkedProduct   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default

    Public Function LoadByMstModel(ByVal MstModel As String) As Boolean
        ' The left join keeps links whose model has no Product row, leaving UNITTYPE and MFGNAME
        ' null for them.
        Return MyBase.LoadFromRawSql("SELECT LinkedProduct.*, Product.UNITTYPE, Product.MFGNAME FROM [LinkedProduct] LEFT JOIN [Product] ON LinkedProduct.LINKMODEL = Product.MODEL WHERE LinkedProduct.MSTMODEL = {0} Order By SortOrder", MstModel)
    End Function

    Public Function LoadLinkProductMstModel(ByVal MstModel As String) As Boolean
        ' LinkModel is also returned under the alias Model, so code reading a Model column sees
        ' the linked product.
        Return MyBase.LoadFromRawSql("SELECT LinkedProduct.*, Product.UNITTYPE, Product.MFGNAME,Product.IsFavorite,Product.AdHocBidId,Product.[IsDiscontinued],Product.ChkUnitRecalc,LinkedProduct.LinkModel As Model FROM [LinkedProduct] LEFT JOIN [Product] ON LinkedProduct.LINKMODEL = Product.MODEL WHERE LinkedProduct.MSTMODEL = {0} Order By SortOrder", MstModel)
    End Function

    Public Function LoadByLinkModel(ByVal LinkModel As String) As Boolean
        Return MyBase.LoadFromRawSql("SELECT * From LinkedProduct Where LinkModel = {0} Order By SortOrder", LinkModel)
    End Function

    Public Function LoadForExport() As Boolean
        Return MyBase.LoadFromRawSql("SELECT * From LinkedProduct")
    End Function

    Public Function DataTable()
        Return MyBase.DataTable
    End Function

    ''' <summary>
    ''' Replaces the loaded table directly without any query.
    ''' </summary>
    Public Sub SetDataTable(ByVal dt As DataTable)
        MyBase.DataTable = dt
    End Sub

End Class
End Namespace
