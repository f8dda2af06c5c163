' Maps the ClientAddress table, whose three integer columns link a client id to an address id,
' onto a dOOdads SqlClientEntity that loads and saves rows through stored procedures. Queries are
' built by reading properties on Where or Aggregate: each read creates a parameter for one column
' and registers it with the entity's Query. ColumnNames, PropertyNames and Parameters hold the
' names and SqlParameter factories that the loaders, the query builders and the command overrides
' all share. GetInsertCommand, GetUpdateCommand and GetDeleteCommand build stored-procedure
' commands whose parameters are bound to row columns through SourceColumn.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' MustInherit, so it is only used through a derived class.
''' </summary>
Public MustInherit Class _ClientAddress
	Inherits SqlClientEntity

	Public Sub New()
		' Both names are set to the table name before any load or query can run.
		Me.QuerySource = "ClientAddress"
		Me.MappingName = "ClientAddress"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Keeps at most one cached WhereParameter per column for the entity it was built for, so a
    ''' column takes part in the query only after its property has been read.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(entity As BusinessEntity)
			Me._entity = entity
		End Sub

#Region "TearOff's"
		''' <summary>
		''' Unlike the cached properties of WhereClause, every read here creates and registers a new
		''' Equal parameter, so the same column can carry two conditions in one query.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(clause As WhereClause)
				Me._clause = clause
			End Sub
	
	
			Public ReadOnly Property ClientAddressId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientAddressId, Parameters.ClientAddressId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter, so even a read made only to inspect
					' the property adds a condition to the query.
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

			Public ReadOnly Property AddressId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.AddressId, Parameters.AddressId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read delegates to TearOff and caches the result; later reads return that same
		''' parameter and register nothing more, so assigning its value twice changes one condition
		''' instead of adding two.
		''' </summary>
		Public ReadOnly Property ClientAddressId() As WhereParameter 
			Get
				If _ClientAddressId_W Is Nothing Then
					_ClientAddressId_W = TearOff.ClientAddressId
				End If
				Return _ClientAddressId_W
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

		Public ReadOnly Property AddressId() As WhereParameter 
			Get
				If _AddressId_W Is Nothing Then
					_AddressId_W = TearOff.AddressId
				End If
				Return _AddressId_W
			End Get
		End Property

		''' <summary>
		''' Nothing means the column has no condition yet; WhereClauseReset returns all three fields
		''' to that state.
		''' </summary>
		Private _ClientAddressId_W As WhereParameter = Nothing
		Private _ClientId_W As WhereParameter = Nothing
		Private _AddressId_W As WhereParameter = Nothing

        Public Sub WhereClauseReset()

			_ClientAddressId_W = Nothing
			_ClientId_W = Nothing
			_AddressId_W = Nothing
				' The cache and the Query are cleared together: clearing only the cache would
				' leave old conditions in the query, and clearing only the query would leave
				' cached properties pointing at unregistered parameters.
				Me._entity.Query.FlushWhereParameters()

        End Sub
	
		Private _entity As BusinessEntity
		
#Region "TearOff's"
		''' <summary>
		''' Created on first use and then reused, so each clause has exactly one tear-off.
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
	
		Public ReadOnly Property ClientAddressId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientAddressId, Parameters.ClientAddressId)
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

		Public ReadOnly Property AddressId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AddressId, Parameters.AddressId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		Public ReadOnly Property ClientAddressId() As AggregateParameter 
			Get
				If _ClientAddressId_W Is Nothing Then
					_ClientAddressId_W = TearOff.ClientAddressId
				End If
				Return _ClientAddressId_W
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

		Public ReadOnly Property AddressId() As AggregateParameter 
			Get
				If _AddressId_W Is Nothing Then
					_AddressId_W = TearOff.AddressId
				End If
				Return _AddressId_W
			End Get
		End Property

		Private _ClientAddressId_W As AggregateParameter = Nothing
		Private _ClientId_W As AggregateParameter = Nothing
		Private _AddressId_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the cache and the Query's aggregate parameters together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientAddressId_W = Nothing
		_ClientId_W = Nothing
		_AddressId_W = Nothing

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
		' Dropping both clause objects makes the next Where or Aggregate read build new ones with
		' empty caches; the base FlushData runs after that.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		

    Public Function LoadAll() As Boolean
        ' The procedure takes no arguments, so no parameter list is passed.
        Dim params As ListDictionary = Nothing

            ' The schema prefix and the procedure name are joined inside one pair of brackets.
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAddressLoadAll]", params, CommandType.StoredProcedure)

    End Function
	Public Overridable Function LoadByPrimaryKey(ByVal ClientAddressId As Integer) As Boolean

			Dim params As ListDictionary = New ListDictionary()
			' The dictionary key is a SqlParameter object rather than a name string, with the
			' integer as its value.
			params.Add(_ClientAddress.Parameters.ClientAddressId, ClientAddressId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAddressLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"	
		''' <summary>
		''' Every read returns a new SqlParameter; ADO.NET allows a parameter to belong to only one
		''' command's collection, so separate instances let each command and query own its own.
		''' </summary>
		Protected class Parameters 
		
			Public Shared ReadOnly Property ClientAddressId As SqlParameter
				Get
					' Size 0 has no effect for a fixed-size Int parameter.
					Return New SqlParameter("@ClientAddressId", SqlDbType.Int, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property ClientId As SqlParameter
				Get
					Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property AddressId As SqlParameter
				Get
					Return New SqlParameter("@AddressId", SqlDbType.Int, 0)
				End Get
			End Property
	
		End Class
		#End Region	

	#Region "ColumnNames"
		Public class ColumnNames
		
			Public Const ClientAddressId As String = "ClientAddressId"
			Public Const ClientId As String = "ClientId"
			Public Const AddressId As String = "AddressId"

  		Shared Private ht As Hashtable = Nothing
   
			''' <summary>
			''' The map is built once, on the first call, under a lock on the type; a name with no
			''' entry returns Nothing. Column and property names are identical here, so "ClientId"
			''' maps to "ClientId".
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String
  
				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then
  
					ht = new Hashtable
					ht(ClientAddressId) = _ClientAddress.PropertyNames.ClientAddressId
					ht(ClientId) = _ClientAddress.PropertyNames.ClientId
					ht(AddressId) = _ClientAddress.PropertyNames.AddressId

				End If
				End SyncLock
  
				Return CType(ht(columnName),String)
  
			End Function
			
		End Class
		#End Region	
		
	#Region "PropertyNames"
		Public class PropertyNames
		
			Public Const ClientAddressId As String = "ClientAddressId"
			Public Const ClientId As String = "ClientId"
			Public Const AddressId As String = "AddressId"

  		Shared Private ht As Hashtable = Nothing
   
			''' <summary>
			''' Reverse of ColumnNames.ToPropertyName, built the same lazy, locked way; an unknown
			''' name returns Nothing.
			''' </summary>
			Shared Public Function ToColumnName(ByVal propertyName As String) As String
  
				SyncLock GetType(PropertyNames)
				If ht Is Nothing Then
  
					ht = new Hashtable
					ht(ClientAddressId) = _ClientAddress.ColumnNames.ClientAddressId
					ht(ClientId) = _ClientAddress.ColumnNames.ClientId
					ht(AddressId) = _ClientAddress.ColumnNames.AddressId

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
		
			Public Const ClientAddressId As String = "s_ClientAddressId"
			Public Const ClientId As String = "s_ClientId"
			Public Const AddressId As String = "s_AddressId"

		End Class
		#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes go to the current row's column, looked up by its column name.
		''' </summary>
		Public Overridable Property ClientAddressId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ClientAddressId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ClientAddressId, value)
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

		Public Overridable Property AddressId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.AddressId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.AddressId, value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads as an empty string. Assigning an empty string, or Nothing, which
		''' VB's = treats as equal to it, stores a null; any other text is converted by
		''' SetIntegerAsString and assigned through the typed property, so an override of
		''' ClientAddressId still runs.
		''' </summary>
		Public Overridable Property s_ClientAddressId As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.ClientAddressId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.ClientAddressId))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ClientAddressId)
				Else
					Me.ClientAddressId = MyBase.SetIntegerAsString(ColumnNames.ClientAddressId, value)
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

		Public Overridable Property s_AddressId As String
			Get
				Return If(Me.IsColumnNull(ColumnNames.AddressId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.AddressId))
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.AddressId)
				Else
					Me.AddressId = MyBase.SetIntegerAsString(ColumnNames.AddressId, value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
	
	#End Region  
	
	#Region "Aggregate Clause"

	#End Region  	
	
	''' <summary>
	''' All three parameters are added, and the key is then switched to output so that the value the
	''' procedure returns can reach the ClientAddressId column through its SourceColumn.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAddressInsert]" 
		
		Me.CreateParameters(cmd)
		
		' A new Parameters.ClientAddressId instance is created here only to read its name,
		' "@ClientAddressId"; the parameter actually changed is the one already in cmd.Parameters.
		cmd.Parameters(_ClientAddress.Parameters.ClientAddressId.ParameterName).Direction = ParameterDirection.Output
	
		Return cmd

	End Function
	
	''' <summary>
	''' Every parameter stays an input, so the key is sent together with the two link columns.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAddressUpdate]" 
		
		Me.CreateParameters(cmd)

		Return cmd
	
	End Function
	
	''' <summary>
	''' Only the key is bound, because the delete procedure needs nothing else to find the row.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAddressDelete]" 

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientAddressId)
		p.SourceColumn = ColumnNames.ClientAddressId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	
	
	''' <summary>
	''' SourceColumn ties each parameter to its row column, and DataRowVersion.Current sends the
	''' row's edited values rather than the values it was loaded with.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientAddressId)
		p.SourceColumn = ColumnNames.ClientAddressId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.AddressId)
		p.SourceColumn = ColumnNames.AddressId
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
End Namespace
