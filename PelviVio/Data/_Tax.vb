' Abstract base for a Tax entity. It maps the TaxId and Name columns of the Tax source onto typed
' properties and s_ string properties, and supplies the stored-procedure commands that the
' inherited entity machinery uses to load, insert, update and delete rows. Queries are built
' through the lazily created Where and Aggregate clause objects, whose per-column properties
' register parameters in the entity's Query before a load. The nested Parameters, ColumnNames and
' PropertyNames classes hold the SQL parameter shapes and the name maps that tie columns to
' properties. FlushData discards both clause objects, so the next query starts from fresh caches.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _Tax
    Inherits SqlClientEntity

    ''' <summary>
    ''' QuerySource and MappingName both name the Tax table, and they are set before any query or
    ''' load can run on the instance.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "Tax"
        Me.MappingName = "Tax"
    End Sub

#Region "Where Clause"
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Each property builds a new equality WhereParameter and adds it to the owning entity's
        ''' Query on every read, so reading TaxId twice here yields two separate conditions on the
        ''' same column.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
	
			Public ReadOnly Property TaxId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxId, Parameters.TaxId, WhereParameter.Operand.Equal)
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


			Private _clause as WhereClause
        End Class
#End Region	

		''' <summary>
		''' The parameter is cached once per clause. The first read registers one parameter through
		''' TearOff, and later reads return that same object and add nothing, so setting its value
		''' twice just overwrites one condition.
		''' </summary>
		Public ReadOnly Property TaxId() As WhereParameter 
			Get
				If _TaxId_W Is Nothing Then
					_TaxId_W = TearOff.TaxId
				End If
				Return _TaxId_W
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

		Private _TaxId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
    
		''' <summary>
		''' Clearing the caches matters as much as flushing, because without it the next read of
		''' TaxId or Name would return a parameter no longer present in the Query.
		''' </summary>
		Public Sub WhereClauseReset()

		_TaxId_W = Nothing
		_Name_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _entity As BusinessEntity
		''' <summary>
		''' The tear-off is created lazily and reused. It shares this clause's entity, which is why
		''' it reaches the Query through _clause._entity.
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
    ''' The clause is built on first use and kept until FlushData clears it.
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
    ''' Mirrors WhereClause for aggregate parameters: the cached properties register once, while
    ''' TearOff registers a new AggregateParameter on every read.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property TaxId() As AggregateParameter
			Get
				If _TaxId_W Is Nothing Then
					_TaxId_W = TearOff.TaxId
				End If
				Return _TaxId_W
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

		Private _TaxId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
    
		''' <summary>
		''' Drops both cached parameters and flushes the Query's aggregate list, so the next
		''' property read registers a parameter afresh.
		''' </summary>
		Public Sub AggregateClauseReset()

		_TaxId_W = Nothing
		_Name_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffAggregateParameter

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Aggregate parameters are built with no operand, unlike the where tear-offs, which always
		''' use Equal.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property TaxId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxId, Parameters.TaxId)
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


			Private _clause as AggregateClause
		End Class
#End Region	

		End Class

#End Region	

#Region "Properties" 
        Public Overrides Sub AddNew()
            MyBase.AddNew()
			
        End Sub

        ''' <summary>
        ''' The clause objects are nulled before the base flush, so later Where or Aggregate reads
        ''' build new clauses with empty caches instead of reusing parameters from the previous
        ''' query.
        ''' </summary>
        Public Overrides Sub FlushData()
            Me._whereClause = nothing
            Me._aggregateClause = nothing        
            MyBase.FlushData()
        End Sub
		
		
        ''' <summary>
        ''' Passes no parameter dictionary. The procedure name is the schema prefix joined to
        ''' proc_TaxLoadAll inside brackets.
        ''' </summary>
        Public Function LoadAll() As Boolean
    
            Dim parameters As ListDictionary = nothing
    
    
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxLoadAll]", parameters, CommandType.StoredProcedure)
    
        End Function
			
		Public Overridable Function LoadByPrimaryKey(ByVal TaxId As Integer) As Boolean

			' The class name is spelled out because Visual Basic ignores case, so the local
			' variable parameters would otherwise hide the nested Parameters class. Likewise, the
			' argument TaxId hides the property of that name.
			Dim parameters As ListDictionary = New ListDictionary()
			parameters.Add(_Tax.Parameters.TaxId, TaxId)
				
			return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

		End Function
		
        Public Overridable Property TaxId() As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.TaxId)
            End Get
            Set(ByVal Value As Integer)
                MyBase.SetInteger(ColumnNames.TaxId, Value)
            End Set
        End Property

        Public Overridable Property Name() As String
            Get
                Return MyBase.GetString(ColumnNames.Name)
            End Get
            Set(ByVal Value As String)
                MyBase.SetString(ColumnNames.Name, Value)
            End Set
        End Property

		
		''' <summary>
		''' String view of TaxId: a database null reads as an empty string, and assigning an empty
		''' string stores a null instead of a number.
		''' </summary>
		Public Overridable Property s_TaxId() As String 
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
					' The value returned by SetIntegerAsString is assigned through the overridable
					' TaxId property, so any override in a subclass still runs.
					Me.TaxId = MyBase.SetIntegerAsString(ColumnNames.TaxId, Value)
				End If
			End Set
		End Property
				
		Public Overridable Property s_Name() As String 
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
				End If
			End Set
		End Property
		

#End Region  

#Region "Where Properties"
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

    Protected Overrides Function GetInsertCommand() As IDbCommand
    
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxInsert]"  
        
		CreateParameters(cmd)
			
		cmd.Parameters(Parameters.TaxId.ParameterName).Direction = ParameterDirection.Output
		
        Return cmd   

    End Function
	
    ''' <summary>
    ''' Update sends both columns from the row's current version, with every parameter left as an
    ''' input.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
    
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxUpdate]"  
        
		CreateParameters(cmd) 
    
        Return cmd
    
    End Function	
    
    ''' <summary>
    ''' Only the key column is sent, so this command does not call CreateParameters.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
    
        Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxDelete]"  
        Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TaxId)
		p.SourceColumn = ColumnNames.TaxId
		p.SourceVersion = DataRowVersion.Current

        Return cmd
    
    End Function	
	
	''' <summary>
	''' Shared by the insert and update commands. It binds each parameter to its column through
	''' SourceColumn and takes the row's Current version.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TaxId)
		p.SourceColumn = ColumnNames.TaxId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current


	End Sub
	
    Protected class Parameters 
		
		Public Shared ReadOnly Property TaxId As SqlParameter
			Get
				' Size 0 for Int leaves the length to the type, while Name below allows up to 50
				' characters.
				Return New SqlParameter("@TaxId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Name As SqlParameter
			Get
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 50)
			End Get
		End Property


	End Class

#Region "ColumnNames"
	
	Public class ColumnNames
		
		Public Const TaxId As String = "TaxId"
		Public Const Name As String = "Name"

		''' <summary>
		''' Builds the column-to-property map once under a lock on the class type, then looks up
		''' outside the lock. An unknown column gives Nothing. Both names match here, so for example
		''' TaxId maps to TaxId.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxId) = _Tax.PropertyNames.TaxId
				ht(Name) = _Tax.PropertyNames.Name

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable			
	End Class	
	
	Public class PropertyNames
		
		Public Const TaxId As String = "TaxId"
		Public Const Name As String = "Name"

		''' <summary>
		''' Uses the same lazy, locked build in the other direction, from property name to column
		''' name.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxId) = _Tax.ColumnNames.TaxId
				ht(Name) = _Tax.ColumnNames.Name

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable			

	End Class	
	
	''' <summary>
	''' Constants naming the s_ string properties, which have no entry in either name map above.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const TaxId As String = "s_TaxId"
		Public Const Name As String = "s_Name"

	End Class	

#End Region	
		
End Class
End Namespace
