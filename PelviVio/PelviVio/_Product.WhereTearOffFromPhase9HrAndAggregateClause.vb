' Builds equality filters and aggregate selections for product columns in dOOdads queries against
' SQL Server. Under WhereClause, each TearOffWhereParameter property builds a WhereParameter from
' a column name, the matching Parameters entry and the Equal operand. It adds that filter to the
' owning entity's Query through the clause back-reference and returns it to the caller. Under
' AggregateClause, the constructor binds the clause to a BusinessEntity, and TearOff lazily
' creates one TearOffAggregateParameter linked back to the clause. Each aggregate column property
' caches the AggregateParameter it first gets from TearOff in a private field. Where properties
' add a new filter on every read, while aggregate properties return the same cached object after
' the first read.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Product
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class WhereClause

#Region "TearOff's"
		Partial Public class TearOffWhereParameter

	
			''' <summary>
			''' Every read of this getter builds and adds a new filter, so reading Phase9Hr twice
			''' puts two Equal conditions on that column into the same query; keep the returned
			''' reference rather than reading the property again when only one condition is meant.
			''' </summary>
			Public ReadOnly Property Phase9Hr() As WhereParameter
				Get
					' The column name string and the Parameters entry go into the query together,
					' so they must name the same column; renaming one without the other leaves the
					' filter pairing a column with a parameter meant for a different one.
					Dim where As WhereParameter = New WhereParameter("Phase9Hr", Parameters.Phase9Hr, WhereParameter.Operand.Equal)
					' Following _clause to _entity to Query reaches the query of the entity that
					' owns this where clause, so the filter is stored on that entity's query and
					' not held by the tear-off.
					Me._clause._entity.Query.AddWhereParemeter(where)
					' The returned instance is the one just added, so setting its value or
					' operator afterwards changes the condition the query will use; Equal is only
					' the starting operand.
					Return where
				End Get
			End Property

			Public ReadOnly Property Phase10Hr() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Phase10Hr", Parameters.Phase10Hr, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CableHardCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("CableHardCost", Parameters.CableHardCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ProgramCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("ProgramCost", Parameters.ProgramCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property InstallCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("InstallCost", Parameters.InstallCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Starts as an equality test on IsFavorite; the caller sets the value on the returned
			''' parameter to choose which flag value matches.
			''' </summary>
			Public ReadOnly Property IsFavorite() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("IsFavorite", Parameters.IsFavorite, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Tier() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Tier", Parameters.Tier, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UPC() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("UPC", Parameters.UPC, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UseAssetTracking() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("UseAssetTracking", Parameters.UseAssetTracking, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Asset01DE through Asset20DE are twenty parallel properties that differ only in the
			''' column name and the Parameters member; adding another asset column needs both,
			''' spelled identically.
			''' </summary>
			Public ReadOnly Property Asset01DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset01DE", Parameters.Asset01DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset02DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset02DE", Parameters.Asset02DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset03DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset03DE", Parameters.Asset03DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset04DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset04DE", Parameters.Asset04DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset05DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset05DE", Parameters.Asset05DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset06DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset06DE", Parameters.Asset06DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset07DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset07DE", Parameters.Asset07DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset08DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset08DE", Parameters.Asset08DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset09DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset09DE", Parameters.Asset09DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' The two-digit padding is part of the column name, so Asset10DE and Asset01DE are
			''' distinct strings, and dropping a leading zero would name a different column.
			''' </summary>
			Public ReadOnly Property Asset10DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset10DE", Parameters.Asset10DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset11DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset11DE", Parameters.Asset11DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset12DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset12DE", Parameters.Asset12DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset13DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset13DE", Parameters.Asset13DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset14DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset14DE", Parameters.Asset14DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset15DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset15DE", Parameters.Asset15DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset16DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset16DE", Parameters.Asset16DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset17DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset17DE", Parameters.Asset17DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset18DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset18DE", Parameters.Asset18DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset19DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset19DE", Parameters.Asset19DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Asset20DE() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Asset20DE", Parameters.Asset20DE, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBType() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("QBType", Parameters.QBType, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SubCategory() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("SubCategory", Parameters.SubCategory, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property InfoSource() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("InfoSource", Parameters.InfoSource, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UPCType() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("UPCType", Parameters.UPCType, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property GTIN() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("GTIN", Parameters.GTIN, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UNSPSC() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("UNSPSC", Parameters.UNSPSC, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Reading two tear-off properties, for example AdHocBidId and then Tier, adds two
			''' separate filters to the same query; nothing here joins, merges or deduplicates them.
			''' </summary>
			Public ReadOnly Property AdHocBidId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("AdHocBidId", Parameters.AdHocBidId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Length() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter("Length", Parameters.Length, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBOId() As WhereParameter
				Get
					' No check is made on the value here; the condition's value is left to the
					' caller through the returned object.
					Dim where As WhereParameter = New WhereParameter("QBOId", Parameters.QBOId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


		End Class
#End Region	

    End Class
#End Region	

#Region "Aggregate Clause"
    Partial Public Class AggregateClause
        ''' <summary>
        ''' Stores the entity the clause belongs to; the tear-off is not built here but on the first
        ''' read of TearOff.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Lazily creates one TearOffAggregateParameter for this clause and passes Me so it can
		''' reach back to it; later reads return that same object.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				' _tearOff starts as Nothing. If ProductId is read and then Model, the tear-off is
				' created during the ProductId read and reused for Model.
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' The first read asks TearOff for ProductId and stores the result in _ProductId_W; every
		''' later read returns the stored object, so TearOff.ProductId is evaluated once per clause
		''' instance as long as it returns an object.
		''' </summary>
		Public ReadOnly Property ProductId() As AggregateParameter
			Get
				' Nothing marks a column not yet requested; if TearOff.ProductId itself returned
				' Nothing, the field would stay Nothing and the tear-off would be asked again on
				' the next read.
				If _ProductId_W Is Nothing Then
					_ProductId_W = TearOff.ProductId
				End If
				Return _ProductId_W
			End Get
		End Property

		Public ReadOnly Property Model() As AggregateParameter
			Get
				If _Model_W Is Nothing Then
					_Model_W = TearOff.Model
				End If
				Return _Model_W
			End Get
		End Property

		Public ReadOnly Property MFGNumber() As AggregateParameter
			Get
				If _MFGNumber_W Is Nothing Then
					_MFGNumber_W = TearOff.MFGNumber
				End If
				Return _MFGNumber_W
			End Get
		End Property

		Public ReadOnly Property MFGName() As AggregateParameter
			Get
				If _MFGName_W Is Nothing Then
					_MFGName_W = TearOff.MFGName
				End If
				Return _MFGName_W
			End Get
		End Property

		Public ReadOnly Property Supplier() As AggregateParameter
			Get
				If _Supplier_W Is Nothing Then
					_Supplier_W = TearOff.Supplier
				End If
				Return _Supplier_W
			End Get
		End Property

		''' <summary>
		''' Because the cached object is returned, any change made to it through one read of
		''' Description is still there on later reads.
		''' </summary>
		Public ReadOnly Property Description() As AggregateParameter
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property Features() As AggregateParameter
			Get
				If _Features_W Is Nothing Then
					_Features_W = TearOff.Features
				End If
				Return _Features_W
			End Get
		End Property

		''' <summary>
		''' UnitCost, MarkUp and SellPrice follow the same cache pattern as ProductId, each holding
		''' its own slot, so caching one column never affects another.
		''' </summary>
		Public ReadOnly Property UnitCost() As AggregateParameter
			Get
				If _UnitCost_W Is Nothing Then
					_UnitCost_W = TearOff.UnitCost
				End If
				Return _UnitCost_W
			End Get
		End Property

		Public ReadOnly Property MarkUp() As AggregateParameter
			Get
				If _MarkUp_W Is Nothing Then
					_MarkUp_W = TearOff.MarkUp
				End If
				Return _MarkUp_W
			End Get
		End Property

		Public ReadOnly Property SellPrice() As AggregateParameter
			Get
				If _SellPrice_W Is Nothing Then
					_SellPrice_W = TearOff.SellPrice
				End If
				Return _SellPrice_W
			End Get
		End Property

			
		''' <summary>
		''' One cache slot per product column, each starting as Nothing; a slot is filled by the
		''' property of the same name on its first read and then reused for the life of this clause.
		''' </summary>
		Dim _ProductId_W As AggregateParameter = Nothing
		Dim _Model_W As AggregateParameter = Nothing
		Dim _MFGNumber_W As AggregateParameter = Nothing
		Dim _MFGName_W As AggregateParameter = Nothing
		Dim _Supplier_W As AggregateParameter = Nothing
		Dim _Description_W As AggregateParameter = Nothing
		Dim _Features_W As AggregateParameter = Nothing
		Dim _UnitCost_W As AggregateParameter = Nothing
		Dim _MarkUp_W As AggregateParameter = Nothing
		Dim _SellPrice_W As AggregateParameter = Nothing
		Dim _IsTaxableAmount_W As AggregateParameter = Nothing
		''' <summary>
		''' Names follow the pattern underscore, column, _W, with capitalization kept as it stands,
		''' as in _TaxableAMount_W; Visual Basic names are case-insensitive, so a case-only rename
		''' would not create a separate field.
		''' </summary>
		Dim _TaxableAMount_W As AggregateParameter = Nothing
		Dim _CableHard_W As AggregateParameter = Nothing
		Dim _Program_W As AggregateParameter = Nothing
		Dim _Install_W As AggregateParameter = Nothing
		Dim _Phase_W As AggregateParameter = Nothing
		Dim _PrewireHr_W As AggregateParameter = Nothing
		Dim _TrimHr_W As AggregateParameter = Nothing
		Dim _FinishHr_W As AggregateParameter = Nothing
		Dim _HrLaborTotal_W As AggregateParameter = Nothing
		Dim _IsTaxLabor_W As AggregateParameter = Nothing
		Dim _Width_W As AggregateParameter = Nothing
		Dim _Height_W As AggregateParameter = Nothing
		Dim _Depth_W As AggregateParameter = Nothing
		Dim _Weight_W As AggregateParameter = Nothing
		Dim _Memo_W As AggregateParameter = Nothing
		Dim _Category_W As AggregateParameter = Nothing
		Dim _InstallNotes_W As AggregateParameter = Nothing
		Dim _ProductImage_W As AggregateParameter = Nothing
		Dim _Visible_W As AggregateParameter = Nothing
		Dim _Created_W As AggregateParameter = Nothing
		Dim _Updated_W As AggregateParameter = Nothing
		Dim _LastDateAddedToBid_W As AggregateParameter = Nothing
		Dim _Inventory_W As AggregateParameter = Nothing
		Dim _Reserve_W As AggregateParameter = Nothing
		Dim _Warehouse_W As AggregateParameter = Nothing
		Dim _RecNum_W As AggregateParameter = Nothing
		Dim _Code_W As AggregateParameter = Nothing
		Dim _ProductUrl_W As AggregateParameter = Nothing
		Dim _QBId_W As AggregateParameter = Nothing
		Dim _Unit_W As AggregateParameter = Nothing
		Dim _RackUnits_W As AggregateParameter = Nothing
		Dim _FieldBuyQty_W As AggregateParameter = Nothing
		Dim _UnitType_W As AggregateParameter = Nothing
		Dim _IsTaxSellPrice_W As AggregateParameter = Nothing
		Dim _MSRP_W As AggregateParameter = Nothing
		Dim _MAP_W As AggregateParameter = Nothing
		Dim _IsDiscontinued_W As AggregateParameter = Nothing
		Dim _QBItem_W As AggregateParameter = Nothing
		Dim _IsPriceLevel_W As AggregateParameter = Nothing
		Dim _Shipping_W As AggregateParameter = Nothing
		Dim _RentUnit_W As AggregateParameter = Nothing
		Dim _RentDyRate_W As AggregateParameter = Nothing
		Dim _RentWkRate_W As AggregateParameter = Nothing
		Dim _RentMoRate_W As AggregateParameter = Nothing
		Dim _RentYrRate_W As AggregateParameter = Nothing
		Dim _IsOption_W As AggregateParameter = Nothing
		Dim _User1_W As AggregateParameter = Nothing
		Dim _User2_W As AggregateParameter = Nothing
		Dim _User3_W As AggregateParameter = Nothing
		Dim _User4_W As AggregateParameter = Nothing
		Dim _IsExRate_W As AggregateParameter = Nothing
		Dim _UnitCostBase_W As AggregateParameter = Nothing
		Dim _Margin_W As AggregateParameter = Nothing
		Dim _SystemNameCode_W As AggregateParameter = Nothing
		Dim _ShapeElevation_W As AggregateParameter = Nothing
		Dim _ShapeFloorPlan_W As AggregateParameter = Nothing
		Dim _StencilElevation_W As AggregateParameter = Nothing
		Dim _StencilFloorPlan_W As AggregateParameter = Nothing
		Dim _IsHide_W As AggregateParameter = Nothing
		Dim _ChkUnitRecalc_W As AggregateParameter = Nothing
		Dim _Phase4Hr_W As AggregateParameter = Nothing
		Dim _Phase5Hr_W As AggregateParameter = Nothing
		Dim _Phase6Hr_W As AggregateParameter = Nothing
		Dim _Phase7Hr_W As AggregateParameter = Nothing
		Dim _Phase8Hr_W As AggregateParameter = Nothing
		Dim _Phase9Hr_W As AggregateParameter = Nothing
		Dim _Phase10Hr_W As AggregateParameter = Nothing
		Dim _CableHardCost_W As AggregateParameter = Nothing
		Dim _ProgramCost_W As AggregateParameter = Nothing
		Dim _InstallCost_W As AggregateParameter = Nothing
		Dim _IsFavorite_W As AggregateParameter = Nothing
		Dim _Tier_W As AggregateParameter = Nothing
		Dim _UPC_W As AggregateParameter = Nothing
		Dim _UseAssetTracking_W As AggregateParameter = Nothing
		''' <summary>
		''' Twenty slots, Asset01DE_W to Asset20DE_W, one for each of the twenty asset columns that
		''' have where properties above.
		''' </summary>
		Dim _Asset01DE_W As AggregateParameter = Nothing
		Dim _Asset02DE_W As AggregateParameter = Nothing
		Dim _Asset03DE_W As AggregateParameter = Nothing
		Dim _Asset04DE_W As AggregateParameter = Nothing
		Dim _Asset05DE_W As AggregateParameter = Nothing
		Dim _Asset06DE_W As AggregateParameter = Nothing
		Dim _Asset07DE_W As AggregateParameter = Nothing
		Dim _Asset08DE_W As AggregateParameter = Nothing
		Dim _Asset09DE_W As AggregateParameter = Nothing
		Dim _Asset10DE_W As AggregateParameter = Nothing
		Dim _Asset11DE_W As AggregateParameter = Nothing
		Dim _Asset12DE_W As AggregateParameter = Nothing
		Dim _Asset13DE_W As AggregateParameter = Nothing
		Dim _Asset14DE_W As AggregateParameter = Nothing
		Dim _Asset15DE_W As AggregateParameter = Nothing
		Dim _Asset16DE_W As AggregateParameter = Nothing
		Dim _Asset17DE_W As AggregateParameter = Nothing
		Dim _Asset18DE_W As AggregateParameter = Nothing
		Dim _Asset19DE_W As AggregateParameter = Nothing
		Dim _Asset20DE_W As AggregateParameter = Nothing
		Dim _QBType_W As AggregateParameter = Nothing
		Dim _SubCategory_W As AggregateParameter = Nothing
		Dim _InfoSource_W As AggregateParameter = Nothing
		Dim _UPCType_W As AggregateParameter = Nothing
		Dim _GTIN_W As AggregateParameter = Nothing
		Dim _UNSPSC_W As AggregateParameter = Nothing
		Dim _AdHocBidId_W As AggregateParameter = Nothing
		Dim _Length_W As AggregateParameter = Nothing
		Dim _QBOId_W As AggregateParameter = Nothing

	
		''' <summary>
		''' The entity this clause was created for, assigned in the constructor.
		''' </summary>
		Private _entity As BusinessEntity
		''' <summary>
		''' Backing field for the TearOff property; it stays Nothing until TearOff is first read.
		''' </summary>
		Private _tearOff as TearOffAggregateParameter
    End Class
#End Region	

End Class
End Namespace
