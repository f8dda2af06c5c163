' Maps rows of the PurchaseOrderDetail table onto a dOOdads SqlClientEntity: typed and text
' properties read and write the columns of the current row, stored procedures load, insert, update
' and delete rows, and nested builders add WHERE and aggregate terms to the entity's Query. The
' nested ColumnNames, PropertyNames and Parameters classes hold the column names and SQL parameter
' definitions. Every other part looks them up there, and each lists the 28 columns in the same
' order. The Where and Aggregate builders are created lazily and cache one parameter per column
' until a reset or FlushData discards them. The load methods and the Get...Command overrides build
' stored-procedure names from the base class's SchemaStoredProcedure prefix and hand them to the
' base class for execution.
#Region "Imports statements"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region	

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so it is only used through a derived class, which inherits the column
''' properties, load methods and command builders defined here; adding a column means touching
''' ColumnNames, PropertyNames, StringPropertyNames, Parameters, CreateParameters, both clause
''' builders and both property regions together.
''' </summary>
Public MustInherit Class _PurchaseOrderDetail
    Inherits SqlClientEntity

    ''' <summary>
    ''' Runs before any load or query, so the two base-class names below are in place by the time
    ''' LoadAll, LoadByPrimaryKey or a Where-based query first uses the entity.
    ''' </summary>
    Public Sub New()
        ' QuerySource and MappingName are both set to the same table name, which keeps dynamic
        ' queries and row mapping pointed at one table; a derived class that wants a view or other
        ' source must change them after this constructor and before loading.
        Me.QuerySource = "PurchaseOrderDetail"
        Me.MappingName = "PurchaseOrderDetail"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality filters for the owning entity, one cached WhereParameter per column; each is
    ''' created and registered with the entity's Query on first access, then handed back unchanged
    ''' on later reads until WhereClauseReset or FlushData discards it.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Uncached route to the same filters: every property read here builds a brand-new
		''' WhereParameter and registers it at once. Reading DateAdded twice therefore adds two
		''' DateAdded terms, which is how one column can be filtered more than once, while the
		''' cached properties further down give at most one term per column.
		''' </summary>
		Public class TearOffWhereParameter

			''' <summary>
			''' Keeps the owning clause so each getter can reach _clause._entity.Query; being nested
			''' inside WhereClause, this class may read that private field.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ID() As WhereParameter
				Get
					' The column name comes from ColumnNames and a freshly built @ID Int parameter
					' from Parameters; the operand passed in is Equal for every column in this
					' class.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID, WhereParameter.Operand.Equal)
					' Registration happens inside the getter itself, so even a read made only to
					' inspect the parameter adds a term to the entity's query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsDeleted() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsDeleted, Parameters.IsDeleted, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property POHeaderID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.POHeaderID, Parameters.POHeaderID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property POStatusID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.POStatusID, Parameters.POStatusID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateAdded() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateAdded, Parameters.DateAdded, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AddedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.AddedBy, Parameters.AddedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateModified() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateModified, Parameters.DateModified, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateDeleted() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateDeleted, Parameters.DateDeleted, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DeletedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DeletedBy, Parameters.DeletedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ProductId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductId, Parameters.ProductId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern as the other columns; the parameter handed over is an NVarChar of size
			''' 25, as defined in Parameters.ProductModel.
			''' </summary>
			Public ReadOnly Property ProductModel() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductModel, Parameters.ProductModel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidItemId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidItemId, Parameters.BidItemId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidNumber, Parameters.BidNumber, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidName, Parameters.BidName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MfgNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MfgNumber, Parameters.MfgNumber, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MfgName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MfgName, Parameters.MfgName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Notes() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Quantity filters use a Float parameter, matching the Double type of the Quantity
			''' property.
			''' </summary>
			Public ReadOnly Property Quantity() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Quantity, Parameters.Quantity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UnitCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitCost, Parameters.UnitCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UnitType() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitType, Parameters.UnitType, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotalCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TotalCost, Parameters.TotalCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TrackingNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TrackingNumber, Parameters.TrackingNumber, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsReceived() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsReceived, Parameters.IsReceived, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ReceivedQty() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ReceivedQty, Parameters.ReceivedQty, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BackOrderQty() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BackOrderQty, Parameters.BackOrderQty, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back reference set once by the constructor; nothing here ever replaces it.
			''' </summary>
			Private _clause as WhereClause
		End Class
		
		''' <summary>
		''' Created on first use and then reused for the life of this WhereClause; it holds no
		''' parameters of its own, only the back reference, so sharing one instance does not share
		''' or cache any filter terms.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' Nothing until TearOff is first read; WhereClauseReset does not clear it, since it holds
		''' nothing that needs resetting.
		''' </summary>
		Private _tearOff As TearOffWhereParameter
#End Region	

		''' <summary>
		''' Cached access: the first read goes through TearOff.ID, which registers an Equal term,
		''' and stores it in _ID_W; every later read returns that same object without registering
		''' again. So Where.ID read three times still yields one ID term until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property ID() As WhereParameter 
			Get
				' This null check is what limits registration to once per column; after
				' WhereClauseReset sets the field back to Nothing, the next read registers a new
				' term.
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
			End Get
		End Property

		Public ReadOnly Property IsDeleted() As WhereParameter 
			Get
				If _IsDeleted_W Is Nothing Then
					_IsDeleted_W = TearOff.IsDeleted
				End If
				Return _IsDeleted_W
			End Get
		End Property

		Public ReadOnly Property POHeaderID() As WhereParameter 
			Get
				If _POHeaderID_W Is Nothing Then
					_POHeaderID_W = TearOff.POHeaderID
				End If
				Return _POHeaderID_W
			End Get
		End Property

		Public ReadOnly Property POStatusID() As WhereParameter 
			Get
				If _POStatusID_W Is Nothing Then
					_POStatusID_W = TearOff.POStatusID
				End If
				Return _POStatusID_W
			End Get
		End Property

		Public ReadOnly Property DateAdded() As WhereParameter 
			Get
				If _DateAdded_W Is Nothing Then
					_DateAdded_W = TearOff.DateAdded
				End If
				Return _DateAdded_W
			End Get
		End Property

		Public ReadOnly Property AddedBy() As WhereParameter 
			Get
				If _AddedBy_W Is Nothing Then
					_AddedBy_W = TearOff.AddedBy
				End If
				Return _AddedBy_W
			End Get
		End Property

		Public ReadOnly Property DateModified() As WhereParameter 
			Get
				If _DateModified_W Is Nothing Then
					_DateModified_W = TearOff.DateModified
				End If
				Return _DateModified_W
			End Get
		End Property

		Public ReadOnly Property ModifiedBy() As WhereParameter 
			Get
				If _ModifiedBy_W Is Nothing Then
					_ModifiedBy_W = TearOff.ModifiedBy
				End If
				Return _ModifiedBy_W
			End Get
		End Property

		Public ReadOnly Property DateDeleted() As WhereParameter 
			Get
				If _DateDeleted_W Is Nothing Then
					_DateDeleted_W = TearOff.DateDeleted
				End If
				Return _DateDeleted_W
			End Get
		End Property

		Public ReadOnly Property DeletedBy() As WhereParameter 
			Get
				If _DeletedBy_W Is Nothing Then
					_DeletedBy_W = TearOff.DeletedBy
				End If
				Return _DeletedBy_W
			End Get
		End Property

		''' <summary>
		''' Same caching pattern as ID: one ProductId term per query, created on first read.
		''' </summary>
		Public ReadOnly Property ProductId() As WhereParameter 
			Get
				If _ProductId_W Is Nothing Then
					_ProductId_W = TearOff.ProductId
				End If
				Return _ProductId_W
			End Get
		End Property

		Public ReadOnly Property ProductModel() As WhereParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property BidItemId() As WhereParameter 
			Get
				If _BidItemId_W Is Nothing Then
					_BidItemId_W = TearOff.BidItemId
				End If
				Return _BidItemId_W
			End Get
		End Property

		Public ReadOnly Property BidId() As WhereParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		Public ReadOnly Property BidNumber() As WhereParameter 
			Get
				If _BidNumber_W Is Nothing Then
					_BidNumber_W = TearOff.BidNumber
				End If
				Return _BidNumber_W
			End Get
		End Property

		Public ReadOnly Property BidName() As WhereParameter 
			Get
				If _BidName_W Is Nothing Then
					_BidName_W = TearOff.BidName
				End If
				Return _BidName_W
			End Get
		End Property

		Public ReadOnly Property MfgNumber() As WhereParameter 
			Get
				If _MfgNumber_W Is Nothing Then
					_MfgNumber_W = TearOff.MfgNumber
				End If
				Return _MfgNumber_W
			End Get
		End Property

		Public ReadOnly Property MfgName() As WhereParameter 
			Get
				If _MfgName_W Is Nothing Then
					_MfgName_W = TearOff.MfgName
				End If
				Return _MfgName_W
			End Get
		End Property

		Public ReadOnly Property Description() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property Notes() As WhereParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		''' <summary>
		''' Same caching pattern; the cached term carries the Float parameter defined for Quantity.
		''' </summary>
		Public ReadOnly Property Quantity() As WhereParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property UnitCost() As WhereParameter 
			Get
				If _UnitCost_W Is Nothing Then
					_UnitCost_W = TearOff.UnitCost
				End If
				Return _UnitCost_W
			End Get
		End Property

		Public ReadOnly Property UnitType() As WhereParameter 
			Get
				If _UnitType_W Is Nothing Then
					_UnitType_W = TearOff.UnitType
				End If
				Return _UnitType_W
			End Get
		End Property

		Public ReadOnly Property TotalCost() As WhereParameter 
			Get
				If _TotalCost_W Is Nothing Then
					_TotalCost_W = TearOff.TotalCost
				End If
				Return _TotalCost_W
			End Get
		End Property

		Public ReadOnly Property TrackingNumber() As WhereParameter 
			Get
				If _TrackingNumber_W Is Nothing Then
					_TrackingNumber_W = TearOff.TrackingNumber
				End If
				Return _TrackingNumber_W
			End Get
		End Property

		Public ReadOnly Property IsReceived() As WhereParameter 
			Get
				If _IsReceived_W Is Nothing Then
					_IsReceived_W = TearOff.IsReceived
				End If
				Return _IsReceived_W
			End Get
		End Property

		Public ReadOnly Property ReceivedQty() As WhereParameter 
			Get
				If _ReceivedQty_W Is Nothing Then
					_ReceivedQty_W = TearOff.ReceivedQty
				End If
				Return _ReceivedQty_W
			End Get
		End Property

		''' <summary>
		''' Last of the cached filter properties; like the others it registers only on the read that
		''' finds its field empty.
		''' </summary>
		Public ReadOnly Property BackOrderQty() As WhereParameter 
			Get
				If _BackOrderQty_W Is Nothing Then
					_BackOrderQty_W = TearOff.BackOrderQty
				End If
				Return _BackOrderQty_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column, each Nothing until its property is first read;
		''' WhereClauseReset returns all 28 slots to Nothing, and a new column needs both a slot
		''' here and a line there.
		''' </summary>
		Private _ID_W As WhereParameter = Nothing
		Private _IsDeleted_W As WhereParameter = Nothing
		Private _POHeaderID_W As WhereParameter = Nothing
		Private _POStatusID_W As WhereParameter = Nothing
		Private _DateAdded_W As WhereParameter = Nothing
		Private _AddedBy_W As WhereParameter = Nothing
		Private _DateModified_W As WhereParameter = Nothing
		Private _ModifiedBy_W As WhereParameter = Nothing
		Private _DateDeleted_W As WhereParameter = Nothing
		Private _DeletedBy_W As WhereParameter = Nothing
		Private _ProductId_W As WhereParameter = Nothing
		Private _ProductModel_W As WhereParameter = Nothing
		Private _BidItemId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _BidNumber_W As WhereParameter = Nothing
		Private _BidName_W As WhereParameter = Nothing
		Private _MfgNumber_W As WhereParameter = Nothing
		Private _MfgName_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing
		Private _Quantity_W As WhereParameter = Nothing
		Private _UnitCost_W As WhereParameter = Nothing
		Private _UnitType_W As WhereParameter = Nothing
		Private _TotalCost_W As WhereParameter = Nothing
		Private _TrackingNumber_W As WhereParameter = Nothing
		Private _IsReceived_W As WhereParameter = Nothing
		Private _ReceivedQty_W As WhereParameter = Nothing
		Private _BackOrderQty_W As WhereParameter = Nothing


		''' <summary>
		''' Clears both halves of the filter state together: the cached parameters held here and the
		''' terms already registered with the entity's Query.
		''' </summary>
		Public Sub WhereClauseReset()

		' Emptying the slots makes the next read of each cached property register a fresh term
		' instead of returning an old one.
		_ID_W = Nothing
		_IsDeleted_W = Nothing
		_POHeaderID_W = Nothing
		_POStatusID_W = Nothing
		_DateAdded_W = Nothing
		_AddedBy_W = Nothing
		_DateModified_W = Nothing
		_ModifiedBy_W = Nothing
		_DateDeleted_W = Nothing
		_DeletedBy_W = Nothing
		_ProductId_W = Nothing
		_ProductModel_W = Nothing
		_BidItemId_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_BidName_W = Nothing
		_MfgNumber_W = Nothing
		_MfgName_W = Nothing
		_Description_W = Nothing
		_Notes_W = Nothing
		_Quantity_W = Nothing
		_UnitCost_W = Nothing
		_UnitType_W = Nothing
		_TotalCost_W = Nothing
		_TrackingNumber_W = Nothing
		_IsReceived_W = Nothing
		_ReceivedQty_W = Nothing
		_BackOrderQty_W = Nothing
			' The two steps must go together: clearing only the cache would leave the old terms in
			' the Query, and the next read would add a second term for the same column; flushing
			' only the Query would leave cached properties returning parameters that the flush has
			' dropped.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' Receives the owning entity, which the Where property passes as Me; every registration in
		''' this class goes through this entity's Query.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Shared by this class and its TearOff helper; set only in the constructor.
		''' </summary>
		Private _entity As BusinessEntity
    End Class	

    ''' <summary>
    ''' Lazily creates one WhereClause per entity and reuses it, so cached filter terms persist
    ''' across reads of Where until WhereClauseReset or FlushData.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property
	
	''' <summary>
	''' Nothing until Where is first read; FlushData sets it back to Nothing so the next read starts
	''' with an empty cache.
	''' </summary>
	Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Aggregate counterpart of WhereClause: one cached AggregateParameter per column, registered
    ''' with the entity's Query through AddAggregateParameter on first access and reused afterwards.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Uncached aggregate route: each read builds and registers a new AggregateParameter, so
		''' reading one column twice adds two aggregate terms, for example to take both a sum and a
		''' count of Quantity.
		''' </summary>
		Public class TearOffAggregateParameter

			''' <summary>
			''' Keeps the owning AggregateClause so getters can reach its private _entity and that
			''' entity's Query.
			''' </summary>
			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
			Public ReadOnly Property ID() As AggregateParameter
				Get
					' Unlike the where builders, no operand is given here; the parameter gets only
					' the column name and a freshly built @ID parameter, even though the local
					' variable is named where.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
					' As in the where builders, the term is added to the query inside the getter,
					' so any read, even one made only for inspection, adds it.
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsDeleted() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsDeleted, Parameters.IsDeleted)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property POHeaderID() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POHeaderID, Parameters.POHeaderID)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property POStatusID() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POStatusID, Parameters.POStatusID)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateAdded() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateAdded, Parameters.DateAdded)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AddedBy() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AddedBy, Parameters.AddedBy)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateModified() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateModified, Parameters.DateModified)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateDeleted() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateDeleted, Parameters.DateDeleted)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DeletedBy() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DeletedBy, Parameters.DeletedBy)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ProductId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductId, Parameters.ProductId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ProductModel() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductModel, Parameters.ProductModel)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidItemId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidItemId, Parameters.BidItemId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidId, Parameters.BidId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidNumber() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidNumber, Parameters.BidNumber)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidName, Parameters.BidName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MfgNumber() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MfgNumber, Parameters.MfgNumber)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property MfgName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MfgName, Parameters.MfgName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Description() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Notes() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Notes, Parameters.Notes)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Quantity() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Quantity, Parameters.Quantity)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UnitCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UnitCost, Parameters.UnitCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UnitType() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UnitType, Parameters.UnitType)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotalCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TotalCost, Parameters.TotalCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TrackingNumber() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TrackingNumber, Parameters.TrackingNumber)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsReceived() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsReceived, Parameters.IsReceived)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ReceivedQty() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ReceivedQty, Parameters.ReceivedQty)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BackOrderQty() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BackOrderQty, Parameters.BackOrderQty)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		
		''' <summary>
		''' Created once per AggregateClause and reused; it caches nothing but the back reference,
		''' so reuse does not merge aggregate terms.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' Nothing until TearOff is first read; AggregateClauseReset leaves it in place.
		''' </summary>
		Private _tearOff As TearOffAggregateParameter
#End Region	

		''' <summary>
		''' Cached access: the first read registers one ID aggregate term via TearOff.ID and stores
		''' it; later reads return the same object without adding another term until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property ID() As AggregateParameter 
			Get
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
			End Get
		End Property

		Public ReadOnly Property IsDeleted() As AggregateParameter 
			Get
				If _IsDeleted_W Is Nothing Then
					_IsDeleted_W = TearOff.IsDeleted
				End If
				Return _IsDeleted_W
			End Get
		End Property

		Public ReadOnly Property POHeaderID() As AggregateParameter 
			Get
				If _POHeaderID_W Is Nothing Then
					_POHeaderID_W = TearOff.POHeaderID
				End If
				Return _POHeaderID_W
			End Get
		End Property

		Public ReadOnly Property POStatusID() As AggregateParameter 
			Get
				If _POStatusID_W Is Nothing Then
					_POStatusID_W = TearOff.POStatusID
				End If
				Return _POStatusID_W
			End Get
		End Property

		Public ReadOnly Property DateAdded() As AggregateParameter 
			Get
				If _DateAdded_W Is Nothing Then
					_DateAdded_W = TearOff.DateAdded
				End If
				Return _DateAdded_W
			End Get
		End Property

		Public ReadOnly Property AddedBy() As AggregateParameter 
			Get
				If _AddedBy_W Is Nothing Then
					_AddedBy_W = TearOff.AddedBy
				End If
				Return _AddedBy_W
			End Get
		End Property

		Public ReadOnly Property DateModified() As AggregateParameter 
			Get
				If _DateModified_W Is Nothing Then
					_DateModified_W = TearOff.DateModified
				End If
				Return _DateModified_W
			End Get
		End Property

		Public ReadOnly Property ModifiedBy() As AggregateParameter 
			Get
				If _ModifiedBy_W Is Nothing Then
					_ModifiedBy_W = TearOff.ModifiedBy
				End If
				Return _ModifiedBy_W
			End Get
		End Property

		Public ReadOnly Property DateDeleted() As AggregateParameter 
			Get
				If _DateDeleted_W Is Nothing Then
					_DateDeleted_W = TearOff.DateDeleted
				End If
				Return _DateDeleted_W
			End Get
		End Property

		Public ReadOnly Property DeletedBy() As AggregateParameter 
			Get
				If _DeletedBy_W Is Nothing Then
					_DeletedBy_W = TearOff.DeletedBy
				End If
				Return _DeletedBy_W
			End Get
		End Property

		Public ReadOnly Property ProductId() As AggregateParameter 
			Get
				If _ProductId_W Is Nothing Then
					_ProductId_W = TearOff.ProductId
				End If
				Return _ProductId_W
			End Get
		End Property

		Public ReadOnly Property ProductModel() As AggregateParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property BidItemId() As AggregateParameter 
			Get
				If _BidItemId_W Is Nothing Then
					_BidItemId_W = TearOff.BidItemId
				End If
				Return _BidItemId_W
			End Get
		End Property

		Public ReadOnly Property BidId() As AggregateParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		Public ReadOnly Property BidNumber() As AggregateParameter 
			Get
				If _BidNumber_W Is Nothing Then
					_BidNumber_W = TearOff.BidNumber
				End If
				Return _BidNumber_W
			End Get
		End Property

		Public ReadOnly Property BidName() As AggregateParameter 
			Get
				If _BidName_W Is Nothing Then
					_BidName_W = TearOff.BidName
				End If
				Return _BidName_W
			End Get
		End Property

		Public ReadOnly Property MfgNumber() As AggregateParameter 
			Get
				If _MfgNumber_W Is Nothing Then
					_MfgNumber_W = TearOff.MfgNumber
				End If
				Return _MfgNumber_W
			End Get
		End Property

		Public ReadOnly Property MfgName() As AggregateParameter 
			Get
				If _MfgName_W Is Nothing Then
					_MfgName_W = TearOff.MfgName
				End If
				Return _MfgName_W
			End Get
		End Property

		Public ReadOnly Property Description() As AggregateParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property Notes() As AggregateParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		Public ReadOnly Property Quantity() As AggregateParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property UnitCost() As AggregateParameter 
			Get
				If _UnitCost_W Is Nothing Then
					_UnitCost_W = TearOff.UnitCost
				End If
				Return _UnitCost_W
			End Get
		End Property

		Public ReadOnly Property UnitType() As AggregateParameter 
			Get
				If _UnitType_W Is Nothing Then
					_UnitType_W = TearOff.UnitType
				End If
				Return _UnitType_W
			End Get
		End Property

		Public ReadOnly Property TotalCost() As AggregateParameter 
			Get
				If _TotalCost_W Is Nothing Then
					_TotalCost_W = TearOff.TotalCost
				End If
				Return _TotalCost_W
			End Get
		End Property

		Public ReadOnly Property TrackingNumber() As AggregateParameter 
			Get
				If _TrackingNumber_W Is Nothing Then
					_TrackingNumber_W = TearOff.TrackingNumber
				End If
				Return _TrackingNumber_W
			End Get
		End Property

		Public ReadOnly Property IsReceived() As AggregateParameter 
			Get
				If _IsReceived_W Is Nothing Then
					_IsReceived_W = TearOff.IsReceived
				End If
				Return _IsReceived_W
			End Get
		End Property

		Public ReadOnly Property ReceivedQty() As AggregateParameter 
			Get
				If _ReceivedQty_W Is Nothing Then
					_ReceivedQty_W = TearOff.ReceivedQty
				End If
				Return _ReceivedQty_W
			End Get
		End Property

		Public ReadOnly Property BackOrderQty() As AggregateParameter 
			Get
				If _BackOrderQty_W Is Nothing Then
					_BackOrderQty_W = TearOff.BackOrderQty
				End If
				Return _BackOrderQty_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column, all Nothing at first; AggregateClauseReset clears every one
		''' of them.
		''' </summary>
		Private _ID_W As AggregateParameter = Nothing
		Private _IsDeleted_W As AggregateParameter = Nothing
		Private _POHeaderID_W As AggregateParameter = Nothing
		Private _POStatusID_W As AggregateParameter = Nothing
		Private _DateAdded_W As AggregateParameter = Nothing
		Private _AddedBy_W As AggregateParameter = Nothing
		Private _DateModified_W As AggregateParameter = Nothing
		Private _ModifiedBy_W As AggregateParameter = Nothing
		Private _DateDeleted_W As AggregateParameter = Nothing
		Private _DeletedBy_W As AggregateParameter = Nothing
		Private _ProductId_W As AggregateParameter = Nothing
		Private _ProductModel_W As AggregateParameter = Nothing
		Private _BidItemId_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _BidNumber_W As AggregateParameter = Nothing
		Private _BidName_W As AggregateParameter = Nothing
		Private _MfgNumber_W As AggregateParameter = Nothing
		Private _MfgName_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing
		Private _Quantity_W As AggregateParameter = Nothing
		Private _UnitCost_W As AggregateParameter = Nothing
		Private _UnitType_W As AggregateParameter = Nothing
		Private _TotalCost_W As AggregateParameter = Nothing
		Private _TrackingNumber_W As AggregateParameter = Nothing
		Private _IsReceived_W As AggregateParameter = Nothing
		Private _ReceivedQty_W As AggregateParameter = Nothing
		Private _BackOrderQty_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets aggregate state in two matched steps, the same way WhereClauseReset does for
		''' filters.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ID_W = Nothing
		_IsDeleted_W = Nothing
		_POHeaderID_W = Nothing
		_POStatusID_W = Nothing
		_DateAdded_W = Nothing
		_AddedBy_W = Nothing
		_DateModified_W = Nothing
		_ModifiedBy_W = Nothing
		_DateDeleted_W = Nothing
		_DeletedBy_W = Nothing
		_ProductId_W = Nothing
		_ProductModel_W = Nothing
		_BidItemId_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_BidName_W = Nothing
		_MfgNumber_W = Nothing
		_MfgName_W = Nothing
		_Description_W = Nothing
		_Notes_W = Nothing
		_Quantity_W = Nothing
		_UnitCost_W = Nothing
		_UnitType_W = Nothing
		_TotalCost_W = Nothing
		_TrackingNumber_W = Nothing
		_IsReceived_W = Nothing
		_ReceivedQty_W = Nothing
		_BackOrderQty_W = Nothing
			' Flushing the Query's aggregate terms together with clearing the cache keeps the two
			' in step: without the flush the old terms stay in the query, and without clearing,
			' cached properties would return parameters that are no longer in it.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' Receives the owning entity from the Aggregate property; all aggregate registrations go
		''' through its Query.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _entity As BusinessEntity
    End Class	

    ''' <summary>
    ''' Lazily creates one AggregateClause per entity and reuses it until FlushData drops it.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property
	
	''' <summary>
	''' Nothing until Aggregate is first read; FlushData sets it back to Nothing.
	''' </summary>
	Private _aggregateClause As AggregateClause = Nothing
#End Region	

    ''' <summary>
    ''' Fills a command with one parameter for each of the 28 columns, in the order of the
    ''' Parameters class, and binds each to its column so that a data adapter can take the value
    ''' from each row it sends. GetInsertCommand and GetUpdateCommand share it, so both procedures
    ''' receive the same full parameter list.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        Dim p As SqlParameter
		' Parameters.ID returns a new SqlParameter on each read, so this command owns its own
		' instance; Add returns the object it added, which is then bound below.
		p = cmd.Parameters.Add(Parameters.ID)
		' SourceColumn ties @ID to the ID column of each row, so the adapter copies that row's
		' value into the parameter before running the command.
		p.SourceColumn = ColumnNames.ID
		' Current takes the row's present values, including edits not yet saved, rather than the
		' values originally loaded.
		p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsDeleted)
        p.SourceColumn = ColumnNames.IsDeleted
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.POHeaderID)
        p.SourceColumn = ColumnNames.POHeaderID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.POStatusID)
        p.SourceColumn = ColumnNames.POStatusID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DateAdded)
        p.SourceColumn = ColumnNames.DateAdded
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.AddedBy)
        p.SourceColumn = ColumnNames.AddedBy
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DateModified)
        p.SourceColumn = ColumnNames.DateModified
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ModifiedBy)
        p.SourceColumn = ColumnNames.ModifiedBy
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DateDeleted)
        p.SourceColumn = ColumnNames.DateDeleted
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DeletedBy)
        p.SourceColumn = ColumnNames.DeletedBy
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductId)
        p.SourceColumn = ColumnNames.ProductId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductModel)
        p.SourceColumn = ColumnNames.ProductModel
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidItemId)
        p.SourceColumn = ColumnNames.BidItemId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidId)
        p.SourceColumn = ColumnNames.BidId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidNumber)
        p.SourceColumn = ColumnNames.BidNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.BidName)
        p.SourceColumn = ColumnNames.BidName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.MfgNumber)
        p.SourceColumn = ColumnNames.MfgNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.MfgName)
        p.SourceColumn = ColumnNames.MfgName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Description)
        p.SourceColumn = ColumnNames.Description
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Notes)
        p.SourceColumn = ColumnNames.Notes
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Quantity)
        p.SourceColumn = ColumnNames.Quantity
        p.SourceVersion = DataRowVersion.Current

        ' UnitCost goes out as Money, which pairs with the Decimal UnitCost property.
        p = cmd.Parameters.Add(Parameters.UnitCost)
        p.SourceColumn = ColumnNames.UnitCost
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.UnitType)
        p.SourceColumn = ColumnNames.UnitType
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TotalCost)
        p.SourceColumn = ColumnNames.TotalCost
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.TrackingNumber)
        p.SourceColumn = ColumnNames.TrackingNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.IsReceived)
        p.SourceColumn = ColumnNames.IsReceived
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ReceivedQty)
        p.SourceColumn = ColumnNames.ReceivedQty
        p.SourceVersion = DataRowVersion.Current

        ' Last of the 28 bindings; a column missing from this list would simply not be sent to the
        ' insert or update procedure.
        p = cmd.Parameters.Add(Parameters.BackOrderQty)
        p.SourceColumn = ColumnNames.BackOrderQty
        p.SourceVersion = DataRowVersion.Current

    End Sub	
	
    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        ' StoredProcedure makes CommandText a procedure name rather than SQL text, and the
        ' parameters are matched to it by name.
        cmd.CommandType = CommandType.StoredProcedure
        ' The procedure name is the base class's SchemaStoredProcedure prefix followed by
        ' proc_PurchaseOrderDetailInsert, all enclosed in one pair of brackets.
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDetailInsert]"

        ' Adds all column parameters before the direction change below, which looks @ID up by name
        ' and so needs it to be present.
        CreateParameters(cmd)
		
        ' Parameters.ID is read here only for its name, @ID. Output direction lets the value the
        ' procedure assigns to @ID be copied back through the SourceColumn binding into the new
        ' row's ID column, instead of the row's own ID being sent in.
        cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output

        ' Returned without a connection; the base class supplies one when it runs the command.
        Return cmd
   
    End Function
	
    Protected Overrides Function GetUpdateCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDetailUpdate]"
		
        ' Unlike insert, no direction is changed, so every column, ID included, is sent from the
        ' row's current version.
        CreateParameters(cmd)

        Return cmd
	
    End Function
	
    Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDetailDelete]"

        Dim p As SqlParameter
        ' A fresh @ID parameter bound to the ID column, the same way CreateParameters binds it.
        p = cmd.Parameters.Add(Parameters.ID)
        p.SourceColumn = ColumnNames.ID
        ' Current version is used here as in the other commands.
        p.SourceVersion = DataRowVersion.Current

        Return cmd
		
    End Function	

    ''' <summary>
    ''' Passes straight to the base AddNew with nothing added; as an Overrides member it stays
    ''' overridable, so a derived class can extend how new rows start.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
	End Sub
		
	''' <summary>
	''' Drops both clause builders before the base flush, so the next Where or Aggregate read
	''' creates a fresh builder with empty caches.
	''' </summary>
	Public Overrides Sub FlushData()
        ' Without this, Where.X would keep returning a cached parameter from before the flush
        ' instead of registering a new one.
        Me._whereClause = nothing
		Me._aggregateClause = nothing		
        ' The base flush runs last, after this class's own cached state is gone.
        MyBase.FlushData()
    End Sub	
		
		
    ''' <summary>
    ''' Loads every row through the LoadAll procedure; the Boolean is passed through unchanged from
    ''' LoadFromSql.
    ''' </summary>
    Public Function LoadAll() As Boolean
  
        ' Nothing means the procedure is called with no parameters at all.
        Dim parms As ListDictionary = Nothing

        ' Same bracketed SchemaStoredProcedure prefix as the command builders, so all procedures
        ' resolve the same way.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDetailLoadAll]", parms, CommandType.StoredProcedure)
        
    End Function

    ''' <summary>
    ''' Loads the row with the given ID through the LoadByPrimaryKey procedure; Overridable so a
    ''' derived class can change how the key load works.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal ID As Integer) As Boolean

        Dim parms As ListDictionary = New ListDictionary()
        ' The dictionary maps a new @ID SqlParameter to its value, so LoadByPrimaryKey(42) calls
        ' the procedure with @ID = 42.
        parms.Add(_PurchaseOrderDetail.Parameters.ID, ID)

        ' The result of LoadFromSql is returned as is; this method adds no check of its own on how
        ' many rows came back.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderDetailLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

    End Function

    #Region "Parameters"
    ''' <summary>
    ''' Protected, so only this class and derived classes use it. Each property returns a new
    ''' SqlParameter on each read, because one SqlParameter cannot sit in two commands' parameter
    ''' collections at once; the insert, update and delete commands and the load calls each get
    ''' their own.
    ''' </summary>
    Protected class Parameters 
		
        Public Shared ReadOnly Property ID As SqlParameter
            Get
                ' Names match the stored-procedure parameter names; size 0 is given for fixed-size
                ' types such as Int, Bit, DateTime, Float and Money.
                Return New SqlParameter("@ID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property IsDeleted As SqlParameter
            Get
                ' Bit pairs with the Boolean IsDeleted property.
                Return New SqlParameter("@IsDeleted", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property POHeaderID As SqlParameter
            Get
                Return New SqlParameter("@POHeaderID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property POStatusID As SqlParameter
            Get
                Return New SqlParameter("@POStatusID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property DateAdded As SqlParameter
            Get
                Return New SqlParameter("@DateAdded", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property AddedBy As SqlParameter
            Get
                Return New SqlParameter("@AddedBy", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property DateModified As SqlParameter
            Get
                Return New SqlParameter("@DateModified", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedBy As SqlParameter
            Get
                Return New SqlParameter("@ModifiedBy", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property DateDeleted As SqlParameter
            Get
                Return New SqlParameter("@DateDeleted", SqlDbType.DateTime, 0)
            End Get
        End Property

        Public Shared ReadOnly Property DeletedBy As SqlParameter
            Get
                Return New SqlParameter("@DeletedBy", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ProductId As SqlParameter
            Get
                Return New SqlParameter("@ProductId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ProductModel As SqlParameter
            Get
                ' NVarChar with size 25; the other text columns below carry their own sizes, 80
                ' for BidName, 100 for MfgNumber and MfgName, 50 for Notes and 150 for
                ' TrackingNumber.
                Return New SqlParameter("@ProductModel", SqlDbType.NVarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property BidItemId As SqlParameter
            Get
                Return New SqlParameter("@BidItemId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BidId As SqlParameter
            Get
                Return New SqlParameter("@BidId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BidNumber As SqlParameter
            Get
                Return New SqlParameter("@BidNumber", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BidName As SqlParameter
            Get
                Return New SqlParameter("@BidName", SqlDbType.NVarChar, 80)
            End Get
        End Property

        Public Shared ReadOnly Property MfgNumber As SqlParameter
            Get
                Return New SqlParameter("@MfgNumber", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property MfgName As SqlParameter
            Get
                Return New SqlParameter("@MfgName", SqlDbType.NVarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property Description As SqlParameter
            Get
                ' Description is the only VarChar here rather than NVarChar, so it is sent as
                ' non-Unicode text of size 100.
                Return New SqlParameter("@Description", SqlDbType.VarChar, 100)
            End Get
        End Property

        Public Shared ReadOnly Property Notes As SqlParameter
            Get
                Return New SqlParameter("@Notes", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property Quantity As SqlParameter
            Get
                ' Float pairs with the Double Quantity property, as it does for ReceivedQty and
                ' BackOrderQty.
                Return New SqlParameter("@Quantity", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property UnitCost As SqlParameter
            Get
                ' Money pairs with the Decimal UnitCost and TotalCost properties.
                Return New SqlParameter("@UnitCost", SqlDbType.Money, 0)
            End Get
        End Property

        Public Shared ReadOnly Property UnitType As SqlParameter
            Get
                ' UnitType is a fixed-length Char of size 2, unlike the variable-length text
                ' columns.
                Return New SqlParameter("@UnitType", SqlDbType.Char, 2)
            End Get
        End Property

        Public Shared ReadOnly Property TotalCost As SqlParameter
            Get
                Return New SqlParameter("@TotalCost", SqlDbType.Money, 0)
            End Get
        End Property

        Public Shared ReadOnly Property TrackingNumber As SqlParameter
            Get
                ' Largest text parameter in this class, NVarChar of size 150.
                Return New SqlParameter("@TrackingNumber", SqlDbType.NVarChar, 150)
            End Get
        End Property

        Public Shared ReadOnly Property IsReceived As SqlParameter
            Get
                Return New SqlParameter("@IsReceived", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ReceivedQty As SqlParameter
            Get
                Return New SqlParameter("@ReceivedQty", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BackOrderQty As SqlParameter
            Get
                Return New SqlParameter("@BackOrderQty", SqlDbType.Float, 0)
            End Get
        End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Column names as used in the table and in the parameters' SourceColumn; the typed and text
	''' properties pass these to the base getters and setters.
	''' </summary>
	Public class ColumnNames
		
        ''' <summary>
        ''' Each constant's text is identical to its counterpart in PropertyNames, so the two
        ''' mapping functions below turn each of these 28 names into itself.
        ''' </summary>
        Public Const ID As String = "ID"
        Public Const IsDeleted As String = "IsDeleted"
        Public Const POHeaderID As String = "POHeaderID"
        Public Const POStatusID As String = "POStatusID"
        Public Const DateAdded As String = "DateAdded"
        Public Const AddedBy As String = "AddedBy"
        Public Const DateModified As String = "DateModified"
        Public Const ModifiedBy As String = "ModifiedBy"
        Public Const DateDeleted As String = "DateDeleted"
        Public Const DeletedBy As String = "DeletedBy"
        Public Const ProductId As String = "ProductId"
        Public Const ProductModel As String = "ProductModel"
        Public Const BidItemId As String = "BidItemId"
        Public Const BidId As String = "BidId"
        Public Const BidNumber As String = "BidNumber"
        Public Const BidName As String = "BidName"
        Public Const MfgNumber As String = "MfgNumber"
        Public Const MfgName As String = "MfgName"
        Public Const Description As String = "Description"
        Public Const Notes As String = "Notes"
        Public Const Quantity As String = "Quantity"
        Public Const UnitCost As String = "UnitCost"
        Public Const UnitType As String = "UnitType"
        Public Const TotalCost As String = "TotalCost"
        Public Const TrackingNumber As String = "TrackingNumber"
        Public Const IsReceived As String = "IsReceived"
        Public Const ReceivedQty As String = "ReceivedQty"
        Public Const BackOrderQty As String = "BackOrderQty"

        ''' <summary>
        ''' Built on the first call to ToPropertyName and kept for the life of the process; Nothing
        ''' until then.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
		''' <summary>
		''' Maps a column name to its property name; a name that is not a key, including one
		''' differing only in case such as mfgname, gives Nothing, since Hashtable keys compare
		''' strings exactly.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String

            ' Locking on the class type keeps two first callers from both building the table;
            ' later calls find ht already set and skip the build.
            SyncLock GetType(ColumnNames)
            ' Only the first call fills the table; it is never rebuilt or changed afterwards.
            If ht Is Nothing Then

                ht = new Hashtable
				
                ' Inside this class a bare ID means ColumnNames.ID, so keys are column names and
                ' values come from PropertyNames.
                ht(ID) = _PurchaseOrderDetail.PropertyNames.ID
                ht(IsDeleted) = _PurchaseOrderDetail.PropertyNames.IsDeleted
                ht(POHeaderID) = _PurchaseOrderDetail.PropertyNames.POHeaderID
                ht(POStatusID) = _PurchaseOrderDetail.PropertyNames.POStatusID
                ht(DateAdded) = _PurchaseOrderDetail.PropertyNames.DateAdded
                ht(AddedBy) = _PurchaseOrderDetail.PropertyNames.AddedBy
                ht(DateModified) = _PurchaseOrderDetail.PropertyNames.DateModified
                ht(ModifiedBy) = _PurchaseOrderDetail.PropertyNames.ModifiedBy
                ht(DateDeleted) = _PurchaseOrderDetail.PropertyNames.DateDeleted
                ht(DeletedBy) = _PurchaseOrderDetail.PropertyNames.DeletedBy
                ht(ProductId) = _PurchaseOrderDetail.PropertyNames.ProductId
                ht(ProductModel) = _PurchaseOrderDetail.PropertyNames.ProductModel
                ht(BidItemId) = _PurchaseOrderDetail.PropertyNames.BidItemId
                ht(BidId) = _PurchaseOrderDetail.PropertyNames.BidId
                ht(BidNumber) = _PurchaseOrderDetail.PropertyNames.BidNumber
                ht(BidName) = _PurchaseOrderDetail.PropertyNames.BidName
                ht(MfgNumber) = _PurchaseOrderDetail.PropertyNames.MfgNumber
                ht(MfgName) = _PurchaseOrderDetail.PropertyNames.MfgName
                ht(Description) = _PurchaseOrderDetail.PropertyNames.Description
                ht(Notes) = _PurchaseOrderDetail.PropertyNames.Notes
                ht(Quantity) = _PurchaseOrderDetail.PropertyNames.Quantity
                ht(UnitCost) = _PurchaseOrderDetail.PropertyNames.UnitCost
                ht(UnitType) = _PurchaseOrderDetail.PropertyNames.UnitType
                ht(TotalCost) = _PurchaseOrderDetail.PropertyNames.TotalCost
                ht(TrackingNumber) = _PurchaseOrderDetail.PropertyNames.TrackingNumber
                ht(IsReceived) = _PurchaseOrderDetail.PropertyNames.IsReceived
                ht(ReceivedQty) = _PurchaseOrderDetail.PropertyNames.ReceivedQty
                ht(BackOrderQty) = _PurchaseOrderDetail.PropertyNames.BackOrderQty

			End If
            End SyncLock
			
			' Read after the lock is released; a missing key yields Nothing, which CType passes on
			' as a Nothing string, for example ToPropertyName("Unknown").
			Return CType(ht(columnName), String)
			
		End Function
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property names used to refer to the entity's typed properties by text; each equals the
	''' matching ColumnNames constant.
	''' </summary>
	Public class PropertyNames
		
        Public Const ID As String = "ID"
        Public Const IsDeleted As String = "IsDeleted"
        Public Const POHeaderID As String = "POHeaderID"
        Public Const POStatusID As String = "POStatusID"
        Public Const DateAdded As String = "DateAdded"
        Public Const AddedBy As String = "AddedBy"
        Public Const DateModified As String = "DateModified"
        Public Const ModifiedBy As String = "ModifiedBy"
        Public Const DateDeleted As String = "DateDeleted"
        Public Const DeletedBy As String = "DeletedBy"
        Public Const ProductId As String = "ProductId"
        Public Const ProductModel As String = "ProductModel"
        Public Const BidItemId As String = "BidItemId"
        Public Const BidId As String = "BidId"
        Public Const BidNumber As String = "BidNumber"
        Public Const BidName As String = "BidName"
        Public Const MfgNumber As String = "MfgNumber"
        Public Const MfgName As String = "MfgName"
        Public Const Description As String = "Description"
        Public Const Notes As String = "Notes"
        Public Const Quantity As String = "Quantity"
        Public Const UnitCost As String = "UnitCost"
        Public Const UnitType As String = "UnitType"
        Public Const TotalCost As String = "TotalCost"
        Public Const TrackingNumber As String = "TrackingNumber"
        Public Const IsReceived As String = "IsReceived"
        Public Const ReceivedQty As String = "ReceivedQty"
        Public Const BackOrderQty As String = "BackOrderQty"

        ''' <summary>
        ''' Separate from the table in ColumnNames: this one is keyed by property name and built on
        ''' the first ToColumnName call.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
		''' <summary>
		''' Reverse of ToPropertyName: ToColumnName("UnitCost") gives "UnitCost", and a name that is
		''' not a key gives Nothing.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ' Here a bare ID resolves to PropertyNames.ID, so keys are property names and
                ' values come from ColumnNames.
                ht(ID) = _PurchaseOrderDetail.ColumnNames.ID
                ht(IsDeleted) = _PurchaseOrderDetail.ColumnNames.IsDeleted
                ht(POHeaderID) = _PurchaseOrderDetail.ColumnNames.POHeaderID
                ht(POStatusID) = _PurchaseOrderDetail.ColumnNames.POStatusID
                ht(DateAdded) = _PurchaseOrderDetail.ColumnNames.DateAdded
                ht(AddedBy) = _PurchaseOrderDetail.ColumnNames.AddedBy
                ht(DateModified) = _PurchaseOrderDetail.ColumnNames.DateModified
                ht(ModifiedBy) = _PurchaseOrderDetail.ColumnNames.ModifiedBy
                ht(DateDeleted) = _PurchaseOrderDetail.ColumnNames.DateDeleted
                ht(DeletedBy) = _PurchaseOrderDetail.ColumnNames.DeletedBy
                ht(ProductId) = _PurchaseOrderDetail.ColumnNames.ProductId
                ht(ProductModel) = _PurchaseOrderDetail.ColumnNames.ProductModel
                ht(BidItemId) = _PurchaseOrderDetail.ColumnNames.BidItemId
                ht(BidId) = _PurchaseOrderDetail.ColumnNames.BidId
                ht(BidNumber) = _PurchaseOrderDetail.ColumnNames.BidNumber
                ht(BidName) = _PurchaseOrderDetail.ColumnNames.BidName
                ht(MfgNumber) = _PurchaseOrderDetail.ColumnNames.MfgNumber
                ht(MfgName) = _PurchaseOrderDetail.ColumnNames.MfgName
                ht(Description) = _PurchaseOrderDetail.ColumnNames.Description
                ht(Notes) = _PurchaseOrderDetail.ColumnNames.Notes
                ht(Quantity) = _PurchaseOrderDetail.ColumnNames.Quantity
                ht(UnitCost) = _PurchaseOrderDetail.ColumnNames.UnitCost
                ht(UnitType) = _PurchaseOrderDetail.ColumnNames.UnitType
                ht(TotalCost) = _PurchaseOrderDetail.ColumnNames.TotalCost
                ht(TrackingNumber) = _PurchaseOrderDetail.ColumnNames.TrackingNumber
                ht(IsReceived) = _PurchaseOrderDetail.ColumnNames.IsReceived
                ht(ReceivedQty) = _PurchaseOrderDetail.ColumnNames.ReceivedQty
                ht(BackOrderQty) = _PurchaseOrderDetail.ColumnNames.BackOrderQty

			End If
            End SyncLock
			
			' Returned outside the lock, as in ToPropertyName; unknown names come back as Nothing,
			' not as an error.
			Return CType(ht(propertyName), String)
			
		End Function		

	End Class
	#End Region	
		
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the text properties further down, each the s_ prefix plus the typed property name,
	''' so code that holds a property name can form the matching text-property name.
	''' </summary>
	Public class StringPropertyNames
		
        ''' <summary>
        ''' For example s_ID names the s_ID property, which exposes ID as text with an empty string
        ''' for null.
        ''' </summary>
        Public Const ID As String = "s_ID"
        Public Const IsDeleted As String = "s_IsDeleted"
        Public Const POHeaderID As String = "s_POHeaderID"
        Public Const POStatusID As String = "s_POStatusID"
        Public Const DateAdded As String = "s_DateAdded"
        Public Const AddedBy As String = "s_AddedBy"
        Public Const DateModified As String = "s_DateModified"
        Public Const ModifiedBy As String = "s_ModifiedBy"
        Public Const DateDeleted As String = "s_DateDeleted"
        Public Const DeletedBy As String = "s_DeletedBy"
        Public Const ProductId As String = "s_ProductId"
        Public Const ProductModel As String = "s_ProductModel"
        Public Const BidItemId As String = "s_BidItemId"
        Public Const BidId As String = "s_BidId"
        Public Const BidNumber As String = "s_BidNumber"
        Public Const BidName As String = "s_BidName"
        Public Const MfgNumber As String = "s_MfgNumber"
        Public Const MfgName As String = "s_MfgName"
        Public Const Description As String = "s_Description"
        Public Const Notes As String = "s_Notes"
        Public Const Quantity As String = "s_Quantity"
        Public Const UnitCost As String = "s_UnitCost"
        Public Const UnitType As String = "s_UnitType"
        Public Const TotalCost As String = "s_TotalCost"
        Public Const TrackingNumber As String = "s_TrackingNumber"
        Public Const IsReceived As String = "s_IsReceived"
        Public Const ReceivedQty As String = "s_ReceivedQty"
        Public Const BackOrderQty As String = "s_BackOrderQty"

	End Class
    #End Region		
	
	#Region "Properties" 
    ''' <summary>
    ''' Typed access to the current row's ID column through the base class; for null-aware access
    ''' use s_ID, which checks IsColumnNull first.
    ''' </summary>
    Public Overridable Property ID As Integer
        Get
            ' The column is looked up by the ColumnNames constant, so renaming a column means
            ' changing only that constant.
            Return MyBase.GetInteger(ColumnNames.ID)
        End Get
        Set(Value As Integer)
            ' Writes go through the base class by column name; s_ID assigns through this property
            ' too, so an override here also affects text assignments.
            MyBase.SetInteger(ColumnNames.ID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Boolean view of the Bit column IsDeleted; s_IsDeleted gives the null-aware text form.
    ''' </summary>
    Public Overridable Property IsDeleted As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsDeleted)
        End Get
        Set(Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsDeleted, Value)
        End Set
    End Property

    Public Overridable Property POHeaderID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.POHeaderID)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.POHeaderID, Value)
        End Set
    End Property

    Public Overridable Property POStatusID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.POStatusID)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.POStatusID, Value)
        End Set
    End Property

    ''' <summary>
    ''' DateTime column; for text that is empty when the column is null, use s_DateAdded.
    ''' </summary>
    Public Overridable Property DateAdded As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.DateAdded)
        End Get
        Set(Value As DateTime)
            MyBase.SetDateTime(ColumnNames.DateAdded, Value)
        End Set
    End Property

    Public Overridable Property AddedBy As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.AddedBy)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.AddedBy, Value)
        End Set
    End Property

    Public Overridable Property DateModified As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.DateModified)
        End Get
        Set(Value As DateTime)
            MyBase.SetDateTime(ColumnNames.DateModified, Value)
        End Set
    End Property

    Public Overridable Property ModifiedBy As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.ModifiedBy)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.ModifiedBy, Value)
        End Set
    End Property

    Public Overridable Property DateDeleted As DateTime
        Get
            Return MyBase.GetDateTime(ColumnNames.DateDeleted)
        End Get
        Set(Value As DateTime)
            MyBase.SetDateTime(ColumnNames.DateDeleted, Value)
        End Set
    End Property

    Public Overridable Property DeletedBy As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.DeletedBy)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.DeletedBy, Value)
        End Set
    End Property

    Public Overridable Property ProductId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.ProductId)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.ProductId, Value)
        End Set
    End Property

    ''' <summary>
    ''' String column sent as NVarChar of size 25; s_ProductModel turns null into an empty string
    ''' and back.
    ''' </summary>
    Public Overridable Property ProductModel As String
        Get
            Return MyBase.GetString(ColumnNames.ProductModel)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.ProductModel, Value)
        End Set
    End Property

    Public Overridable Property BidItemId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidItemId)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.BidItemId, Value)
        End Set
    End Property

    Public Overridable Property BidId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidId)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.BidId, Value)
        End Set
    End Property

    Public Overridable Property BidNumber As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidNumber)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.BidNumber, Value)
        End Set
    End Property

    Public Overridable Property BidName As String
        Get
            Return MyBase.GetString(ColumnNames.BidName)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.BidName, Value)
        End Set
    End Property

    Public Overridable Property MfgNumber As String
        Get
            Return MyBase.GetString(ColumnNames.MfgNumber)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.MfgNumber, Value)
        End Set
    End Property

    Public Overridable Property MfgName As String
        Get
            Return MyBase.GetString(ColumnNames.MfgName)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.MfgName, Value)
        End Set
    End Property

    Public Overridable Property Description As String
        Get
            Return MyBase.GetString(ColumnNames.Description)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.Description, Value)
        End Set
    End Property

    Public Overridable Property Notes As String
        Get
            Return MyBase.GetString(ColumnNames.Notes)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.Notes, Value)
        End Set
    End Property

    ''' <summary>
    ''' Double property over a Float column; ReceivedQty and BackOrderQty follow the same pairing.
    ''' </summary>
    Public Overridable Property Quantity As Double
        Get
            Return MyBase.GetDouble(ColumnNames.Quantity)
        End Get
        Set(Value As Double)
            MyBase.SetDouble(ColumnNames.Quantity, Value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal property over a Money column; TotalCost has the same pairing.
    ''' </summary>
    Public Overridable Property UnitCost As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.UnitCost)
        End Get
        Set(Value As Decimal)
            MyBase.SetDecimal(ColumnNames.UnitCost, Value)
        End Set
    End Property

    Public Overridable Property UnitType As String
        Get
            Return MyBase.GetString(ColumnNames.UnitType)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.UnitType, Value)
        End Set
    End Property

    Public Overridable Property TotalCost As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.TotalCost)
        End Get
        Set(Value As Decimal)
            MyBase.SetDecimal(ColumnNames.TotalCost, Value)
        End Set
    End Property

    Public Overridable Property TrackingNumber As String
        Get
            Return MyBase.GetString(ColumnNames.TrackingNumber)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.TrackingNumber, Value)
        End Set
    End Property

    Public Overridable Property IsReceived As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsReceived)
        End Get
        Set(Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsReceived, Value)
        End Set
    End Property

    Public Overridable Property ReceivedQty As Double
        Get
            Return MyBase.GetDouble(ColumnNames.ReceivedQty)
        End Get
        Set(Value As Double)
            MyBase.SetDouble(ColumnNames.ReceivedQty, Value)
        End Set
    End Property

    Public Overridable Property BackOrderQty As Double
        Get
            Return MyBase.GetDouble(ColumnNames.BackOrderQty)
        End Get
        Set(Value As Double)
            MyBase.SetDouble(ColumnNames.BackOrderQty, Value)
        End Set
    End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Text form of ID: empty when the column is null, otherwise the base class's string form
		''' of the integer, and setting it to an empty string makes the column null.
		''' </summary>
		Public Overridable Property s_ID As String
			Get
				' Checking IsColumnNull first gives String.Empty for null instead of calling the
				' typed getter.
				If Me.IsColumnNull(ColumnNames.ID) Then
					Return String.Empty
				Else
					' Reached only when the column holds a value, so the base conversion never
					' sees a null here.
					Return MyBase.GetIntegerAsString(ColumnNames.ID)
				End If
			End Get
			Set(Value As String)
				' In Visual Basic, comparing strings with = treats Nothing as equal to an empty
				' string, so assigning either one clears the column.
				If String.Empty = value Then
					' Clears the column instead of storing a value; reading s_ID afterwards
					' returns String.Empty.
					MyBase.SetColumnNull(ColumnNames.ID)
				Else
					' The text goes through SetIntegerAsString and its result is assigned through
					' the overridable ID property rather than stored directly, so a derived
					' override of ID also handles values set as text.
					Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsDeleted As String
			Get
				If Me.IsColumnNull(ColumnNames.IsDeleted) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.IsDeleted)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.IsDeleted)
				Else
					Me.IsDeleted = MyBase.SetBooleanAsString(ColumnNames.IsDeleted, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_POHeaderID As String
			Get
				If Me.IsColumnNull(ColumnNames.POHeaderID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.POHeaderID)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.POHeaderID)
				Else
					Me.POHeaderID = MyBase.SetIntegerAsString(ColumnNames.POHeaderID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_POStatusID As String
			Get
				If Me.IsColumnNull(ColumnNames.POStatusID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.POStatusID)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.POStatusID)
				Else
					Me.POStatusID = MyBase.SetIntegerAsString(ColumnNames.POStatusID, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null handling as s_ID, with the base class's date conversions in both directions.
		''' </summary>
		Public Overridable Property s_DateAdded As String
			Get
				If Me.IsColumnNull(ColumnNames.DateAdded) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DateAdded)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.DateAdded)
				Else
					Me.DateAdded = MyBase.SetDateTimeAsString(ColumnNames.DateAdded, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_AddedBy As String
			Get
				If Me.IsColumnNull(ColumnNames.AddedBy) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.AddedBy)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.AddedBy)
				Else
					Me.AddedBy = MyBase.SetIntegerAsString(ColumnNames.AddedBy, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_DateModified As String
			Get
				If Me.IsColumnNull(ColumnNames.DateModified) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DateModified)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.DateModified)
				Else
					Me.DateModified = MyBase.SetDateTimeAsString(ColumnNames.DateModified, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ModifiedBy As String
			Get
				If Me.IsColumnNull(ColumnNames.ModifiedBy) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ModifiedBy)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.ModifiedBy)
				Else
					Me.ModifiedBy = MyBase.SetIntegerAsString(ColumnNames.ModifiedBy, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_DateDeleted As String
			Get
				If Me.IsColumnNull(ColumnNames.DateDeleted) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DateDeleted)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.DateDeleted)
				Else
					Me.DateDeleted = MyBase.SetDateTimeAsString(ColumnNames.DateDeleted, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_DeletedBy As String
			Get
				If Me.IsColumnNull(ColumnNames.DeletedBy) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.DeletedBy)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.DeletedBy)
				Else
					Me.DeletedBy = MyBase.SetIntegerAsString(ColumnNames.DeletedBy, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ProductId As String
			Get
				If Me.IsColumnNull(ColumnNames.ProductId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ProductId)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.ProductId)
				Else
					Me.ProductId = MyBase.SetIntegerAsString(ColumnNames.ProductId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For string columns an empty string cannot be stored through this property:
		''' s_ProductModel = "" makes the column null, and reading it back gives "" again, so empty
		''' and null look the same from here.
		''' </summary>
		Public Overridable Property s_ProductModel As String
			Get
				If Me.IsColumnNull(ColumnNames.ProductModel) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ProductModel)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.ProductModel)
				Else
					' Assigned through the overridable ProductModel property, as the other text
					' setters do with their typed properties.
					Me.ProductModel = MyBase.SetStringAsString(ColumnNames.ProductModel, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BidItemId As String
			Get
				If Me.IsColumnNull(ColumnNames.BidItemId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidItemId)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.BidItemId)
				Else
					Me.BidItemId = MyBase.SetIntegerAsString(ColumnNames.BidItemId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BidId As String
			Get
				If Me.IsColumnNull(ColumnNames.BidId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidId)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.BidId)
				Else
					Me.BidId = MyBase.SetIntegerAsString(ColumnNames.BidId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BidNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.BidNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidNumber)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.BidNumber)
				Else
					Me.BidNumber = MyBase.SetIntegerAsString(ColumnNames.BidNumber, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BidName As String
			Get
				If Me.IsColumnNull(ColumnNames.BidName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.BidName)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.BidName)
				Else
					Me.BidName = MyBase.SetStringAsString(ColumnNames.BidName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MfgNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.MfgNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MfgNumber)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.MfgNumber)
				Else
					Me.MfgNumber = MyBase.SetStringAsString(ColumnNames.MfgNumber, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MfgName As String
			Get
				If Me.IsColumnNull(ColumnNames.MfgName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MfgName)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.MfgName)
				Else
					Me.MfgName = MyBase.SetStringAsString(ColumnNames.MfgName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Notes As String
			Get
				If Me.IsColumnNull(ColumnNames.Notes) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Notes)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.Notes)
				Else
					Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Double column as text; setting "" makes Quantity null, and reading it afterwards gives
		''' "".
		''' </summary>
		Public Overridable Property s_Quantity As String
			Get
				If Me.IsColumnNull(ColumnNames.Quantity) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.Quantity)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.Quantity)
				Else
					Me.Quantity = MyBase.SetDoubleAsString(ColumnNames.Quantity, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Decimal column as text, using the base class's decimal conversions both ways.
		''' </summary>
		Public Overridable Property s_UnitCost As String
			Get
				If Me.IsColumnNull(ColumnNames.UnitCost) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.UnitCost)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.UnitCost)
				Else
					Me.UnitCost = MyBase.SetDecimalAsString(ColumnNames.UnitCost, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The two-character UnitType column as text; as with the other string columns, an empty
		''' value becomes null.
		''' </summary>
		Public Overridable Property s_UnitType As String
			Get
				If Me.IsColumnNull(ColumnNames.UnitType) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UnitType)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.UnitType)
				Else
					Me.UnitType = MyBase.SetStringAsString(ColumnNames.UnitType, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TotalCost As String
			Get
				If Me.IsColumnNull(ColumnNames.TotalCost) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TotalCost)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.TotalCost)
				Else
					Me.TotalCost = MyBase.SetDecimalAsString(ColumnNames.TotalCost, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TrackingNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.TrackingNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TrackingNumber)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.TrackingNumber)
				Else
					Me.TrackingNumber = MyBase.SetStringAsString(ColumnNames.TrackingNumber, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Boolean column as text: empty for null, otherwise the base class's string form of the
		''' Boolean.
		''' </summary>
		Public Overridable Property s_IsReceived As String
			Get
				If Me.IsColumnNull(ColumnNames.IsReceived) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.IsReceived)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.IsReceived)
				Else
					Me.IsReceived = MyBase.SetBooleanAsString(ColumnNames.IsReceived, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ReceivedQty As String
			Get
				If Me.IsColumnNull(ColumnNames.ReceivedQty) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.ReceivedQty)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.ReceivedQty)
				Else
					Me.ReceivedQty = MyBase.SetDoubleAsString(ColumnNames.ReceivedQty, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BackOrderQty As String
			Get
				If Me.IsColumnNull(ColumnNames.BackOrderQty) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.BackOrderQty)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.BackOrderQty)
				Else
					' Last text setter; like all the others it writes through its typed property,
					' here BackOrderQty.
					Me.BackOrderQty = MyBase.SetDoubleAsString(ColumnNames.BackOrderQty, Value)
				End If
			End Set
		End Property


	#End Region  	
	
End Class
End Namespace
