' Maps rows of the TaxValue source onto a dOOdads SqlClientEntity, with five columns: TaxValueId,
' Percentage, TaxId, TaxCategoryId and TaxRegionId. Loading runs stored procedures through
' LoadFromSql, and the procedure names carry the SchemaStoredProcedure prefix. Saving goes through
' the overridden insert, update and delete command factories, whose parameters are bound to
' columns so that each row's current values reach the procedures. The Where and Aggregate builders
' are created lazily and register their parameters on the entity's Query. FlushData discards both
' builders, so the next access starts with empty caches.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' Declared MustInherit, so it is used through a derived class that can add behaviour on top of
''' these column mappings.
''' </summary>
Public MustInherit Class _TaxValue
    Inherits SqlClientEntity

	''' <summary>
	''' Both the query source and the mapping name are set to the same table name, so dynamic
	''' queries and column mapping refer to one source.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "TaxValue"
		Me.MappingName = "TaxValue"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Keeps at most one cached WhereParameter per column. TearOff underneath creates and registers
    ''' a new parameter on every read.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first use and reused for the life of this clause.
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
		''' Every getter builds a new equality WhereParameter and adds it to the entity's Query
		''' straight away, so reading the same property twice adds two conditions. This lets a
		''' caller filter one column more than once, which the cached properties of the outer clause
		''' cannot do.
		''' </summary>
		Public class TearOffWhereParameter

    
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause		
			End Sub
    
	
			Public ReadOnly Property TaxValueId() As WhereParameter
				Get
					' Parameters.TaxValueId returns a new SqlParameter on each read, so this where
					' parameter gets its own instance.
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.TaxValueId, Parameters.TaxValueId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property Percentage() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.Percentage, Parameters.Percentage, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property TaxId() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.TaxId, Parameters.TaxId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property TaxCategoryId() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.TaxCategoryId, Parameters.TaxCategoryId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property TaxRegionId() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.TaxRegionId, Parameters.TaxRegionId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property


			''' <summary>
			''' Back reference that gives the getters access to the owning clause's entity and its
			''' Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read goes through TearOff, which adds the condition to the Query. Later reads
		''' return the same object and add nothing more, so setting its value twice still yields one
		''' condition.
		''' </summary>
		Public ReadOnly Property TaxValueId() As WhereParameter 
			Get
				If _TaxValueId_W Is Nothing Then
					_TaxValueId_W = TearOff.TaxValueId
				End If
				Return _TaxValueId_W
			End Get
		End Property

		Public ReadOnly Property Percentage() As WhereParameter 
			Get
				If _Percentage_W Is Nothing Then
					_Percentage_W = TearOff.Percentage
				End If
				Return _Percentage_W
			End Get
		End Property

		Public ReadOnly Property TaxId() As WhereParameter 
			Get
				If _TaxId_W Is Nothing Then
					_TaxId_W = TearOff.TaxId
				End If
				Return _TaxId_W
			End Get
		End Property

		Public ReadOnly Property TaxCategoryId() As WhereParameter 
			Get
				If _TaxCategoryId_W Is Nothing Then
					_TaxCategoryId_W = TearOff.TaxCategoryId
				End If
				Return _TaxCategoryId_W
			End Get
		End Property

		Public ReadOnly Property TaxRegionId() As WhereParameter 
			Get
				If _TaxRegionId_W Is Nothing Then
					_TaxRegionId_W = TearOff.TaxRegionId
				End If
				Return _TaxRegionId_W
			End Get
		End Property

		''' <summary>
		''' Nothing means this column has no condition registered in the current query.
		''' </summary>
		Private _TaxValueId_W As WhereParameter = Nothing
		Private _Percentage_W As WhereParameter = Nothing
		Private _TaxId_W As WhereParameter = Nothing
		Private _TaxCategoryId_W As WhereParameter = Nothing
		Private _TaxRegionId_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the caches and flushes the Query's where parameters together. If only the caches
		''' were cleared, the old conditions would stay in the Query with no way to reach them. If
		''' only the Query were flushed, the cached parameters would no longer take part in it.
		''' </summary>
		Public Sub WhereClauseReset()

		_TaxValueId_W = Nothing
		_Percentage_W = Nothing
		_TaxId_W = Nothing
		_TaxCategoryId_W = Nothing
		_TaxRegionId_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Bound to this entity on first access. It lives until FlushData sets the field back to
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = new WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property
	
    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregates: parameters are added with AddAggregateParameter and
    ''' carry no comparison operand.
    ''' </summary>
    Public class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created once per AggregateClause and then reused.
        ''' </summary>
        Public ReadOnly Property TearOff() As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffAggregateParameter(Me)
                End If
                Return _tearOff
            End Get
        End Property

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each getter adds a new AggregateParameter for its column on every read. Use it to
		''' aggregate one column more than once.
		''' </summary>
		Public class TearOffAggregateParameter

    
			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause		
			End Sub
		
	
		Public ReadOnly Property TaxValueId() As AggregateParameter
			Get
				' Pairs the column name with a new @TaxValueId SqlParameter.
				Dim aggParam As AggregateParameter = New AggregateParameter(ColumnNames.TaxValueId, Parameters.TaxValueId)
				Me._clause._entity.Query.AddAggregateParameter(aggParam)
				Return aggParam
			End Get
		End Property

		Public ReadOnly Property Percentage() As AggregateParameter
			Get
				Dim aggParam As AggregateParameter = New AggregateParameter(ColumnNames.Percentage, Parameters.Percentage)
				Me._clause._entity.Query.AddAggregateParameter(aggParam)
				Return aggParam
			End Get
		End Property

		Public ReadOnly Property TaxId() As AggregateParameter
			Get
				Dim aggParam As AggregateParameter = New AggregateParameter(ColumnNames.TaxId, Parameters.TaxId)
				Me._clause._entity.Query.AddAggregateParameter(aggParam)
				Return aggParam
			End Get
		End Property

		Public ReadOnly Property TaxCategoryId() As AggregateParameter
			Get
				Dim aggParam As AggregateParameter = New AggregateParameter(ColumnNames.TaxCategoryId, Parameters.TaxCategoryId)
				Me._clause._entity.Query.AddAggregateParameter(aggParam)
				Return aggParam
			End Get
		End Property

		Public ReadOnly Property TaxRegionId() As AggregateParameter
			Get
				Dim aggParam As AggregateParameter = New AggregateParameter(ColumnNames.TaxRegionId, Parameters.TaxRegionId)
				Me._clause._entity.Query.AddAggregateParameter(aggParam)
				Return aggParam
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached like the where properties: only the first read registers an aggregate with the
		''' Query.
		''' </summary>
		Public ReadOnly Property TaxValueId() As AggregateParameter 
			Get
				If _TaxValueId_W Is Nothing Then
					_TaxValueId_W = TearOff.TaxValueId
				End If
				Return _TaxValueId_W
			End Get
		End Property

		Public ReadOnly Property Percentage() As AggregateParameter 
			Get
				If _Percentage_W Is Nothing Then
					_Percentage_W = TearOff.Percentage
				End If
				Return _Percentage_W
			End Get
		End Property

		Public ReadOnly Property TaxId() As AggregateParameter 
			Get
				If _TaxId_W Is Nothing Then
					_TaxId_W = TearOff.TaxId
				End If
				Return _TaxId_W
			End Get
		End Property

		Public ReadOnly Property TaxCategoryId() As AggregateParameter 
			Get
				If _TaxCategoryId_W Is Nothing Then
					_TaxCategoryId_W = TearOff.TaxCategoryId
				End If
				Return _TaxCategoryId_W
			End Get
		End Property

		Public ReadOnly Property TaxRegionId() As AggregateParameter 
			Get
				If _TaxRegionId_W Is Nothing Then
					_TaxRegionId_W = TearOff.TaxRegionId
				End If
				Return _TaxRegionId_W
			End Get
		End Property

		''' <summary>
		''' Nothing means no aggregate is registered yet for that column.
		''' </summary>
		Private _TaxValueId_W As AggregateParameter = Nothing
		Private _Percentage_W As AggregateParameter = Nothing
		Private _TaxId_W As AggregateParameter = Nothing
		Private _TaxCategoryId_W As AggregateParameter = Nothing
		Private _TaxRegionId_W As AggregateParameter = Nothing

		''' <summary>
		''' Drops the cached aggregates and flushes them from the Query in the same step, so the
		''' caches and the Query stay in agreement.
		''' </summary>
		Public Sub AggregateClauseReset()

		_TaxValueId_W = Nothing
		_Percentage_W = Nothing
		_TaxId_W = Nothing
		_TaxCategoryId_W = Nothing
		_TaxRegionId_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    ''' <summary>
    ''' Created lazily for this entity and discarded by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = new AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property

    Private _aggregateClause As AggregateClause = Nothing
#End Region	
	
	''' <summary>
	''' Only delegates to the base class. This override is the place to set default column values on
	''' a new row.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Setting both clause fields to Nothing before the base flush means the next Where or
	''' Aggregate access builds a fresh clause with empty caches.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Passes a Nothing parameter list, so the procedure is called with no arguments. The result is
	''' whatever LoadFromSql returns.
	''' </summary>
	Public Function LoadAll() As Boolean
		
    	Dim paramList As ListDictionary = Nothing
    	

    	
	    ' The schema prefix goes inside the brackets, so the whole procedure name is quoted as one
	    ' identifier.
	    Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxValueLoadAll]", paramList, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal TaxValueId As Int32) As Boolean

		Dim paramList As ListDictionary = New ListDictionary()
		' The key of the list is a new SqlParameter named @TaxValueId, and the Int32 is its value.
		paramList.Add(_TaxValue.Parameters.TaxValueId, TaxValueId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxValueLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every read. An ADO.NET parameter can belong to
	''' only one SqlParameterCollection, so commands and where parameters must never share an
	''' instance.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property TaxValueId As SqlParameter
			Get
				' The size is given as 0 because Int is a fixed-size type.
				Return New SqlParameter("@TaxValueId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Percentage As SqlParameter
			Get
				' Float matches the Double that the Percentage property reads and writes.
				Return New SqlParameter("@Percentage", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TaxId As SqlParameter
			Get
				Return New SqlParameter("@TaxId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TaxCategoryId As SqlParameter
			Get
				Return New SqlParameter("@TaxCategoryId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property TaxRegionId As SqlParameter
			Get
				Return New SqlParameter("@TaxRegionId", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Database column names. Every property and command refers to columns through these constants.
	''' </summary>
	Public class ColumnNames
		
		Public Const TaxValueId As String = "TaxValueId"
		Public Const Percentage As String = "Percentage"
		Public Const TaxId As String = "TaxId"
		Public Const TaxCategoryId As String = "TaxCategoryId"
		Public Const TaxRegionId As String = "TaxRegionId"

		''' <summary>
		''' Builds the lookup table once, on first call, under a lock on the type. Every caller
		''' passes through the lock before reading, so the table is fully filled before any lookup.
		''' The column and property names are identical here, so "TaxId" maps to "TaxId", and an
		''' unknown name gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxValueId) = _TaxValue.PropertyNames.TaxValueId
				ht(Percentage) = _TaxValue.PropertyNames.Percentage
				ht(TaxId) = _TaxValue.PropertyNames.TaxId
				ht(TaxCategoryId) = _TaxValue.PropertyNames.TaxCategoryId
				ht(TaxRegionId) = _TaxValue.PropertyNames.TaxRegionId

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all threads. It is filled once and only read after that.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Names of the typed properties, here spelled the same as the columns.
	''' </summary>
	Public class PropertyNames
		
		Public Const TaxValueId As String = "TaxValueId"
		Public Const Percentage As String = "Percentage"
		Public Const TaxId As String = "TaxId"
		Public Const TaxCategoryId As String = "TaxCategoryId"
		Public Const TaxRegionId As String = "TaxRegionId"

		''' <summary>
		''' The reverse of ToPropertyName, with the same lazy fill under a lock. A name that is not
		''' in the table returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxValueId) = _TaxValue.ColumnNames.TaxValueId
				ht(Percentage) = _TaxValue.ColumnNames.Percentage
				ht(TaxId) = _TaxValue.ColumnNames.TaxId
				ht(TaxCategoryId) = _TaxValue.ColumnNames.TaxCategoryId
				ht(TaxRegionId) = _TaxValue.ColumnNames.TaxRegionId

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, each made by adding "s_" to the column's property name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const TaxValueId As String = "s_TaxValueId"
		Public Const Percentage As String = "s_Percentage"
		Public Const TaxId As String = "s_TaxId"
		Public Const TaxCategoryId As String = "s_TaxCategoryId"
		Public Const TaxRegionId As String = "s_TaxRegionId"

	End Class
	#End Region	
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes the value in the entity's current row through the base Int32 accessors.
		''' </summary>
		Public Overridable Property TaxValueId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.TaxValueId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.TaxValueId, Value)
			End Set
		End Property

		Public Overridable Property Percentage As Double
			Get
				Return MyBase.GetDouble(ColumnNames.Percentage)
			End Get
			Set
				MyBase.SetDouble(ColumnNames.Percentage, Value)
			End Set
		End Property

		Public Overridable Property TaxId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.TaxId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.TaxId, Value)
			End Set
		End Property

		Public Overridable Property TaxCategoryId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.TaxCategoryId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.TaxCategoryId, Value)
			End Set
		End Property

		Public Overridable Property TaxRegionId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.TaxRegionId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.TaxRegionId, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The string form of TaxValueId. A null column reads as an empty string, and assigning an
		''' empty string sets the column to null.
		''' </summary>
		Public Overridable Property s_TaxValueId As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxValueId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TaxValueId)
				End If
			End Get
			Set
				' For example, "42" is parsed by SetIntegerAsString and then assigned through the
				' typed TaxValueId property, so any override of that property also runs.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.TaxValueId)
				Else
					Me.TaxValueId = MyBase.SetIntegerAsString(ColumnNames.TaxValueId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Uses the Double string helpers, so values such as "7.5" go through SetDoubleAsString
		''' before being stored.
		''' </summary>
		Public Overridable Property s_Percentage As String
			Get
				If Me.IsColumnNull(ColumnNames.Percentage) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.Percentage)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Percentage)
				Else
					Me.Percentage = MyBase.SetDoubleAsString(ColumnNames.Percentage, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same null and empty-string rule as s_TaxValueId, for TaxId.
		''' </summary>
		Public Overridable Property s_TaxId As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TaxId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.TaxId)
				Else
					Me.TaxId = MyBase.SetIntegerAsString(ColumnNames.TaxId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same null and empty-string rule, for TaxCategoryId.
		''' </summary>
		Public Overridable Property s_TaxCategoryId As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxCategoryId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TaxCategoryId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.TaxCategoryId)
				Else
					Me.TaxCategoryId = MyBase.SetIntegerAsString(ColumnNames.TaxCategoryId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Follows the same null and empty-string rule, for TaxRegionId.
		''' </summary>
		Public Overridable Property s_TaxRegionId As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRegionId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TaxRegionId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.TaxRegionId)
				Else
					Me.TaxRegionId = MyBase.SetIntegerAsString(ColumnNames.TaxRegionId, value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Commands"
    
    ''' <summary>
    ''' Adds all five column-bound parameters through CreateParameters, then makes TaxValueId an
    ''' output parameter. This lets the insert procedure return the new key into the row's
    ''' TaxValueId column.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmdInsert As SqlCommand = New SqlCommand()
        cmdInsert.CommandType = CommandType.StoredProcedure
        cmdInsert.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxValueInsert]"    	

    	Me.CreateParameters(cmdInsert)

		' A new @TaxValueId parameter is created here only to get its name for looking up the one
		' already in the collection.
		cmdInsert.Parameters(Parameters.TaxValueId.ParameterName).Direction = ParameterDirection.Output

    	
	    Return cmdInsert

    End Function
 
	''' <summary>
	''' Sends all five current column values as input parameters to the update procedure.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

        Dim cmdUpdate As SqlCommand = New SqlCommand
        cmdUpdate.CommandType = CommandType.StoredProcedure
        cmdUpdate.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxValueUpdate]"        

    	Me.CreateParameters(cmdUpdate)
    	
	    Return cmdUpdate	

    End Function	
	
	''' <summary>
	''' Only the key is sent to the delete procedure. It is read from the row's Current version,
	''' like the other commands.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmdDelete As SqlCommand = new SqlCommand()
		cmdDelete.CommandType = CommandType.StoredProcedure
		cmdDelete.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxValueDelete]"
		Dim p As SqlParameter
		p = cmdDelete.Parameters.Add(Parameters.TaxValueId)
		p.SourceColumn = ColumnNames.TaxValueId
		p.SourceVersion = DataRowVersion.Current

		Return cmdDelete

	End Function	

	''' <summary>
	''' Adds one parameter per column, each bound by SourceColumn to the column of the same name
	''' with DataRowVersion.Current. The adapter therefore fills each parameter from the row being
	''' saved. SqlClient matches stored-procedure parameters by name, not by the order they are
	''' added.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TaxValueId)
		p.SourceColumn = ColumnNames.TaxValueId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Percentage)
		p.SourceColumn = ColumnNames.Percentage
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxId)
		p.SourceColumn = ColumnNames.TaxId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxCategoryId)
		p.SourceColumn = ColumnNames.TaxCategoryId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TaxRegionId)
		p.SourceColumn = ColumnNames.TaxRegionId
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	#End Region	
	

End Class
End Namespace
