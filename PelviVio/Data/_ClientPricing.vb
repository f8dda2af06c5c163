' Maps one row set of the ClientPricing table onto a dOOdads SqlClientEntity, with typed
' properties, string properties and stored-procedure commands. Callers load rows through the
' LoadAll, LoadByPrimaryKey or LoadByClientId procedures, then read and write fields through the
' typed or s_ properties, and the base class saves changes using the insert, update and delete
' commands built here. The Where and Aggregate clause objects are created lazily, one per entity,
' and each one adds its parameters to the entity's Query. FlushData discards both clause objects,
' so any cached clause parameters go with them. The class is MustInherit, so callers work through
' a concrete subclass.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' Holds no row data of its own: every property reads and writes through the base entity by column
''' name, and the nested classes supply those names and the SQL parameter shapes.
''' </summary>
Public MustInherit Class _ClientPricing
	Inherits SqlClientEntity

	''' <summary>
	''' QuerySource and MappingName are both set to the table name, so base-class queries and column
	''' mapping refer to the same ClientPricing source.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "ClientPricing"
		Me.MappingName = "ClientPricing"
	End Sub

	#Region "Where Clause"
	    ''' <summary>
	    ''' Builds filter conditions for the owning entity. Each column has two routes: the cached
	    ''' property on this class and the matching property on TearOff.
	    ''' </summary>
	    Public Class WhereClause

		''' <summary>
		''' The entity is stored so that every parameter made later can be added to that entity's
		''' Query.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Created on first access and then reused. The tear-off object itself holds no per-column
		''' state, so one shared instance is enough.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

        #Region "TearOff's"
		''' <summary>
		''' Every property here builds a new WhereParameter and adds it to the query on each access.
		''' Reading the same property twice therefore adds two conditions on one column, which the
		''' cached properties below cannot do.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ClientPricingId() As WhereParameter
				Get
					' The column name and a freshly built SqlParameter are paired, and the operand
					' defaults to Equal.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientPricingId, Parameters.ClientPricingId, WhereParameter.Operand.Equal)
					' Registration happens as a side effect of reading the property, so merely
					' touching a tear-off property changes the query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern as ClientPricingId, bound to the ClientId column and its Int parameter.
			''' </summary>
			Public ReadOnly Property ClientId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidDesign() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidDesign, Parameters.BidDesign, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' BidDesignCost is sent as a Money parameter, matching the Parameters definition
			''' further down.
			''' </summary>
			Public ReadOnly Property BidDesignCost() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidDesignCost, Parameters.BidDesignCost, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' TaxRate is compared as a VarChar(50) string, not as a number, because that is how
			''' Parameters declares it.
			''' </summary>
			Public ReadOnly Property TaxRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRate, Parameters.TaxRate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PriceLevelRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PriceLevelRate, Parameters.PriceLevelRate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxOption() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxOption, Parameters.TaxOption, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsTaxSellPrice() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsTaxSellPrice, Parameters.IsTaxSellPrice, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsRental() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsRental, Parameters.IsRental, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsPriceLevel() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsPriceLevel, Parameters.IsPriceLevel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsCostPriceLevel() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsCostPriceLevel, Parameters.IsCostPriceLevel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference used to reach the entity's Query through the outer clause's private
			''' _entity field.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Returns the same WhereParameter on every read after the first, so the condition is added
		''' to the query only once however often the property is read.
		''' </summary>
		Public ReadOnly Property ClientPricingId() As WhereParameter 
			Get
				' A Nothing field means either this property was never read or WhereClauseReset
				' cleared it. Either way, a new parameter is made through TearOff and registered.
				If _ClientPricingId_W Is Nothing Then
					_ClientPricingId_W = TearOff.ClientPricingId
				End If
				Return _ClientPricingId_W
			End Get
		End Property

		Public ReadOnly Property ClientId() As WhereParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
			End Get
		End Property

		Public ReadOnly Property BidDesign() As WhereParameter 
			Get
				If _BidDesign_W Is Nothing Then
					_BidDesign_W = TearOff.BidDesign
				End If
				Return _BidDesign_W
			End Get
		End Property

		Public ReadOnly Property BidDesignCost() As WhereParameter 
			Get
				If _BidDesignCost_W Is Nothing Then
					_BidDesignCost_W = TearOff.BidDesignCost
				End If
				Return _BidDesignCost_W
			End Get
		End Property

		Public ReadOnly Property TaxRate() As WhereParameter 
			Get
				If _TaxRate_W Is Nothing Then
					_TaxRate_W = TearOff.TaxRate
				End If
				Return _TaxRate_W
			End Get
		End Property

		Public ReadOnly Property PriceLevelRate() As WhereParameter 
			Get
				If _PriceLevelRate_W Is Nothing Then
					_PriceLevelRate_W = TearOff.PriceLevelRate
				End If
				Return _PriceLevelRate_W
			End Get
		End Property

		Public ReadOnly Property TaxOption() As WhereParameter 
			Get
				If _TaxOption_W Is Nothing Then
					_TaxOption_W = TearOff.TaxOption
				End If
				Return _TaxOption_W
			End Get
		End Property

		Public ReadOnly Property IsTaxSellPrice() As WhereParameter 
			Get
				If _IsTaxSellPrice_W Is Nothing Then
					_IsTaxSellPrice_W = TearOff.IsTaxSellPrice
				End If
				Return _IsTaxSellPrice_W
			End Get
		End Property

		Public ReadOnly Property IsRental() As WhereParameter 
			Get
				If _IsRental_W Is Nothing Then
					_IsRental_W = TearOff.IsRental
				End If
				Return _IsRental_W
			End Get
		End Property

		Public ReadOnly Property IsPriceLevel() As WhereParameter 
			Get
				If _IsPriceLevel_W Is Nothing Then
					_IsPriceLevel_W = TearOff.IsPriceLevel
				End If
				Return _IsPriceLevel_W
			End Get
		End Property

		Public ReadOnly Property IsCostPriceLevel() As WhereParameter 
			Get
				If _IsCostPriceLevel_W Is Nothing Then
					_IsCostPriceLevel_W = TearOff.IsCostPriceLevel
				End If
				Return _IsCostPriceLevel_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column. Each slot stays set until WhereClauseReset clears it or
		''' FlushData discards the whole clause.
		''' </summary>
		Private _ClientPricingId_W As WhereParameter = Nothing
		Private _ClientId_W As WhereParameter = Nothing
		Private _BidDesign_W As WhereParameter = Nothing
		Private _BidDesignCost_W As WhereParameter = Nothing
		Private _TaxRate_W As WhereParameter = Nothing
		Private _PriceLevelRate_W As WhereParameter = Nothing
		Private _TaxOption_W As WhereParameter = Nothing
		Private _IsTaxSellPrice_W As WhereParameter = Nothing
		Private _IsRental_W As WhereParameter = Nothing
		Private _IsPriceLevel_W As WhereParameter = Nothing
		Private _IsCostPriceLevel_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the caches and the query's where list together. If only the query were flushed, a
		''' cached property would hand back a parameter that is no longer in the query, and that
		''' condition would silently stop applying.
		''' </summary>
		Public Sub WhereClauseReset()

		_ClientPricingId_W = Nothing
		_ClientId_W = Nothing
		_BidDesign_W = Nothing
		_BidDesignCost_W = Nothing
		_TaxRate_W = Nothing
		_PriceLevelRate_W = Nothing
		_TaxOption_W = Nothing
		_IsTaxSellPrice_W = Nothing
		_IsRental_W = Nothing
		_IsPriceLevel_W = Nothing
		_IsCostPriceLevel_W = Nothing
				' The caches are cleared first and the query is flushed last. After the call, the
				' next read of any cached property builds and registers a fresh parameter.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The entity whose Query receives every parameter; the tear-off reaches it through its
		''' _clause reference.
		''' </summary>
		Private _entity As BusinessEntity
		''' <summary>
		''' Stays Nothing until TearOff is first read.
		''' </summary>
		Private _tearOff As TearOffWhereParameter
		End Class	

		''' <summary>
		''' Lazily creates one WhereClause per entity, so the caches live as long as this entity or
		''' until FlushData clears them.
		''' </summary>
		Public ReadOnly Property Where() As WhereClause
			Get
				If _whereClause Is Nothing Then
					_whereClause = New WhereClause(Me)
				End If
	
				Return _whereClause
			End Get
		End Property
	
		Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Mirrors WhereClause but builds AggregateParameter objects, which take no operand and are
	''' added with AddAggregateParameter.
	''' </summary>
	Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Created once on first access and reused afterwards, like the where tear-off.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Each property read makes and registers a new AggregateParameter, so repeated reads add
		''' repeated aggregates on the same column.
		''' </summary>
		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property ClientPricingId() As AggregateParameter
				Get
					' The local is named where, but it holds an aggregate parameter built from the
					' column name and a new SqlParameter.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientPricingId, Parameters.ClientPricingId)
					' The parameter goes into the query's aggregate list, not its where list.
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ClientId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidDesign() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidDesign, Parameters.BidDesign)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidDesignCost() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidDesignCost, Parameters.BidDesignCost)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRate, Parameters.TaxRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PriceLevelRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PriceLevelRate, Parameters.PriceLevelRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxOption() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxOption, Parameters.TaxOption)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsTaxSellPrice, Parameters.IsTaxSellPrice)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsRental() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsRental, Parameters.IsRental)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsPriceLevel() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsPriceLevel, Parameters.IsPriceLevel)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsCostPriceLevel() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsCostPriceLevel, Parameters.IsCostPriceLevel)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause As AggregateClause
		End Class
		#End Region

		''' <summary>
		''' Cached route: the first read registers one aggregate for the column and later reads
		''' return that same object without adding another.
		''' </summary>
		Public ReadOnly Property ClientPricingId() As AggregateParameter
			Get
				If _ClientPricingId_W Is Nothing Then
					_ClientPricingId_W = TearOff.ClientPricingId
				End If
				Return _ClientPricingId_W
			End Get
		End Property

		Public ReadOnly Property ClientId() As AggregateParameter
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
			End Get
		End Property

		Public ReadOnly Property BidDesign() As AggregateParameter
			Get
				If _BidDesign_W Is Nothing Then
					_BidDesign_W = TearOff.BidDesign
				End If
				Return _BidDesign_W
			End Get
		End Property

		Public ReadOnly Property BidDesignCost() As AggregateParameter
			Get
				If _BidDesignCost_W Is Nothing Then
					_BidDesignCost_W = TearOff.BidDesignCost
				End If
				Return _BidDesignCost_W
			End Get
		End Property

		Public ReadOnly Property TaxRate() As AggregateParameter
			Get
				If _TaxRate_W Is Nothing Then
					_TaxRate_W = TearOff.TaxRate
				End If
				Return _TaxRate_W
			End Get
		End Property

		Public ReadOnly Property PriceLevelRate() As AggregateParameter
			Get
				If _PriceLevelRate_W Is Nothing Then
					_PriceLevelRate_W = TearOff.PriceLevelRate
				End If
				Return _PriceLevelRate_W
			End Get
		End Property

		Public ReadOnly Property TaxOption() As AggregateParameter
			Get
				If _TaxOption_W Is Nothing Then
					_TaxOption_W = TearOff.TaxOption
				End If
				Return _TaxOption_W
			End Get
		End Property

		Public ReadOnly Property IsTaxSellPrice() As AggregateParameter
			Get
				If _IsTaxSellPrice_W Is Nothing Then
					_IsTaxSellPrice_W = TearOff.IsTaxSellPrice
				End If
				Return _IsTaxSellPrice_W
			End Get
		End Property

		Public ReadOnly Property IsRental() As AggregateParameter
			Get
				If _IsRental_W Is Nothing Then
					_IsRental_W = TearOff.IsRental
				End If
				Return _IsRental_W
			End Get
		End Property

		Public ReadOnly Property IsPriceLevel() As AggregateParameter
			Get
				If _IsPriceLevel_W Is Nothing Then
					_IsPriceLevel_W = TearOff.IsPriceLevel
				End If
				Return _IsPriceLevel_W
			End Get
		End Property

		Public ReadOnly Property IsCostPriceLevel() As AggregateParameter
			Get
				If _IsCostPriceLevel_W Is Nothing Then
					_IsCostPriceLevel_W = TearOff.IsCostPriceLevel
				End If
				Return _IsCostPriceLevel_W
			End Get
		End Property

		''' <summary>
		''' Aggregate cache slots, separate from the where caches even though the field names match,
		''' because each clause class holds its own fields.
		''' </summary>
		Private _ClientPricingId_W As AggregateParameter = Nothing
		Private _ClientId_W As AggregateParameter = Nothing
		Private _BidDesign_W As AggregateParameter = Nothing
		Private _BidDesignCost_W As AggregateParameter = Nothing
		Private _TaxRate_W As AggregateParameter = Nothing
		Private _PriceLevelRate_W As AggregateParameter = Nothing
		Private _TaxOption_W As AggregateParameter = Nothing
		Private _IsTaxSellPrice_W As AggregateParameter = Nothing
		Private _IsRental_W As AggregateParameter = Nothing
		Private _IsPriceLevel_W As AggregateParameter = Nothing
		Private _IsCostPriceLevel_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears every aggregate cache and then flushes the query's aggregate list, keeping the
		''' two in step as WhereClauseReset does for filters.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientPricingId_W = Nothing
		_ClientId_W = Nothing
		_BidDesign_W = Nothing
		_BidDesignCost_W = Nothing
		_TaxRate_W = Nothing
		_PriceLevelRate_W = Nothing
		_TaxOption_W = Nothing
		_IsTaxSellPrice_W = Nothing
		_IsRental_W = Nothing
		_IsPriceLevel_W = Nothing
		_IsCostPriceLevel_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub

		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	End Class	

		''' <summary>
		''' One AggregateClause per entity, created on first read.
		''' </summary>
		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				If _aggregateClause Is Nothing Then
					_aggregateClause = New AggregateClause(Me)
				End If
	
				Return _aggregateClause
			End Get
		End Property
	
		Private _aggregateClause As AggregateClause = Nothing
#End Region	

	''' <summary>
	''' Adds nothing beyond the base behaviour; no column defaults are set here, so a new row starts
	''' with whatever the base class gives it.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Resets the clause objects along with the row data. Without this, the old clause objects
	''' would keep cached parameters from before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		' Dropping the reference also drops every cached where parameter; the next Where read
		' builds a new clause with empty caches.
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		' The base flush runs after the clause references are cleared.
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Loads every row through the LoadAll stored procedure and returns whatever LoadFromSql
	''' reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		' No parameters are passed to this procedure.
		Dim parameters As ListDictionary = Nothing
	
    
		' The procedure name is built from SchemaStoredProcedure and the fixed name, wrapped in a
		' single pair of square brackets.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientPricingLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	''' <summary>
	''' Loads rows through the primary-key procedure for one ClientPricingId value.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal ClientPricingId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The dictionary key is a new SqlParameter named @ClientPricingId, and the value is the id
		' passed in.
		parameters.Add(_ClientPricing.Parameters.ClientPricingId, ClientPricingId)

		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientPricingLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)
				
	End Function

	''' <summary>
	''' Loads rows through the LoadByClientId procedure, so the result can hold any number of
	''' pricing rows for one client.
	''' </summary>
	Public Overridable Function LoadByClientId(ByVal ClientId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' Key is a fresh @ClientId Int parameter; value is the caller's id.
		parameters.Add(_ClientPricing.Parameters.ClientId, ClientId)

		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientPricingLoadByClientId]", parameters, CommandType.StoredProcedure)
				
	End Function


    	
    ''' <summary>
    ''' The typed properties read and write the current row through the base entity by column name.
    ''' Their Overridable setters are also the path the s_ setters use.
    ''' </summary>
    Public Overridable Property ClientPricingId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.ClientPricingId)
        End Get
        Set
            MyBase.SetInteger(ColumnNames.ClientPricingId, value)
        End Set
    End Property

    	
    Public Overridable Property ClientId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.ClientId)
        End Get
        Set
            MyBase.SetInteger(ColumnNames.ClientId, value)
        End Set
    End Property

    	
    Public Overridable Property BidDesign As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.BidDesign)
        End Get
        Set
            MyBase.SetDecimal(ColumnNames.BidDesign, value)
        End Set
    End Property

    	
    Public Overridable Property BidDesignCost As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.BidDesignCost)
        End Get
        Set
            MyBase.SetDecimal(ColumnNames.BidDesignCost, value)
        End Set
    End Property

    	
    ''' <summary>
    ''' TaxRate is held as a string, not a number, and is limited to 50 characters by its
    ''' VarChar(50) parameter.
    ''' </summary>
    Public Overridable Property TaxRate As String
        Get
            Return MyBase.GetString(ColumnNames.TaxRate)
        End Get
        Set
            MyBase.SetString(ColumnNames.TaxRate, value)
        End Set
    End Property

    	
    Public Overridable Property PriceLevelRate As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.PriceLevelRate)
        End Get
        Set
            MyBase.SetDecimal(ColumnNames.PriceLevelRate, value)
        End Set
    End Property

    	
    ''' <summary>
    ''' The property is an Integer, but the column is sent as SmallInt, so saved values must fit
    ''' from -32768 to 32767.
    ''' </summary>
    Public Overridable Property TaxOption As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.TaxOption)
        End Get
        Set
            MyBase.SetInteger(ColumnNames.TaxOption, value)
        End Set
    End Property

    	
    ''' <summary>
    ''' The four Boolean flags map to Bit parameters.
    ''' </summary>
    Public Overridable Property IsTaxSellPrice As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsTaxSellPrice)
        End Get
        Set
            MyBase.SetBoolean(ColumnNames.IsTaxSellPrice, value)
        End Set
    End Property

    	
    Public Overridable Property IsRental As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsRental)
        End Get
        Set
            MyBase.SetBoolean(ColumnNames.IsRental, value)
        End Set
    End Property

    	
    Public Overridable Property IsPriceLevel As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsPriceLevel)
        End Get
        Set
            MyBase.SetBoolean(ColumnNames.IsPriceLevel, value)
        End Set
    End Property

    	
    Public Overridable Property IsCostPriceLevel As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsCostPriceLevel)
        End Get
        Set
            MyBase.SetBoolean(ColumnNames.IsCostPriceLevel, value)
        End Set
    End Property


	'**************************** String Properties 

	Public Overridable Property s_ClientPricingId As String
		Get
			' A database null reads as String.Empty, so an empty string here means the column is
			' null.
			If Me.IsColumnNull(ColumnNames.ClientPricingId) Then
				Return String.Empty
			Else
				' Formatting of a non-null value is left to the base class's GetIntegerAsString.
				Return MyBase.GetIntegerAsString(ColumnNames.ClientPricingId)
			End If
		End Get
		Set(ByVal Value As String)
			' In Visual Basic, a Nothing string compares equal to String.Empty, so both Nothing
			' and "" set the column to null.
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.ClientPricingId)
			Else
				' The text is converted by SetIntegerAsString, and the result is assigned through
				' the typed ClientPricingId setter, so any override of that property also runs.
				Me.ClientPricingId = MyBase.SetIntegerAsString(ColumnNames.ClientPricingId, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same null rule as s_ClientPricingId: "" or Nothing stores null, and null reads back as "".
	''' </summary>
	Public Overridable Property s_ClientId As String
		Get
			If Me.IsColumnNull(ColumnNames.ClientId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.ClientId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.ClientId)
			Else
				Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_BidDesign As String
		Get
			If Me.IsColumnNull(ColumnNames.BidDesign) Then
				Return String.Empty
			Else
				Return MyBase.GetDecimalAsString(ColumnNames.BidDesign)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.BidDesign)
			Else
				' For example, assigning "" sets BidDesign to null, and reading s_BidDesign
				' afterwards returns "". A non-empty value goes through SetDecimalAsString before
				' the typed setter.
				Me.BidDesign = MyBase.SetDecimalAsString(ColumnNames.BidDesign, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_BidDesignCost As String
		Get
			If Me.IsColumnNull(ColumnNames.BidDesignCost) Then
				Return String.Empty
			Else
				Return MyBase.GetDecimalAsString(ColumnNames.BidDesignCost)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.BidDesignCost)
			Else
				Me.BidDesignCost = MyBase.SetDecimalAsString(ColumnNames.BidDesignCost, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Even though TaxRate is already a string, an empty value cannot be stored through this
	''' property: "" becomes a database null.
	''' </summary>
	Public Overridable Property s_TaxRate As String
		Get
			If Me.IsColumnNull(ColumnNames.TaxRate) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.TaxRate)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.TaxRate)
			Else
				' Converted by SetStringAsString, then assigned through the typed TaxRate
				' property.
				Me.TaxRate = MyBase.SetStringAsString(ColumnNames.TaxRate, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_PriceLevelRate As String
		Get
			If Me.IsColumnNull(ColumnNames.PriceLevelRate) Then
				Return String.Empty
			Else
				Return MyBase.GetDecimalAsString(ColumnNames.PriceLevelRate)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.PriceLevelRate)
			Else
				Me.PriceLevelRate = MyBase.SetDecimalAsString(ColumnNames.PriceLevelRate, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Converted as an integer but saved as SmallInt, so the same -32768 to 32767 range applies.
	''' </summary>
	Public Overridable Property s_TaxOption As String
		Get
			If Me.IsColumnNull(ColumnNames.TaxOption) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.TaxOption)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.TaxOption)
			Else
				Me.TaxOption = MyBase.SetIntegerAsString(ColumnNames.TaxOption, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' The Boolean string properties rely on GetBooleanAsString and SetBooleanAsString for the text
	''' form; "" still means null.
	''' </summary>
	Public Overridable Property s_IsTaxSellPrice As String
		Get
			If Me.IsColumnNull(ColumnNames.IsTaxSellPrice) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsTaxSellPrice)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.IsTaxSellPrice)
			Else
				Me.IsTaxSellPrice = MyBase.SetBooleanAsString(ColumnNames.IsTaxSellPrice, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsRental As String
		Get
			If Me.IsColumnNull(ColumnNames.IsRental) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsRental)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.IsRental)
			Else
				Me.IsRental = MyBase.SetBooleanAsString(ColumnNames.IsRental, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsPriceLevel As String
		Get
			If Me.IsColumnNull(ColumnNames.IsPriceLevel) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsPriceLevel)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.IsPriceLevel)
			Else
				Me.IsPriceLevel = MyBase.SetBooleanAsString(ColumnNames.IsPriceLevel, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsCostPriceLevel As String
		Get
			If Me.IsColumnNull(ColumnNames.IsCostPriceLevel) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsCostPriceLevel)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.IsCostPriceLevel)
			Else
				Me.IsCostPriceLevel = MyBase.SetBooleanAsString(ColumnNames.IsCostPriceLevel, Value)
			End If
		End Set
	End Property


	''' <summary>
	''' Builds the insert procedure command with one parameter per column, each bound to its column
	''' so the values come from the row being saved.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientPricingInsert]" 
	
		' The shared helper adds all eleven parameters, so the insert and update procedures
		' receive the same parameter set.
		CreateParameters(cmd)
		
		' The id parameter is switched to Output after it is added, so the value the procedure
		' returns can flow back to the row through the parameter's SourceColumn binding.
		cmd.Parameters(Parameters.ClientPricingId.ParameterName).Direction = ParameterDirection.Output

		Return cmd		
	End Function
	
	''' <summary>
	''' Same parameter set as insert, but every parameter stays Input, including ClientPricingId.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientPricingUpdate]"
		' No parameter is changed after CreateParameters, so all eleven current column values are
		' sent.
		CreateParameters(cmd)
				
		Return cmd		
	End Function
	
	''' <summary>
	''' The delete procedure receives only the id, bound to the ClientPricingId column.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientPricingDelete]"
		Dim p As SqlParameter

		' A new SqlParameter comes from Parameters, so this command owns its own instance.
		p = cmd.Parameters.Add(Parameters.ClientPricingId)
		p.SourceColumn = ColumnNames.ClientPricingId
		' Takes the Current version of the id from the row.
		p.SourceVersion = DataRowVersion.Current

		Return cmd	
	End Function

	''' <summary>
	''' Adds one parameter per column in a fixed order, each tied to its source column and to the
	''' row's Current values.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)
		Dim p As SqlParameter
		' Each Parameters property returns a new object on every read. That matters because one
		' SqlParameter can belong to only one command's collection, so reusing an instance would
		' throw when a second command is built.
		p = cmd.Parameters.Add(Parameters.ClientPricingId)
		p.SourceColumn = ColumnNames.ClientPricingId
		' Current version means the row's present values are sent, not the values as they were
		' first loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidDesign)
		p.SourceColumn = ColumnNames.BidDesign
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidDesignCost)
		p.SourceColumn = ColumnNames.BidDesignCost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxRate)
		p.SourceColumn = ColumnNames.TaxRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PriceLevelRate)
		p.SourceColumn = ColumnNames.PriceLevelRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxOption)
		p.SourceColumn = ColumnNames.TaxOption
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsTaxSellPrice)
		p.SourceColumn = ColumnNames.IsTaxSellPrice
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsRental)
		p.SourceColumn = ColumnNames.IsRental
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsPriceLevel)
		p.SourceColumn = ColumnNames.IsPriceLevel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsCostPriceLevel)
		p.SourceColumn = ColumnNames.IsCostPriceLevel
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
#Region "Parameters"
	''' <summary>
	''' The single source of parameter names, SQL types and sizes, shared by the commands, the load
	''' methods and the clause builders.
	''' </summary>
	Protected class Parameters 
		
		''' <summary>
		''' Built fresh on every read so that each caller gets an unshared instance. A size of 0
		''' leaves the size to the fixed-length SQL type.
		''' </summary>
		Public Shared ReadOnly Property ClientPricingId As SqlParameter
			Get
				Return New SqlParameter("@ClientPricingId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property ClientId As SqlParameter
			Get
				Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BidDesign As SqlParameter
			Get
				' The decimal columns BidDesign, BidDesignCost and PriceLevelRate all go to the
				' database as Money.
				Return New SqlParameter("@BidDesign", SqlDbType.Money, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BidDesignCost As SqlParameter
			Get
				Return New SqlParameter("@BidDesignCost", SqlDbType.Money, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TaxRate As SqlParameter
			Get
				' The only sized parameter: 50 characters of VarChar.
				Return New SqlParameter("@TaxRate", SqlDbType.VarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property PriceLevelRate As SqlParameter
			Get
				Return New SqlParameter("@PriceLevelRate", SqlDbType.Money, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TaxOption As SqlParameter
			Get
				' SmallInt, narrower than the Integer property that feeds it.
				Return New SqlParameter("@TaxOption", SqlDbType.SmallInt, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsTaxSellPrice As SqlParameter
			Get
				Return New SqlParameter("@IsTaxSellPrice", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsRental As SqlParameter
			Get
				Return New SqlParameter("@IsRental", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsPriceLevel As SqlParameter
			Get
				Return New SqlParameter("@IsPriceLevel", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsCostPriceLevel As SqlParameter
			Get
				Return New SqlParameter("@IsCostPriceLevel", SqlDbType.Bit, 0)
			End Get
		End Property

	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Database column names, used as the keys for every base-class get and set, and for parameter
	''' SourceColumn bindings.
	''' </summary>
	Public class ColumnNames
		
		Public Const ClientPricingId As String = "ClientPricingId"
		Public Const ClientId As String = "ClientId"
		Public Const BidDesign As String = "BidDesign"
		Public Const BidDesignCost As String = "BidDesignCost"
		Public Const TaxRate As String = "TaxRate"
		Public Const PriceLevelRate As String = "PriceLevelRate"
		Public Const TaxOption As String = "TaxOption"
		Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
		Public Const IsRental As String = "IsRental"
		Public Const IsPriceLevel As String = "IsPriceLevel"
		Public Const IsCostPriceLevel As String = "IsCostPriceLevel"


		''' <summary>
		''' Maps a column name to its property name through a lazily built table. Every pair here is
		''' identical text, so a known name comes back unchanged.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock covers creation and filling of the table, so two threads cannot both build
			' it at once.
			SyncLock GetType(ColumnNames)
			' The table is filled only once; later calls skip straight to the lookup.
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(ClientPricingId) = _ClientPricing.PropertyNames.ClientPricingId
				ht(ClientId) = _ClientPricing.PropertyNames.ClientId
				ht(BidDesign) = _ClientPricing.PropertyNames.BidDesign
				ht(BidDesignCost) = _ClientPricing.PropertyNames.BidDesignCost
				ht(TaxRate) = _ClientPricing.PropertyNames.TaxRate
				ht(PriceLevelRate) = _ClientPricing.PropertyNames.PriceLevelRate
				ht(TaxOption) = _ClientPricing.PropertyNames.TaxOption
				ht(IsTaxSellPrice) = _ClientPricing.PropertyNames.IsTaxSellPrice
				ht(IsRental) = _ClientPricing.PropertyNames.IsRental
				ht(IsPriceLevel) = _ClientPricing.PropertyNames.IsPriceLevel
				ht(IsCostPriceLevel) = _ClientPricing.PropertyNames.IsCostPriceLevel

			End If
			End SyncLock
			' The lookup runs after the lock is released. An unknown column name is not in the
			' Hashtable, so the result is Nothing.
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Shared across all instances and built on first use.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
#End Region	
	
#Region "PropertyNames"
	''' <summary>
	''' Property names of the typed properties, the reverse side of the ColumnNames mapping.
	''' </summary>
	Public class PropertyNames
		
		Public Const ClientPricingId As String = "ClientPricingId"
		Public Const ClientId As String = "ClientId"
		Public Const BidDesign As String = "BidDesign"
		Public Const BidDesignCost As String = "BidDesignCost"
		Public Const TaxRate As String = "TaxRate"
		Public Const PriceLevelRate As String = "PriceLevelRate"
		Public Const TaxOption As String = "TaxOption"
		Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
		Public Const IsRental As String = "IsRental"
		Public Const IsPriceLevel As String = "IsPriceLevel"
		Public Const IsCostPriceLevel As String = "IsCostPriceLevel"


		''' <summary>
		''' Same lazy, locked construction as ToPropertyName, in the other direction. A name not in
		''' the table returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(ClientPricingId) = _ClientPricing.ColumnNames.ClientPricingId
				ht(ClientId) = _ClientPricing.ColumnNames.ClientId
				ht(BidDesign) = _ClientPricing.ColumnNames.BidDesign
				ht(BidDesignCost) = _ClientPricing.ColumnNames.BidDesignCost
				ht(TaxRate) = _ClientPricing.ColumnNames.TaxRate
				ht(PriceLevelRate) = _ClientPricing.ColumnNames.PriceLevelRate
				ht(TaxOption) = _ClientPricing.ColumnNames.TaxOption
				ht(IsTaxSellPrice) = _ClientPricing.ColumnNames.IsTaxSellPrice
				ht(IsRental) = _ClientPricing.ColumnNames.IsRental
				ht(IsPriceLevel) = _ClientPricing.ColumnNames.IsPriceLevel
				ht(IsCostPriceLevel) = _ClientPricing.ColumnNames.IsCostPriceLevel

			End If
			End SyncLock
			' Read outside the lock once the table exists.
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
#End Region	
	
#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, kept as constants so code can refer to them by name.
	''' These names carry no lookup table.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ClientPricingId As String = "s_ClientPricingId"
		Public Const ClientId As String = "s_ClientId"
		Public Const BidDesign As String = "s_BidDesign"
		Public Const BidDesignCost As String = "s_BidDesignCost"
		Public Const TaxRate As String = "s_TaxRate"
		Public Const PriceLevelRate As String = "s_PriceLevelRate"
		Public Const TaxOption As String = "s_TaxOption"
		Public Const IsTaxSellPrice As String = "s_IsTaxSellPrice"
		Public Const IsRental As String = "s_IsRental"
		Public Const IsPriceLevel As String = "s_IsPriceLevel"
		Public Const IsCostPriceLevel As String = "s_IsCostPriceLevel"

	End Class
#End Region		

End Class
End Namespace
