' Maps the ClientAttribute table, a list of key/value text pairs that each belong to a client id,
' onto a dOOdads SqlClientEntity that loads and saves rows through stored procedures. Queries are
' built by reading properties on Where or Aggregate: each read creates a parameter for one column
' and registers it with the entity's Query. ColumnNames, PropertyNames and Parameters hold the
' names and SqlParameter factories that the loaders, the query builders and the command overrides
' all share. Key is limited to 100 NVarChar characters and Value is NText. The insert, update and
' delete overrides build stored-procedure commands whose parameters are bound to row columns
' through SourceColumn.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' MustInherit, so it is only used through a derived class.
''' </summary>
Public MustInherit Class _ClientAttribute
	Inherits SqlClientEntity

	Public Sub New()
		' Both names are set to the table name before any load or query can run.
		Me.QuerySource = "ClientAttribute"
		Me.MappingName = "ClientAttribute"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Keeps at most one cached WhereParameter per column, ClientAttributeId, ClientId, Key and
    ''' Value, so a column filters the query only after its property has been read.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(entity As BusinessEntity)
			Me._entity = entity
		End Sub

#Region "TearOff's"
		''' <summary>
		''' Every read here creates and registers a new Equal parameter, so one column can carry two
		''' conditions, for example two Key tests in the same query.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(clause As WhereClause)
				Me._clause = clause
			End Sub
	
	
			Public ReadOnly Property ClientAttributeId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientAttributeId, Parameters.ClientAttributeId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter, so even a read made only to inspect
					' the property adds a condition.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ClientId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Key() As WhereParameter
				Get
					' Uses the NVarChar(100) @Key parameter, so the filter value is sent with the
					' same type and size as the column.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Key, Parameters.Key, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Value() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Value, Parameters.Value, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read delegates to TearOff and caches the result; later reads return that same
		''' parameter and register nothing, so a second assignment changes one condition rather than
		''' adding another.
		''' </summary>
		Public ReadOnly Property ClientAttributeId() As WhereParameter 
			Get
				If _ClientAttributeId_W Is Nothing Then
					_ClientAttributeId_W = TearOff.ClientAttributeId
				End If
				Return _ClientAttributeId_W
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

		Public ReadOnly Property Key() As WhereParameter 
			Get
				If _Key_W Is Nothing Then
					_Key_W = TearOff.Key
				End If
				Return _Key_W
			End Get
		End Property

		Public ReadOnly Property Value() As WhereParameter 
			Get
				If _Value_W Is Nothing Then
					_Value_W = TearOff.Value
				End If
				Return _Value_W
			End Get
		End Property

		''' <summary>
		''' Nothing means the column has no condition yet; WhereClauseReset puts all four fields
		''' back to that state.
		''' </summary>
		Private _ClientAttributeId_W As WhereParameter = Nothing
		Private _ClientId_W As WhereParameter = Nothing
		Private _Key_W As WhereParameter = Nothing
		Private _Value_W As WhereParameter = Nothing

        Public Sub WhereClauseReset()

			_ClientAttributeId_W = Nothing
			_ClientId_W = Nothing
			_Key_W = Nothing
			_Value_W = Nothing
				' The cache and the Query are cleared together: clearing only one would leave the
				' other pointing at conditions that no longer match.
				Me._entity.Query.FlushWhereParameters()

        End Sub
	
		Private _entity As BusinessEntity
		
#Region "TearOff's"
		''' <summary>
		''' Created on first use and reused, so each clause has exactly one tear-off.
		''' </summary>
		Private _tearOff As TearOffWhereParameter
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

    ''' <summary>
    ''' Built lazily, once per entity, until FlushData discards it.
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
    ''' Same caching pattern as WhereClause, but its parameters carry no operand and go to the
    ''' Query's aggregate list.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(clause As AggregateClause)
				Me._clause = clause
			End Sub
	
		Public ReadOnly Property ClientAttributeId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientAttributeId, Parameters.ClientAttributeId)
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

		Public ReadOnly Property Key() As AggregateParameter
			Get
				' Aggregate parameters carry the column name and a fresh SqlParameter, just as the
				' where parameters do.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Key, Parameters.Key)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Value() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Value, Parameters.Value)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		Public ReadOnly Property ClientAttributeId() As AggregateParameter 
			Get
				If _ClientAttributeId_W Is Nothing Then
					_ClientAttributeId_W = TearOff.ClientAttributeId
				End If
				Return _ClientAttributeId_W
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

		Public ReadOnly Property Key() As AggregateParameter 
			Get
				If _Key_W Is Nothing Then
					_Key_W = TearOff.Key
				End If
				Return _Key_W
			End Get
		End Property

		Public ReadOnly Property Value() As AggregateParameter 
			Get
				If _Value_W Is Nothing Then
					_Value_W = TearOff.Value
				End If
				Return _Value_W
			End Get
		End Property

		Private _ClientAttributeId_W As AggregateParameter = Nothing
		Private _ClientId_W As AggregateParameter = Nothing
		Private _Key_W As AggregateParameter = Nothing
		Private _Value_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the cache and the Query's aggregate parameters together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientAttributeId_W = Nothing
		_ClientId_W = Nothing
		_Key_W = Nothing
		_Value_W = Nothing

			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
	
#Region "AggregateParameter TearOff's"
		Private _tearOff As TearOffAggregateParameter
		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property
	
		#End Region	

		Public Sub New(entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
	End Class	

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

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub

	Public Overrides Sub FlushData()
		' Dropping both clause objects makes the next Where or Aggregate read start with empty
		' caches; the base FlushData runs after that.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		

    Public Function LoadAll() As Boolean
        ' The procedure takes no arguments, so no parameter list is passed.
        Dim params As ListDictionary = Nothing

            ' The schema prefix and the procedure name are joined inside one pair of brackets.
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAttributeLoadAll]", params, CommandType.StoredProcedure)

    End Function
	Public Overridable Function LoadByPrimaryKey(ByVal ClientAttributeId As Integer) As Boolean

			Dim params As ListDictionary = New ListDictionary()
			' The dictionary key is a SqlParameter object rather than a name string, with the
			' integer as its value.
			params.Add(_ClientAttribute.Parameters.ClientAttributeId, ClientAttributeId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAttributeLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"	
		''' <summary>
		''' Every read returns a new SqlParameter; ADO.NET allows a parameter to belong to only one
		''' command's collection, so separate instances let each command and query own its own.
		''' </summary>
		Protected class Parameters 
		
			Public Shared ReadOnly Property ClientAttributeId As SqlParameter
				Get
					Return New SqlParameter("@ClientAttributeId", SqlDbType.Int, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property ClientId As SqlParameter
				Get
					Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property Key As SqlParameter
				Get
					' 100 matches the Key column's NVarChar length.
					Return New SqlParameter("@Key", SqlDbType.NVarChar, 100)
				End Get
			End Property
	
			Public Shared ReadOnly Property Value As SqlParameter
				Get
					' 1073741823, that is 2^30 − 1, is the largest length NText allows, so Value
					' is not cut to a fixed size.
					Return New SqlParameter("@Value", SqlDbType.NText, 1073741823)
				End Get
			End Property
	
		End Class
		#End Region	

	#Region "ColumnNames"
		Public class ColumnNames
		
			Public Const ClientAttributeId As String = "ClientAttributeId"
			Public Const ClientId As String = "ClientId"
			Public Const Key As String = "Key"
			Public Const Value As String = "Value"

  		Shared Private ht As Hashtable = Nothing
   
			''' <summary>
			''' The map is built once, on the first call, under a lock on the type; an unknown name
			''' returns Nothing. Column and property names match here, so "Key" maps to "Key".
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String
  
				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then
  
					ht = new Hashtable
					ht(ClientAttributeId) = _ClientAttribute.PropertyNames.ClientAttributeId
					ht(ClientId) = _ClientAttribute.PropertyNames.ClientId
					ht(Key) = _ClientAttribute.PropertyNames.Key
					ht(Value) = _ClientAttribute.PropertyNames.Value

				End If
				End SyncLock
  
				Return CType(ht(columnName),String)
  
			End Function
			
		End Class
		#End Region	
		
	#Region "PropertyNames"
		Public class PropertyNames
		
			Public Const ClientAttributeId As String = "ClientAttributeId"
			Public Const ClientId As String = "ClientId"
			Public Const Key As String = "Key"
			Public Const Value As String = "Value"

  		Shared Private ht As Hashtable = Nothing
   
			''' <summary>
			''' Reverse of ColumnNames.ToPropertyName, built the same lazy, locked way; an unknown
			''' name returns Nothing.
			''' </summary>
			Shared Public Function ToColumnName(ByVal propertyName As String) As String
  
				SyncLock GetType(PropertyNames)
				If ht Is Nothing Then
  
					ht = new Hashtable
					ht(ClientAttributeId) = _ClientAttribute.ColumnNames.ClientAttributeId
					ht(ClientId) = _ClientAttribute.ColumnNames.ClientId
					ht(Key) = _ClientAttribute.ColumnNames.Key
					ht(Value) = _ClientAttribute.ColumnNames.Value

				End If
				End SyncLock
  
				Return CType(ht(propertyName),String)
  
			End Function
			
		End Class
		#End Region	
		
	#Region "StringPropertyNames"
		''' <summary>
		''' Names of the s_ string properties, one for each column.
		''' </summary>
		Public class StringPropertyNames
		
			Public Const ClientAttributeId As String = "s_ClientAttributeId"
			Public Const ClientId As String = "s_ClientId"
			Public Const Key As String = "s_Key"
			Public Const Value As String = "s_Value"

		End Class
		#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes go to the current row's column, looked up by its column name.
		''' </summary>
		Public Overridable Property ClientAttributeId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ClientAttributeId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ClientAttributeId, value)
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

		''' <summary>
		''' Key and Value are read and written as plain strings by GetString and SetString.
		''' </summary>
		Public Overridable Property Key As String
			Get
				Return MyBase.GetString(ColumnNames.Key)
			End Get
			Set
				MyBase.SetString(ColumnNames.Key, value)
			End Set
		End Property

		Public Overridable Property Value As String
			Get
				Return MyBase.GetString(ColumnNames.Value)
			End Get
			Set
				MyBase.SetString(ColumnNames.Value, value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads as an empty string. Assigning an empty string, or Nothing, which
		''' VB's = treats as equal to it, stores a null; other text is converted by
		''' SetIntegerAsString and assigned through the typed property, so overrides still run.
		''' </summary>
		Public Overridable Property s_ClientAttributeId As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.ClientAttributeId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.ClientAttributeId))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ClientAttributeId)
				Else
					Me.ClientAttributeId = MyBase.SetIntegerAsString(ColumnNames.ClientAttributeId, value)
				End If
			End Set
		End Property

		Public Overridable Property s_ClientId As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.ClientId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.ClientId))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ClientId)
				Else
					Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Reading gives an empty string for a null Key. Assigning "" through this property stores
		''' a null, not an empty string, so only the typed Key property can store an empty key.
		''' </summary>
		Public Overridable Property s_Key As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.Key), String.Empty, MyBase.GetStringAsString(ColumnNames.Key))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.Key)
				Else
					Me.Key = MyBase.SetStringAsString(ColumnNames.Key, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same rule as s_Key: assigning an empty string stores a null Value, and a null reads back
		''' as an empty string, so the two cannot be told apart through this property.
		''' </summary>
		Public Overridable Property s_Value As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.Value), String.Empty, MyBase.GetStringAsString(ColumnNames.Value))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.Value)
				Else
					Me.Value = MyBase.SetStringAsString(ColumnNames.Value, value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
	
	#End Region  
	
	#Region "Aggregate Clause"

	#End Region  	
	
	''' <summary>
	''' All four parameters are added, and the key is then switched to output so that the value the
	''' procedure returns can reach the ClientAttributeId column through its SourceColumn.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAttributeInsert]" 
		
		Me.CreateParameters(cmd)
		
		' A new Parameters.ClientAttributeId instance is created only to read its name,
		' "@ClientAttributeId"; the parameter changed is the one already in cmd.Parameters.
		cmd.Parameters(_ClientAttribute.Parameters.ClientAttributeId.ParameterName).Direction = ParameterDirection.Output
	
		Return cmd

	End Function
	
	''' <summary>
	''' Every parameter stays an input, so the key is sent together with ClientId, Key and Value.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAttributeUpdate]" 
		
		Me.CreateParameters(cmd)

		Return cmd
	
	End Function
	
	''' <summary>
	''' Only the key is bound, because the delete procedure needs nothing else to find the row.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAttributeDelete]" 

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientAttributeId)
		p.SourceColumn = ColumnNames.ClientAttributeId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	
	
	''' <summary>
	''' SourceColumn ties each parameter to its row column, and DataRowVersion.Current sends the
	''' row's edited values rather than the values it was loaded with.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientAttributeId)
		p.SourceColumn = ColumnNames.ClientAttributeId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Key)
		p.SourceColumn = ColumnNames.Key
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Value)
		p.SourceColumn = ColumnNames.Value
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
End Namespace
