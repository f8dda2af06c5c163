' Maps the MfgNameMapping row set onto an entity built on SqlClientEntity. Typed properties read
' and write three columns, string properties wrap them with empty-string-as-null handling, and
' stored procedures named from SchemaStoredProcedure load, insert, update and delete rows. Query
' building goes through Where and Aggregate objects, which are created lazily per entity and whose
' column properties register parameters on the entity's Query. FlushData drops both objects so the
' next access starts fresh. Parameters, ColumnNames and PropertyNames supply the SQL parameter
' definitions and name maps shared by the commands and properties.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Public MustInherit Class _MfgNameMapping
	Inherits SqlClientEntity

	Public Sub New()
		' Both the query source and the mapping name are set to the same string, MfgNameMapping.
		Me.QuerySource = "MfgNameMapping"
		Me.MappingName = "MfgNameMapping"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()

	End Sub

	Public Overrides Sub FlushData()
		' The clause objects are dropped before the base flush, so Where and Aggregate build new
		' ones with empty caches on their next access.
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub


	#Region "Where Clause"

	''' <summary>
	''' Created on first use and reused afterwards, so every condition added through it between
	''' flushes goes to the same Query.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If Me._whereClause Is Nothing Then
				Me._whereClause = New WhereClause(Me)
			End If

			Return Me._whereClause
		End Get
	End Property

	Private _whereClause As WhereClause = Nothing

	#Region "WhereClause"
	''' <summary>
	''' Each column is exposed twice: the TearOff version adds a new equality parameter on every
	''' read, while the cached version below adds one only on the first read and then returns that
	''' same object.
	''' </summary>
	Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)

			Me._entity = entity
		End Sub

		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If Me._tearOff Is Nothing Then
					Me._tearOff = new TearOffWhereParameter(Me)
				End If

				Return Me._tearOff
			End Get
		End Property

		#Region "TearOff's"
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)

				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Every read builds a new WhereParameter with operand Equal and adds it to the
			''' entity's Query, so reading TearOff.MfgId twice adds two separate conditions on
			''' MfgId.
			''' </summary>
			Public ReadOnly Property MfgNameMappingId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MfgNameMappingId, Parameters.MfgNameMappingId, WhereParameter.Operand.Equal)
					' Reaches the enclosing clause's private _entity, which VB allows because this
					' class is nested inside WhereClause.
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

			Public ReadOnly Property MfgId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MfgId, Parameters.MfgId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read registers a parameter through TearOff and caches it; later reads return
		''' that object without adding another condition until WhereClauseReset clears the cache.
		''' </summary>
		Public ReadOnly Property MfgNameMappingId() As WhereParameter 
			Get
				If _MfgNameMappingId_W Is Nothing Then
					_MfgNameMappingId_W = TearOff.MfgNameMappingId
				End If
				Return _MfgNameMappingId_W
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

		Public ReadOnly Property MfgId() As WhereParameter 
			Get
				If _MfgId_W Is Nothing Then
					_MfgId_W = TearOff.MfgId
				End If
				Return _MfgId_W
			End Get
		End Property

		Private _MfgNameMappingId_W As WhereParameter = Nothing
		Private _MfgName_W As WhereParameter = Nothing
		Private _MfgId_W As WhereParameter = Nothing

		Public Sub WhereClauseReset()

			_MfgNameMappingId_W = Nothing
			_MfgName_W = Nothing
			_MfgId_W = Nothing
				' The cache and the query's where list must be cleared together: flushing alone
				' would leave these properties returning parameters no longer in the query, and
				' clearing alone would leave old conditions in place while the next read adds
				' another.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
	End Class	

	#End Region	

	#End Region	

	#Region "Aggregate Clause"
	''' <summary>
	''' Lazily created like Where, and likewise discarded by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If Me._aggregateClause Is Nothing Then
				Me._aggregateClause = New AggregateClause(Me)
			End If

			Return Me._aggregateClause
		End Get
	End Property

	Private _aggregateClause As AggregateClause = Nothing

	Public Class AggregateClause
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If Me._tearOff Is Nothing Then
					Me._tearOff = new TearOffAggregateParameter(Me)
				End If

				Return Me._tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
			''' <summary>
			''' Unlike the where tear-offs, no operand is given; each read still adds a new
			''' AggregateParameter to the Query.
			''' </summary>
			Public ReadOnly Property MfgNameMappingId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MfgNameMappingId, Parameters.MfgNameMappingId)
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

			Public ReadOnly Property MfgId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MfgId, Parameters.MfgId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached on first read as in WhereClause, so repeated reads refer to one aggregate
		''' parameter for the column.
		''' </summary>
		Public ReadOnly Property MfgNameMappingId() As AggregateParameter 
			Get
				If _MfgNameMappingId_W Is Nothing Then
					_MfgNameMappingId_W = TearOff.MfgNameMappingId
				End If
				Return _MfgNameMappingId_W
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

		Public ReadOnly Property MfgId() As AggregateParameter 
			Get
				If _MfgId_W Is Nothing Then
					_MfgId_W = TearOff.MfgId
				End If
				Return _MfgId_W
			End Get
		End Property

		Private _MfgNameMappingId_W As AggregateParameter = Nothing
		Private _MfgName_W As AggregateParameter = Nothing
		Private _MfgId_W As AggregateParameter = Nothing

		Public Sub AggregateClauseReset()

		_MfgNameMappingId_W = Nothing
		_MfgName_W = Nothing
		_MfgId_W = Nothing
			' Same pairing as WhereClauseReset, keeping the cached properties and the Query's
			' aggregate list in step.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	End Class	

	#End Region	

	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
	
		
		' No parameters are passed. The procedure name is the schema prefix followed by
		' proc_MfgNameMappingLoadAll, all inside one pair of square brackets, and the Boolean
		' comes straight from LoadFromSql.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_MfgNameMappingLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal MfgNameMappingId as Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The dictionary key is a freshly built SqlParameter for @MfgNameMappingId, and the value
		' is the key to look up.
		parameters.Add(_MfgNameMapping.Parameters.MfgNameMappingId,MfgNameMappingId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_MfgNameMappingLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every read. This matters because an SqlParameter
	''' can belong to only one parameter collection at a time, and the insert, update and delete
	''' commands each add their own copies.
	''' </summary>
	Protected class Parameters
		
		Public Shared ReadOnly Property MfgNameMappingId As SqlParameter
			Get
				Return New SqlParameter("@MfgNameMappingId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MfgName As SqlParameter
			Get
				Return New SqlParameter("@MfgName", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property MfgId As SqlParameter
			Get
				' MfgId is a string of up to 50 characters, not an integer, while MfgName allows
				' 100.
				Return New SqlParameter("@MfgId", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const MfgNameMappingId As String = "MfgNameMappingId"
		Public Const MfgName As String = "MfgName"
		Public Const MfgId As String = "MfgId"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The map is built once under a lock on the class type, and later lookups run outside
			' the lock. For these three columns the map is the identity, so MfgId maps to MfgId. A
			' name not in the map, including one differing only in case, returns Nothing.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(MfgNameMappingId) = _MfgNameMapping.PropertyNames.MfgNameMappingId
				ht(MfgName) = _MfgNameMapping.PropertyNames.MfgName
				ht(MfgId) = _MfgNameMapping.PropertyNames.MfgId
			
			End If
			End SyncLock
			
			Return CType(ht(columnName),String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
		
	End Class
	#End Region
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const MfgNameMappingId As String = "MfgNameMappingId"
		Public Const MfgName As String = "MfgName"
		Public Const MfgId As String = "MfgId"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Inverse of ColumnNames.ToPropertyName and built the same way; an unknown property
			' name gives Nothing.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(MfgNameMappingId) = _MfgNameMapping.ColumnNames.MfgNameMappingId
				ht(MfgName) = _MfgNameMapping.ColumnNames.MfgName
				ht(MfgId) = _MfgNameMapping.ColumnNames.MfgId
			
			End If
			End SyncLock
			
			Return CType(ht(propertyName),String)

		End Function

		Shared Private ht As Hashtable = Nothing		
		
	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, each being the property name with an s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const MfgNameMappingId As String = "s_MfgNameMappingId"
		Public Const MfgName As String = "s_MfgName"
		Public Const MfgId As String = "s_MfgId"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors store each value under its ColumnNames key through the base class
		''' getters and setters.
		''' </summary>
		Public Overridable Property MfgNameMappingId As Integer
			Get	
				Return MyBase.GetInteger(ColumnNames.MfgNameMappingId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.MfgNameMappingId, Value)
			End Set
		End Property

		Public Overridable Property MfgName As String
			Get	
				Return MyBase.GetString(ColumnNames.MfgName)
			End Get
			Set
				MyBase.SetString(ColumnNames.MfgName, Value)
			End Set
		End Property

		Public Overridable Property MfgId As String
			Get	
				Return MyBase.GetString(ColumnNames.MfgId)
			End Get
			Set
				MyBase.SetString(ColumnNames.MfgId, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		Public Overridable Property s_MfgNameMappingId As String
			Get
				' A null column reads as String.Empty, so callers can tell it apart from a stored
				' 0.
				If Me.IsColumnNull(ColumnNames.MfgNameMappingId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.MfgNameMappingId)
				End If
			End Get
			Set
				' In VB, comparing with String.Empty using = is also True for Nothing, so
				' assigning either "" or Nothing sets the column to null. Any other text, such as
				' "42", goes through SetIntegerAsString, and the result is stored through the
				' typed MfgNameMappingId property.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MfgNameMappingId)
				Else
					Me.MfgNameMappingId = MyBase.SetIntegerAsString(ColumnNames.MfgNameMappingId, Value)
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
			Set
				' Same null rule as s_MfgNameMappingId: an empty or Nothing value nulls MfgName
				' rather than storing an empty string.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MfgName)
				Else
					Me.MfgName = MyBase.SetStringAsString(ColumnNames.MfgName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MfgId As String
			Get
				If Me.IsColumnNull(ColumnNames.MfgId) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MfgId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MfgId)
				Else
					Me.MfgId = MyBase.SetStringAsString(ColumnNames.MfgId, Value)
				End If
			End Set
		End Property


	#End Region  	

	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_MfgNameMappingInsert]"

        Me.CreateParameters(cmd)

		Dim p As SqlParameter
		' CreateParameters must run first, or this lookup by the name @MfgNameMappingId finds
		' nothing. The key is switched to Output so the insert procedure supplies the new key
		' instead of receiving one, and its SourceColumn ties that output to the MfgNameMappingId
		' column.
		p = cmd.Parameters(Parameters.MfgNameMappingId.ParameterName)
		p.Direction = ParameterDirection.Output

		Return cmd
   
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_MfgNameMappingUpdate]"

        ' All three columns are sent as input parameters taken from the row's current values.
        Me.CreateParameters(cmd)

		Return cmd
    
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_MfgNameMappingDelete]"

		Dim p As SqlParameter
		' Only the key is sent, so the delete procedure identifies the row by MfgNameMappingId
		' alone.
		p = cmd.Parameters.Add(Parameters.MfgNameMappingId)
		p.SourceColumn = ColumnNames.MfgNameMappingId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Each parameter is bound to its column with the Current row version, so the values sent are
	''' the row's latest edits rather than the originally loaded ones.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.MfgNameMappingId)
		p.SourceColumn = ColumnNames.MfgNameMappingId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MfgName)
		p.SourceColumn = ColumnNames.MfgName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MfgId)
		p.SourceColumn = ColumnNames.MfgId
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
