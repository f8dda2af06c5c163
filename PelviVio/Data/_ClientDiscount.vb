' Provides a data-access entity for the ClientDiscount table, whose rows carry three integer
' columns: CustomerDiscountId as primary key, plus DiscountId and CustomerId. Rows are loaded
' through stored procedures and read or written through typed Integer properties or string twins
' that map an empty string to a database null. They are saved through insert, update and delete
' stored-procedure commands whose parameters are bound to row columns. The Where and Aggregate
' clause objects build filters and aggregates by registering parameters with the entity's Query
' object. FlushData drops both clause objects so that later access builds fresh ones.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
#End Region

Namespace Data
''' <summary>
''' Abstract base; callers work through a subclass, which may override the Overridable load methods
''' and properties.
''' </summary>
Public MustInherit Class _ClientDiscount
	Inherits SqlClientEntity

	Public Sub New()
		Me.QuerySource = "ClientDiscount"
		Me.MappingName = "ClientDiscount"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Filter builder tied to one entity; every parameter it hands out is already added to that
    ''' entity's Query, so callers only set values on it.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Each property read here creates and registers a new equality parameter, so reading
		''' TearOff.CustomerId twice adds two conditions on CustomerId, for example a lower and an
		''' upper bound.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property CustomerDiscountId() As WhereParameter
				Get
					' Binds the column name to a fresh SqlParameter from the Parameters class,
					' then adds it to the query before returning it.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CustomerDiscountId, Parameters.CustomerDiscountId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DiscountId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DiscountId, Parameters.DiscountId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CustomerId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CustomerId, Parameters.CustomerId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		
		''' <summary>
		''' Caches the first tear-off parameter, so repeated reads of Where.CustomerDiscountId
		''' return the same object and add only one condition to the query.
		''' </summary>
		Public ReadOnly Property CustomerDiscountId() As WhereParameter 
			Get
				If _CustomerDiscountId_W Is Nothing Then
					_CustomerDiscountId_W = TearOff.CustomerDiscountId
				End If
				Return _CustomerDiscountId_W
			End Get
		End Property

		Public ReadOnly Property DiscountId() As WhereParameter 
			Get
				If _DiscountId_W Is Nothing Then
					_DiscountId_W = TearOff.DiscountId
				End If
				Return _DiscountId_W
			End Get
		End Property

		Public ReadOnly Property CustomerId() As WhereParameter 
			Get
				If _CustomerId_W Is Nothing Then
					_CustomerId_W = TearOff.CustomerId
				End If
				Return _CustomerId_W
			End Get
		End Property

		Private _CustomerDiscountId_W As WhereParameter = Nothing
		Private _DiscountId_W As WhereParameter = Nothing
		Private _CustomerId_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and flushes them from the query together. Clearing only the
		''' cache would leave old conditions in the query, and flushing only the query would leave
		''' cached parameters that are no longer part of it.
		''' </summary>
		Public Sub WhereClauseReset()

			_CustomerDiscountId_W = Nothing
			_DiscountId_W = Nothing
			_CustomerId_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _tearOff As TearOffWhereParameter
		''' <summary>
		''' Built on first use and then reused for the life of this clause object.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

#End Region	

	End Class

	Private _whereClause As WhereClause = Nothing
	''' <summary>
	''' Created lazily and kept until FlushData sets it back to Nothing.
	''' </summary>
	Public ReadOnly Property Where As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = new WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregates: properties hand out AggregateParameter objects already
    ''' added to the entity's Query through AddAggregateParameter.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property CustomerDiscountId() As AggregateParameter 
			Get
				If _CustomerDiscountId_W Is Nothing Then
					_CustomerDiscountId_W = TearOff.CustomerDiscountId
				End If
				Return _CustomerDiscountId_W
			End Get
		End Property

		Public ReadOnly Property DiscountId() As AggregateParameter 
			Get
				If _DiscountId_W Is Nothing Then
					_DiscountId_W = TearOff.DiscountId
				End If
				Return _DiscountId_W
			End Get
		End Property

		Public ReadOnly Property CustomerId() As AggregateParameter 
			Get
				If _CustomerId_W Is Nothing Then
					_CustomerId_W = TearOff.CustomerId
				End If
				Return _CustomerId_W
			End Get
		End Property

		Private _CustomerDiscountId_W As AggregateParameter = Nothing
		Private _DiscountId_W As AggregateParameter = Nothing
		Private _CustomerId_W As AggregateParameter = Nothing

		''' <summary>
		''' Same pairing as WhereClauseReset: cached parameters are dropped and the query's
		''' aggregate list is flushed, so both stay in step.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CustomerDiscountId_W = Nothing
		_DiscountId_W = Nothing
		_CustomerId_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity

		Private _tearOff As TearOffAggregateParameter
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read creates and registers a new aggregate parameter, so one column can carry more
		''' than one aggregate.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property CustomerDiscountId() As AggregateParameter
				Get
					' Unlike the where tear-offs, no operand is given; only the column name and
					' its SqlParameter.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CustomerDiscountId, Parameters.CustomerDiscountId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DiscountId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DiscountId, Parameters.DiscountId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CustomerId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CustomerId, Parameters.CustomerId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
#End Region	

	End Class

	
	''' <summary>
	''' Lazily created and cached like Where; FlushData resets it to Nothing.
	''' </summary>
	Public ReadOnly Property Aggregate As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = new AggregateClause(Me)
			End If
			Return _aggregateClause
		End Get
	End Property

	Private _aggregateClause As AggregateClause = Nothing
#End Region	


	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	
	''' <summary>
	''' Drops both clause objects before the base flush, so no cached parameter outlives the data
	''' and query state the base clears.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Passes Nothing as the parameter list because the load-all procedure takes no arguments; the
	''' Boolean is whatever LoadFromSql reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
	
		
    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientDiscountLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal CustomerDiscountId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_ClientDiscount.Parameters.CustomerDiscountId, CustomerDiscountId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientDiscountLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every read, so commands built from it never
	''' share a parameter object. Size 0 is passed for the Int type.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property CustomerDiscountId As SqlParameter
			Get
				Return New SqlParameter("@CustomerDiscountId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property DiscountId As SqlParameter
			Get
				Return New SqlParameter("@DiscountId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CustomerId As SqlParameter
			Get
				Return New SqlParameter("@CustomerId", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
    ''' <summary>
    ''' Column names as stored in the table; the typed properties and command parameters use these
    ''' to address row data.
    ''' </summary>
    Public class ColumnNames
		
		Public Const CustomerDiscountId As String = "CustomerDiscountId"
		Public Const DiscountId As String = "DiscountId"
		Public Const CustomerId As String = "CustomerId"

		''' <summary>
		''' Builds the lookup table once under a lock on the type, then answers from it; a name not
		''' in the table yields Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(CustomerDiscountId) = _ClientDiscount.PropertyNames.CustomerDiscountId
				ht(DiscountId) = _ClientDiscount.PropertyNames.DiscountId
				ht(CustomerId) = _ClientDiscount.PropertyNames.CustomerId

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
    ''' <summary>
    ''' Property names with the reverse lookup of ColumnNames; here both names are spelled the same,
    ''' so each maps to an identical string.
    ''' </summary>
    Public class PropertyNames
		
		Public Const CustomerDiscountId As String = "CustomerDiscountId"
		Public Const DiscountId As String = "DiscountId"
		Public Const CustomerId As String = "CustomerId"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				 
				ht(CustomerDiscountId) = _ClientDiscount.ColumnNames.CustomerDiscountId 
				ht(DiscountId) = _ClientDiscount.ColumnNames.DiscountId 
				ht(CustomerId) = _ClientDiscount.ColumnNames.CustomerId 

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the string-typed twins, each the property name with an "s_" prefix.
    ''' </summary>
    Public class StringPropertyNames
		
		Public Const CustomerDiscountId As String = "s_CustomerDiscountId"
		Public Const DiscountId As String = "s_DiscountId"
		Public Const CustomerId As String = "s_CustomerId"

	End Class
	#End Region		

	#Region "Properties" 
		''' <summary>
		''' Typed access goes straight to the base getter; check IsColumnNull or use
		''' s_CustomerDiscountId when the column may be null.
		''' </summary>
		Public Overridable Property CustomerDiscountId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CustomerDiscountId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.CustomerDiscountId, Value)
			End Set
		End Property

		Public Overridable Property DiscountId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.DiscountId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.DiscountId, Value)
			End Set
		End Property

		Public Overridable Property CustomerId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CustomerId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.CustomerId, Value)
			End Set
		End Property


	#End Region  

	#Region "String Properties" 

		''' <summary>
		''' The getter returns String.Empty for a null column and otherwise the base's text form of
		''' the integer.
		''' </summary>
		Public Overridable Property s_CustomerDiscountId As String
			Get
				If Me.IsColumnNull(ColumnNames.CustomerDiscountId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CustomerDiscountId)
				End If
			End Get
			Set(ByVal Value As String)
				' An empty string stores a database null rather than a number, so setting "" and
				' reading back gives "".
				If Value = String.Empty Then
					Me.SetColumnNull(ColumnNames.CustomerDiscountId)
				Else
					' Non-empty text goes through SetIntegerAsString, and the integer it returns
					' is then stored through the typed property.
					Me.CustomerDiscountId = MyBase.SetIntegerAsString(ColumnNames.CustomerDiscountId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_DiscountId As String
			Get
				If Me.IsColumnNull(ColumnNames.DiscountId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.DiscountId)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = String.Empty Then
					Me.SetColumnNull(ColumnNames.DiscountId)
				Else
					Me.DiscountId = MyBase.SetIntegerAsString(ColumnNames.DiscountId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_CustomerId As String
			Get
				If Me.IsColumnNull(ColumnNames.CustomerId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CustomerId)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = String.Empty Then
					Me.SetColumnNull(ColumnNames.CustomerId)
				Else
					Me.CustomerId = MyBase.SetIntegerAsString(ColumnNames.CustomerId, Value)
				End If
			End Set
		End Property


	#End Region  	

	''' <summary>
	''' Sends all three columns, then turns the key parameter into an output, so the value the
	''' procedure writes back can be copied into the row's CustomerDiscountId column.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand	
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientDiscountInsert]" 

		Me.CreateParameters(cmd)
	
		Dim p As SqlParameter
		' Looks the parameter up by its name "@CustomerDiscountId", which must match the name
		' CreateParameters added.
		p = cmd.Parameters(Parameters.CustomerDiscountId.ParameterName)
		p.Direction = ParameterDirection.Output
	
		Return cmd
	
	End Function
	
		''' <summary>
		''' Sends every column as input, including the key, which the update procedure receives like
		''' the other values.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure    
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientDiscountUpdate]" 
		
		Me.CreateParameters(cmd)

		Return cmd  
		
	End Function
	
	''' <summary>
	''' Only the key is bound, since the delete procedure identifies the row by CustomerDiscountId
	''' alone.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand 
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientDiscountDelete]" 

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CustomerDiscountId)
		p.SourceColumn = ColumnNames.CustomerDiscountId
		p.SourceVersion = DataRowVersion.Current

	
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds one parameter per column, taking each value from the row's current version, so edits
	''' not yet accepted are what the procedures receive.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CustomerDiscountId)
		p.SourceColumn = ColumnNames.CustomerDiscountId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DiscountId)
		p.SourceColumn = ColumnNames.DiscountId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CustomerId)
		p.SourceColumn = ColumnNames.CustomerId
		p.SourceVersion = DataRowVersion.Current


	End Sub	

End Class
End Namespace
