' Maps rows of the BidPacklist data source onto a strongly typed entity built on SqlClientEntity.
' It exposes ten columns both as typed properties and as string properties that turn empty text
' into database nulls. Reads go through stored procedures via LoadAll and LoadByPrimaryKey. For
' inserts, updates and deletes, the base class asks for SqlCommand objects through the
' Get...Command overrides, and CreateParameters binds each parameter to its column. The nested
' WhereClause and AggregateClause objects add parameters to the entity's shared Query object, and
' FlushData discards both so the next use starts with fresh clause objects.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so callers work with a derived class that inherits the column mapping,
''' command building and query clauses defined here and can add its own behaviour.
''' </summary>
Public MustInherit Class _BidPacklist
	Inherits SqlClientEntity

	''' <summary>
	''' Sets both the source queried and the mapping name to "BidPacklist". The stored procedure
	''' names below use the same root, placed after the prefix from SchemaStoredProcedure.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "BidPacklist"
		Me.MappingName = "BidPacklist"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds filter conditions for the entity's dynamic query. Each column property keeps one
    ''' cached WhereParameter per clause, so reading the same property twice refers to the same
    ''' condition and does not add a second one. Use TearOff when a column needs several conditions.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' Keeps the owning entity so every parameter created here can be registered on that
        ''' entity's Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

		''' <summary>
		''' Created on first access and then reused. Unlike the cached column properties, each
		''' property read on TearOff creates and registers a new parameter.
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
		''' Factory for where parameters. Every property read builds a fresh equality condition on
		''' one column and adds it to the entity's Query, so reading BidId twice here adds two BidId
		''' conditions, for example to express a range with two different operators.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Operand starts as Equal. Callers can change the operator and value on the returned
			''' object before the query runs, and the query sees the change because it holds the
			''' same instance.
			''' </summary>
			Public ReadOnly Property BidPacklistId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidPacklistId, Parameters.BidPacklistId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter, so merely reading the property
					' changes the query that will run.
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

			Public ReadOnly Property ProductModel() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductModel, Parameters.ProductModel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ShippedQty() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ShippedQty, Parameters.ShippedQty, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property PacklistId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PacklistId, Parameters.PacklistId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property PacklistLineId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PacklistLineId, Parameters.PacklistLineId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property ShippingNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ShippingNumber, Parameters.ShippingNumber, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back reference through which every property here reaches the entity's Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read creates and registers the condition through TearOff and caches it. Later
		''' reads return the cached object without adding anything, until WhereClauseReset clears
		''' the slot.
		''' </summary>
		Public ReadOnly Property BidPacklistId() As WhereParameter 
			Get
				If _BidPacklistId_W Is Nothing Then
					' Goes through TearOff so that creation and registration follow one path for
					' both access styles.
					_BidPacklistId_W = TearOff.BidPacklistId
				End If
				Return _BidPacklistId_W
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

		Public ReadOnly Property ProductModel() As WhereParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property ShippedQty() As WhereParameter 
			Get
				If _ShippedQty_W Is Nothing Then
					_ShippedQty_W = TearOff.ShippedQty
				End If
				Return _ShippedQty_W
			End Get
		End Property

		Public ReadOnly Property BackOrderQty() As WhereParameter 
			Get
				If _BackOrderQty_W Is Nothing Then
					_BackOrderQty_W = TearOff.BackOrderQty
				End If
				Return _BackOrderQty_W
			End Get
		End Property

		Public ReadOnly Property PacklistId() As WhereParameter 
			Get
				If _PacklistId_W Is Nothing Then
					_PacklistId_W = TearOff.PacklistId
				End If
				Return _PacklistId_W
			End Get
		End Property

		Public ReadOnly Property PacklistLineId() As WhereParameter 
			Get
				If _PacklistLineId_W Is Nothing Then
					_PacklistLineId_W = TearOff.PacklistLineId
				End If
				Return _PacklistLineId_W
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

		Public ReadOnly Property ShippingNumber() As WhereParameter 
			Get
				If _ShippingNumber_W Is Nothing Then
					_ShippingNumber_W = TearOff.ShippingNumber
				End If
				Return _ShippingNumber_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column. Nothing means no condition for that column has been added
		''' through these properties since the last reset or since the clause was created.
		''' </summary>
		Private _BidPacklistId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _BidNumber_W As WhereParameter = Nothing
		Private _ProductModel_W As WhereParameter = Nothing
		Private _ShippedQty_W As WhereParameter = Nothing
		Private _BackOrderQty_W As WhereParameter = Nothing
		Private _PacklistId_W As WhereParameter = Nothing
		Private _PacklistLineId_W As WhereParameter = Nothing
		Private _TrackingNumber_W As WhereParameter = Nothing
		Private _ShippingNumber_W As WhereParameter = Nothing

		''' <summary>
		''' Clears every cached slot and then empties the query's where list. Both steps are needed:
		''' clearing only the slots would leave the old conditions in the query, and flushing only
		''' the query would let the properties keep returning parameters the query no longer holds.
		''' </summary>
		Public Sub WhereClauseReset()

		_BidPacklistId_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_ProductModel_W = Nothing
		_ShippedQty_W = Nothing
		_BackOrderQty_W = Nothing
		_PacklistId_W = Nothing
		_PacklistLineId_W = Nothing
		_TrackingNumber_W = Nothing
		_ShippingNumber_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
        End Class

		''' <summary>
		''' Created on first use and bound to this entity. FlushData sets it back to Nothing, so a
		''' later call builds a new clause with empty cache slots.
		''' </summary>
		Public ReadOnly Property Where() As WhereClause
			Get
				If _whereClause Is Nothing Then
					_whereClause = New WhereClause(Me)
				End If
				Return _whereClause
			End Get
		End Property
	
		Private _whereClause as WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregate expressions. The column properties cache one
    ''' AggregateParameter each, while TearOff creates and registers a new one on every read.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffAggregateParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property
		
		''' <summary>
		''' The first read adds an aggregate on BidPacklistId to the query and caches it; later
		''' reads return the same object and add nothing.
		''' </summary>
		Public ReadOnly Property BidPacklistId() As AggregateParameter
			Get
				If _BidPacklistId_W Is Nothing Then
					_BidPacklistId_W = TearOff.BidPacklistId
				End If
				Return _BidPacklistId_W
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

		Public ReadOnly Property ProductModel() As AggregateParameter
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
			End Get
		End Property

		Public ReadOnly Property ShippedQty() As AggregateParameter
			Get
				If _ShippedQty_W Is Nothing Then
					_ShippedQty_W = TearOff.ShippedQty
				End If
				Return _ShippedQty_W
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

		Public ReadOnly Property PacklistId() As AggregateParameter
			Get
				If _PacklistId_W Is Nothing Then
					_PacklistId_W = TearOff.PacklistId
				End If
				Return _PacklistId_W
			End Get
		End Property

		Public ReadOnly Property PacklistLineId() As AggregateParameter
			Get
				If _PacklistLineId_W Is Nothing Then
					_PacklistLineId_W = TearOff.PacklistLineId
				End If
				Return _PacklistLineId_W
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

		Public ReadOnly Property ShippingNumber() As AggregateParameter
			Get
				If _ShippingNumber_W Is Nothing Then
					_ShippingNumber_W = TearOff.ShippingNumber
				End If
				Return _ShippingNumber_W
			End Get
		End Property

		''' <summary>
		''' Same caching rule as the where slots: Nothing means this column's aggregate has not been
		''' added through these properties since the last reset.
		''' </summary>
		Private _BidPacklistId_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _BidNumber_W As AggregateParameter = Nothing
		Private _ProductModel_W As AggregateParameter = Nothing
		Private _ShippedQty_W As AggregateParameter = Nothing
		Private _BackOrderQty_W As AggregateParameter = Nothing
		Private _PacklistId_W As AggregateParameter = Nothing
		Private _PacklistLineId_W As AggregateParameter = Nothing
		Private _TrackingNumber_W As AggregateParameter = Nothing
		Private _ShippingNumber_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets both the cached slots and the query's aggregate list, so the next property read
		''' adds a fresh parameter rather than returning one the query has already dropped.
		''' </summary>
		Public Sub AggregateClauseReset()

		_BidPacklistId_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_ProductModel_W = Nothing
		_ShippedQty_W = Nothing
		_BackOrderQty_W = Nothing
		_PacklistId_W = Nothing
		_PacklistLineId_W = Nothing
		_TrackingNumber_W = Nothing
		_ShippingNumber_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Factory for aggregate parameters. Each read adds another AggregateParameter for the
		''' column, so two reads of ShippedQty add two aggregates on that column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		Public ReadOnly Property BidPacklistId() As AggregateParameter
			Get
				' Only the column name and the parameter definition are passed here; no operand is
				' supplied, unlike the where parameters.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidPacklistId, Parameters.BidPacklistId)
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

		Public ReadOnly Property ProductModel() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductModel, Parameters.ProductModel)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ShippedQty() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ShippedQty, Parameters.ShippedQty)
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

		Public ReadOnly Property PacklistId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PacklistId, Parameters.PacklistId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PacklistLineId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PacklistLineId, Parameters.PacklistLineId)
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

		Public ReadOnly Property ShippingNumber() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ShippingNumber, Parameters.ShippingNumber)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter

    End Class

		''' <summary>
		''' Lazily creates the aggregate clause for this entity; FlushData drops it so the next
		''' access starts over.
		''' </summary>
		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				If _aggregateClause Is Nothing Then
					_aggregateClause = New AggregateClause(Me)
				End If
				Return _aggregateClause
			End Get
		End Property
	
		Private _aggregateClause as AggregateClause = Nothing
#End Region	

	''' <summary>
	''' Called by the base class when saving new rows. Builds a stored procedure call whose name is
	''' the schema prefix followed by proc_BidPacklistInsert, all inside brackets; for example, a
	''' prefix of "dbo." gives "[dbo.proc_BidPacklistInsert]".
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidPacklistInsert]" 
	
		' Adds all ten column parameters, each fed from the row's current values.
		CreateParameters(cmd)
    
		' Marks the key as output so that the value the procedure sets for BidPacklistId can flow
		' back into the row through the parameter's SourceColumn. The other nine parameters stay
		' as inputs.
		cmd.Parameters(Parameters.BidPacklistId.ParameterName).Direction = ParameterDirection.Output
		
		Return cmd
  
	End Function
	
	''' <summary>
	''' Uses the same parameter set as insert, but every parameter, the key included, stays an
	''' input, so the procedure receives the row's current key to locate the record.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidPacklistUpdate]" 
	
		CreateParameters(cmd)	
		
		Return cmd
  
	End Function
	
	''' <summary>
	''' Only the key is sent, bound to the row's current BidPacklistId value.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidPacklistDelete]" 
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.BidPacklistId)
		p.SourceColumn = ColumnNames.BidPacklistId
		p.SourceVersion = DataRowVersion.Current
  
		Return cmd
  
	End Function	
	
	''' <summary>
	''' Adds the ten column parameters in a fixed order, each linked to its column through
	''' SourceColumn and reading the Current row version. Each Parameters property returns a new
	''' SqlParameter, which matters because a single SqlParameter instance cannot belong to two
	''' commands' parameter collections at once.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.BidPacklistId)
		p.SourceColumn = ColumnNames.BidPacklistId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidNumber)
		p.SourceColumn = ColumnNames.BidNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ProductModel)
		p.SourceColumn = ColumnNames.ProductModel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShippedQty)
		p.SourceColumn = ColumnNames.ShippedQty
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BackOrderQty)
		p.SourceColumn = ColumnNames.BackOrderQty
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PacklistId)
		p.SourceColumn = ColumnNames.PacklistId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PacklistLineId)
		p.SourceColumn = ColumnNames.PacklistLineId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TrackingNumber)
		p.SourceColumn = ColumnNames.TrackingNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShippingNumber)
		p.SourceColumn = ColumnNames.ShippingNumber
		p.SourceVersion = DataRowVersion.Current

	End Sub
	
	''' <summary>
	''' Adds a new row purely through the base implementation; no column defaults are set here.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' Drops the cached where and aggregate clause objects before the base clears its data, so
	''' clause objects tied to the previous state are not reused.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
    ''' <summary>
    ''' Passes no parameters at all; the Boolean result comes straight from LoadFromSql.
    ''' </summary>
    Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
     
		' The schema prefix goes inside the brackets, just as in the insert, update and delete
		' commands.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidPacklistLoadAll]", parameters, CommandType.StoredProcedure)

    End Function

	''' <summary>
	''' Loads the record matching the given key through proc_BidPacklistLoadByPrimaryKey, and
	''' returns whatever LoadFromSql reports. It is Overridable, so a derived class can change how
	''' the lookup works.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal BidPacklistId As Integer) As Boolean
	
		Dim parameters As ListDictionary = New ListDictionary()
		' The dictionary key is a newly built SqlParameter definition for @BidPacklistId, and the
		' entry's value is the integer key to search for.
		parameters.Add(_BidPacklist.Parameters.BidPacklistId, BidPacklistId)
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidPacklistLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function
	
	#Region "Parameters"
	''' <summary>
	''' Describes each stored procedure parameter by name with an @ prefix, SQL type and size. Every
	''' property builds a new SqlParameter on each read, so no instance is ever shared between
	''' commands or dictionaries.
	''' </summary>
	Protected class Parameters
		
		Public Shared ReadOnly Property BidPacklistId As SqlParameter
			Get
				' Size 0 is given for the fixed-size Int and Float types; only the NVarChar
				' parameters carry a length.
				Return New SqlParameter("@BidPacklistId", SqlDbType.Int, 0)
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
		
		Public Shared ReadOnly Property ProductModel As SqlParameter
			Get
				' ProductModel is limited to 50 characters as a parameter.
				Return New SqlParameter("@ProductModel", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property ShippedQty As SqlParameter
			Get
				Return New SqlParameter("@ShippedQty", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property BackOrderQty As SqlParameter
			Get
				Return New SqlParameter("@BackOrderQty", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property PacklistId As SqlParameter
			Get
				Return New SqlParameter("@PacklistId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property PacklistLineId As SqlParameter
			Get
				Return New SqlParameter("@PacklistLineId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TrackingNumber As SqlParameter
			Get
				Return New SqlParameter("@TrackingNumber", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ShippingNumber As SqlParameter
			Get
				' ShippingNumber gets a far larger NVarChar size, 1073741823 characters, compared
				' with the 50 given to ProductModel.
				Return New SqlParameter("@ShippingNumber", SqlDbType.NVarChar, 1073741823)
			End Get
		End Property
		
	End Class
	#End Region	
	
	#Region "ColumnNames"
	''' <summary>
	''' Database column names. These are used for parameter SourceColumn values, for where and
	''' aggregate parameters, and as keys in the base class's Get and Set calls.
	''' </summary>
	Public class ColumnNames
		
		Public Const BidPacklistId As String = "BidPacklistId"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const ProductModel As String = "ProductModel"
		Public Const ShippedQty As String = "ShippedQty"
		Public Const BackOrderQty As String = "BackOrderQty"
		Public Const PacklistId As String = "PacklistId"
		Public Const PacklistLineId As String = "PacklistLineId"
		Public Const TrackingNumber As String = "TrackingNumber"
		Public Const ShippingNumber As String = "ShippingNumber"

		''' <summary>
		''' Translates a column name into its property name using a shared Hashtable, which is
		''' filled on the first call while holding a lock on the ColumnNames type. For example,
		''' "BidId" gives "BidId", because column and property names are identical for all ten
		''' columns here.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
			
					ht(BidPacklistId) = _BidPacklist.PropertyNames.BidPacklistId
					ht(BidId) = _BidPacklist.PropertyNames.BidId
					ht(BidNumber) = _BidPacklist.PropertyNames.BidNumber
					ht(ProductModel) = _BidPacklist.PropertyNames.ProductModel
					ht(ShippedQty) = _BidPacklist.PropertyNames.ShippedQty
					ht(BackOrderQty) = _BidPacklist.PropertyNames.BackOrderQty
					ht(PacklistId) = _BidPacklist.PropertyNames.PacklistId
					ht(PacklistLineId) = _BidPacklist.PropertyNames.PacklistLineId
					ht(TrackingNumber) = _BidPacklist.PropertyNames.TrackingNumber
					ht(ShippingNumber) = _BidPacklist.PropertyNames.ShippingNumber

			End If
			End SyncLock
			
			' Hashtable returns Nothing for a key it does not hold, so an unknown name such as
			' "Unknown" yields Nothing rather than an exception.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all callers; stays Nothing until the first ToPropertyName call fills it.
		''' </summary>
		Shared private ht As Hashtable = nothing		
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Names of the ten typed properties; ToColumnName maps each one back to its column.
	''' </summary>
	Public class PropertyNames
		
		Public Const BidPacklistId As String = "BidPacklistId"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const ProductModel As String = "ProductModel"
		Public Const ShippedQty As String = "ShippedQty"
		Public Const BackOrderQty As String = "BackOrderQty"
		Public Const PacklistId As String = "PacklistId"
		Public Const PacklistLineId As String = "PacklistLineId"
		Public Const TrackingNumber As String = "TrackingNumber"
		Public Const ShippingNumber As String = "ShippingNumber"

		''' <summary>
		''' Reverse of ColumnNames.ToPropertyName, with its own lazily filled table and its own
		''' lock. Unknown names return Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
			
					ht(BidPacklistId) = _BidPacklist.ColumnNames.BidPacklistId
					ht(BidId) = _BidPacklist.ColumnNames.BidId
					ht(BidNumber) = _BidPacklist.ColumnNames.BidNumber
					ht(ProductModel) = _BidPacklist.ColumnNames.ProductModel
					ht(ShippedQty) = _BidPacklist.ColumnNames.ShippedQty
					ht(BackOrderQty) = _BidPacklist.ColumnNames.BackOrderQty
					ht(PacklistId) = _BidPacklist.ColumnNames.PacklistId
					ht(PacklistLineId) = _BidPacklist.ColumnNames.PacklistLineId
					ht(TrackingNumber) = _BidPacklist.ColumnNames.TrackingNumber
					ht(ShippingNumber) = _BidPacklist.ColumnNames.ShippingNumber

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function

		''' <summary>
		''' Separate from the table in ColumnNames, so each direction is filled independently on its
		''' first call.
		''' </summary>
		Shared private ht As Hashtable = nothing		
		
	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, each formed by adding an "s_" prefix to the typed
	''' property's name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const BidPacklistId As String = "s_BidPacklistId"
		Public Const BidId As String = "s_BidId"
		Public Const BidNumber As String = "s_BidNumber"
		Public Const ProductModel As String = "s_ProductModel"
		Public Const ShippedQty As String = "s_ShippedQty"
		Public Const BackOrderQty As String = "s_BackOrderQty"
		Public Const PacklistId As String = "s_PacklistId"
		Public Const PacklistLineId As String = "s_PacklistLineId"
		Public Const TrackingNumber As String = "s_TrackingNumber"
		Public Const ShippingNumber As String = "s_ShippingNumber"

	End Class
	#End Region		
	
	#Region "Properties"  
		''' <summary>
		''' Typed accessors read and write the current row through the base class, keyed by column
		''' name. They are Overridable, and the string properties below write through these setters,
		''' so an override also applies to values assigned as text.
		''' </summary>
		Public Overridable Property BidPacklistId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidPacklistId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.BidPacklistId, Value)
			End Set
		End Property

		Public Overridable Property BidId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.BidId, Value)
			End Set
		End Property

		Public Overridable Property BidNumber As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidNumber)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.BidNumber, Value)
			End Set
		End Property

		''' <summary>
		''' A string-typed column; its parameter allows up to 50 characters.
		''' </summary>
		Public Overridable Property ProductModel As String
			Get
				Return MyBase.GetString(ColumnNames.ProductModel)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.ProductModel, Value)
			End Set
		End Property

		''' <summary>
		''' ShippedQty and BackOrderQty are Double, matching their Float parameters.
		''' </summary>
		Public Overridable Property ShippedQty As Double
			Get
				Return MyBase.GetDouble(ColumnNames.ShippedQty)
			End Get
			Set(ByVal Value As Double)
				MyBase.SetDouble(ColumnNames.ShippedQty, Value)
			End Set
		End Property

		Public Overridable Property BackOrderQty As Double
			Get
				Return MyBase.GetDouble(ColumnNames.BackOrderQty)
			End Get
			Set(ByVal Value As Double)
				MyBase.SetDouble(ColumnNames.BackOrderQty, Value)
			End Set
		End Property

		Public Overridable Property PacklistId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PacklistId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PacklistId, Value)
			End Set
		End Property

		Public Overridable Property PacklistLineId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PacklistLineId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PacklistLineId, Value)
			End Set
		End Property

		Public Overridable Property TrackingNumber As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.TrackingNumber)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.TrackingNumber, Value)
			End Set
		End Property

		Public Overridable Property ShippingNumber As String
			Get
				Return MyBase.GetString(ColumnNames.ShippingNumber)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.ShippingNumber, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Text view of BidPacklistId: a null column reads as String.Empty; otherwise the base
		''' class formats the integer as text.
		''' </summary>
		Public Overridable Property s_BidPacklistId As String
			Get
				If Me.IsColumnNull(ColumnNames.BidPacklistId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidPacklistId)
				End If
			End Get
			Set(ByVal Value As String)
				' Empty text stores a database null instead of being parsed. Any other text is
				' converted by SetIntegerAsString and then assigned through the typed property, so
				' an overridden BidPacklistId setter also runs.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BidPacklistId)
				Else
					Me.BidPacklistId = MyBase.SetIntegerAsString(ColumnNames.BidPacklistId, Value)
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
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BidId)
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
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BidNumber)
				Else
					Me.BidNumber = MyBase.SetIntegerAsString(ColumnNames.BidNumber, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The conversion here is string to string, but the empty-text rule still applies:
		''' assigning "" makes ProductModel null rather than storing an empty value.
		''' </summary>
		Public Overridable Property s_ProductModel As String
			Get
				If Me.IsColumnNull(ColumnNames.ProductModel) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ProductModel)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.ProductModel)
				Else
					Me.ProductModel = MyBase.SetStringAsString(ColumnNames.ProductModel, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For example, assigning "" sets ShippedQty to null, and reading it back gives "".
		''' Assigning any other text converts it with SetDoubleAsString and stores the result
		''' through the typed ShippedQty setter.
		''' </summary>
		Public Overridable Property s_ShippedQty As String
			Get
				If Me.IsColumnNull(ColumnNames.ShippedQty) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.ShippedQty)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.ShippedQty)
				Else
					Me.ShippedQty = MyBase.SetDoubleAsString(ColumnNames.ShippedQty, Value)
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
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BackOrderQty)
				Else
					Me.BackOrderQty = MyBase.SetDoubleAsString(ColumnNames.BackOrderQty, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null handling as the other integer columns: a null PacklistId reads as "", and
		''' assigning "" clears it to null.
		''' </summary>
		Public Overridable Property s_PacklistId As String
			Get
				If Me.IsColumnNull(ColumnNames.PacklistId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PacklistId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PacklistId)
				Else
					Me.PacklistId = MyBase.SetIntegerAsString(ColumnNames.PacklistId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_PacklistLineId As String
			Get
				If Me.IsColumnNull(ColumnNames.PacklistLineId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PacklistLineId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PacklistLineId)
				Else
					Me.PacklistLineId = MyBase.SetIntegerAsString(ColumnNames.PacklistLineId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' TrackingNumber is held as an Integer, so any non-empty text must pass through
		''' SetIntegerAsString before it is stored.
		''' </summary>
		Public Overridable Property s_TrackingNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.TrackingNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TrackingNumber)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.TrackingNumber)
				Else
					Me.TrackingNumber = MyBase.SetIntegerAsString(ColumnNames.TrackingNumber, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null rule as s_ProductModel: "" becomes a null ShippingNumber, and a null column
		''' reads back as "".
		''' </summary>
		Public Overridable Property s_ShippingNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.ShippingNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ShippingNumber)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.ShippingNumber)
				Else
					Me.ShippingNumber = MyBase.SetStringAsString(ColumnNames.ShippingNumber, Value)
				End If
			End Set
		End Property


	#End Region  	
	
End Class
End Namespace
