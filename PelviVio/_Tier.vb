' Maps a three-column Tier table (an integer TierId plus Name and Description strings) onto a
' dOOdads SqlClientEntity. Rows are loaded through stored procedures whose names are built from
' SchemaStoredProcedure, and insert, update and delete commands are supplied for the base entity
' to run. The Where and Aggregate clause objects are created lazily per entity and register
' parameters with the entity's Query as their properties are read. FlushData discards both clause
' objects. ColumnNames and PropertyNames translate between the two naming schemes through lazily
' built lookup tables.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Public MustInherit Class _Tier
    Inherits SqlClientEntity

	''' <summary>
	''' Sets both the query source and the mapping name to "Tier", so queries and column mapping in
	''' the base entity use the same table name.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "Tier"
		Me.MappingName = "Tier"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds one cached WhereParameter per column, so reading Where.Name twice returns the same
    ''' object and registers it with the query only once.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
	
            ''' <summary>
            ''' Each read builds a fresh Equal parameter and adds it to the entity's query straight
            ''' away, so a getter has a side effect: reading TearOff.TierId twice adds two separate
            ''' conditions on TierId.
            ''' </summary>
            Public ReadOnly Property TierId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TierId, Parameters.TierId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Name() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name, WhereParameter.Operand.Equal)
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


            ''' <summary>
            ''' Back reference to the owning clause, used to reach the clause's private _entity and
            ''' its Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        ''' <summary>
        ''' Creates the parameter through TearOff only on the first read, so the query receives it
        ''' exactly once until WhereClauseReset runs.
        ''' </summary>
        Public ReadOnly Property TierId() As WhereParameter 
            Get
                If _TierId_W Is Nothing Then
                    _TierId_W = TearOff.TierId
                End If
                Return _TierId_W
            End Get
        End Property

        Public ReadOnly Property Name() As WhereParameter 
            Get
                If _Name_W Is Nothing Then
                    _Name_W = TearOff.Name
                End If
                Return _Name_W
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

		Private _TierId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

        ''' <summary>
        ''' Both steps are needed. Clearing only the cache would leave the old conditions in the
        ''' query. Flushing only the query would leave cached parameters that later reads return
        ''' without registering them again.
        ''' </summary>
        Public Sub WhereClauseReset()

            _TierId_W = Nothing
            _Name_W = Nothing
            _Description_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub
	
		''' <summary>
		''' The entity whose Query collects every parameter created through this clause.
		''' </summary>
		Private _entity As BusinessEntity
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Created once per clause and reused, so every tear-off parameter goes to the same entity.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffWhereParameter
    End Class

    ''' <summary>
    ''' Built lazily with Me as its entity, and rebuilt after FlushData sets the field back to
    ''' Nothing.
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
    ''' Mirrors WhereClause, but builds AggregateParameter objects, which take no comparison
    ''' operand, and registers them through AddAggregateParameter.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
			Public ReadOnly Property TierId() As AggregateParameter
				Get
					' Each read adds a new aggregate parameter to the query, the same way the
					' where tear-offs do.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TierId, Parameters.TierId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Name() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Name, Parameters.Name)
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


			Private _clause as AggregateClause
        End Class
#End Region	

		Public ReadOnly Property TierId() As AggregateParameter
			Get
				If _TierId_W Is Nothing Then
					_TierId_W = TearOff.TierId
				End If
				Return _TierId_W
			End Get
		End Property

		Public ReadOnly Property Name() As AggregateParameter
			Get
				If _Name_W Is Nothing Then
					_Name_W = TearOff.Name
				End If
				Return _Name_W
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

		Private _TierId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and flushes the query's aggregate list together, so the
		''' cache and the query stay in step.
		''' </summary>
		Public Sub AggregateClauseReset()

		_TierId_W = Nothing
		_Name_W = Nothing
		_Description_W = Nothing
		Me._entity.Query.FlushAggregateParameters()

		End Sub

		Private _entity as BusinessEntity
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

		Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

		Private _tearOff As TearOffAggregateParameter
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
	
	
	''' <summary>
	''' Drops both clause objects before the base flush, so the next access to Where or Aggregate
	''' builds a clause with empty caches.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Passes Nothing for the parameters because the procedure takes none. The schema prefix goes
	''' inside the brackets: a prefix of "dbo." gives "[dbo.proc_TierLoadAll]".
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TierLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal TierId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_Tier.Parameters.TierId, TierId)
		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TierLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property read returns a new SqlParameter, so no two commands share a parameter
	''' instance. The NVarChar sizes, 20 and 50, set the string lengths sent to the procedures.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property TierId As SqlParameter
			Get
				Return New SqlParameter("@TierId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 20)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' ToPropertyName returns Nothing for a name not in the table, because the Hashtable indexer
	''' yields Nothing for a missing key.
	''' </summary>
	Public class ColumnNames
	
		Public Const TierId As String = "TierId"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			' The lock on the type keeps concurrent first calls from building the table twice.
			' After that, the lookup below reads the finished table outside the lock.
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TierId) = _Tier.PropertyNames.TierId
				ht(Name) = _Tier.PropertyNames.Name
				ht(Description) = _Tier.PropertyNames.Description

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Reverse of ColumnNames.ToPropertyName, built the same lazy, locked way.
	''' </summary>
	Public class PropertyNames
	
		Public Const TierId As String = "TierId"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TierId) = _Tier.ColumnNames.TierId
				ht(Name) = _Tier.ColumnNames.Name
				ht(Description) = _Tier.ColumnNames.Description

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, for callers that bind by property name.
	''' </summary>
	Public class StringPropertyNames
	
		Public Const TierId As String = "s_TierId"
		Public Const Name As String = "s_Name"
		Public Const Description As String = "s_Description"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed values are read from and written to the current row by column name through the
		''' base entity.
		''' </summary>
		Public Overridable Property TierId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.TierId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.TierId, Value)
			End Set
		End Property

		Public Overridable Property Name As String
			Get
				Return MyBase.GetString(ColumnNames.Name)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Name, Value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads as an empty string. Setting an empty string, or Nothing (VB's =
		''' treats Nothing as ""), makes the column null. Any other text is converted by
		''' SetIntegerAsString and assigned through TierId, so an override of TierId still applies.
		''' </summary>
		Public Overridable Property s_TierId As String
			Get
				If Me.IsColumnNull(ColumnNames.TierId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TierId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.TierId)
				Else
					Me.TierId = MyBase.SetIntegerAsString(ColumnNames.TierId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null and empty rules as s_TierId, applied to the Name column.
		''' </summary>
		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null and empty rules, applied to the Description column.
		''' </summary>
		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property


	#End Region  	

	''' <summary>
	''' Sends all three columns but marks TierId as Output, so the key value the procedure sets is
	''' returned through that parameter rather than read from the row.
	''' </summary>
	Protected overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TierInsert]"
		
		CreateParameters(cmd)
		
		' Parameters.TierId builds a new object here, and only its name "@TierId" is used to find
		' the parameter that CreateParameters already added.
		cmd.Parameters(Parameters.TierId.ParameterName).Direction = ParameterDirection.Output

		    
		Return cmd
  
	End Function
	
	''' <summary>
	''' Same three parameters as insert, but TierId stays an input, so the procedure receives the
	''' existing key along with the new values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TierUpdate]"
		
		CreateParameters(cmd)
		
		Return cmd
		
	End Function
	
	''' <summary>
	''' Binds only TierId, since the delete procedure needs just the key of the row being removed.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TierDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TierId)
		p.SourceColumn = ColumnNames.TierId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TierId)
		p.SourceColumn = ColumnNames.TierId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current


	End Sub	

End Class
