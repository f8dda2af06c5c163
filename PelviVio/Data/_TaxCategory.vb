' Abstract base for a TaxCategory entity, laid out like _Tax: the TaxCategoryId and Name columns
' are exposed as typed and s_-prefixed string properties, and proc_TaxCategory stored procedures
' handle each load and write. A caller builds a query by reading properties of Where or Aggregate,
' which add parameters to the entity's Query, and then calls a load method. The base class runs
' the insert, update and delete commands built here. The nested Parameters, ColumnNames and
' PropertyNames classes supply the parameter shapes and name maps used throughout, and FlushData
' resets the clause objects along with the data.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _TaxCategory
    Inherits SqlClientEntity

    ''' <summary>
    ''' Both the query source and the mapping name are the TaxCategory table.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "TaxCategory"
        Me.MappingName = "TaxCategory"
    End Sub

#Region "Where Clause"
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' These properties are not cached, so every read creates and registers another equality
        ''' parameter. This is how a caller adds a second condition on TaxCategoryId or Name.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
	
			Public ReadOnly Property TaxCategoryId() As WhereParameter
				Get
					' Parameters.TaxCategoryId resolves to the entity's protected nested class,
					' which is reachable because WhereClause is nested in _TaxCategory.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxCategoryId, Parameters.TaxCategoryId, WhereParameter.Operand.Equal)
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
		''' The first read goes through TearOff and stores the result, and later reads return the
		''' stored parameter. The Query therefore holds at most one parameter from this property
		''' until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property TaxCategoryId() As WhereParameter 
			Get
				If _TaxCategoryId_W Is Nothing Then
					_TaxCategoryId_W = TearOff.TaxCategoryId
				End If
				Return _TaxCategoryId_W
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

		Private _TaxCategoryId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
    
		''' <summary>
		''' Resets the local caches and the entity's where list together, so the two stay in step.
		''' </summary>
		Public Sub WhereClauseReset()

		_TaxCategoryId_W = Nothing
		_Name_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' Takes the owning entity, whose Query receives every parameter this clause creates.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _entity As BusinessEntity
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
    ''' Uses the same two-level scheme as WhereClause but feeds the Query's aggregate list instead.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property TaxCategoryId() As AggregateParameter
			Get
				If _TaxCategoryId_W Is Nothing Then
					_TaxCategoryId_W = TearOff.TaxCategoryId
				End If
				Return _TaxCategoryId_W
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

		Private _TaxCategoryId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
    
		''' <summary>
		''' After this reset, a read of TaxCategoryId or Name adds a new aggregate parameter.
		''' </summary>
		Public Sub AggregateClauseReset()

		_TaxCategoryId_W = Nothing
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
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property TaxCategoryId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxCategoryId, Parameters.TaxCategoryId)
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
        ''' The clause objects are discarded first, so parameters cached before the flush cannot
        ''' carry over into the next query.
        ''' </summary>
        Public Overrides Sub FlushData()
            Me._whereClause = nothing
            Me._aggregateClause = nothing        
            MyBase.FlushData()
        End Sub
		
		
        ''' <summary>
        ''' Nothing is passed as the dictionary for the all-rows procedure.
        ''' </summary>
        Public Function LoadAll() As Boolean
    
            Dim parameters As ListDictionary = nothing
    
    
            Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxCategoryLoadAll]", parameters, CommandType.StoredProcedure)
    
        End Function
			
		Public Overridable Function LoadByPrimaryKey(ByVal TaxCategoryId As Integer) As Boolean

			Dim parameters As ListDictionary = New ListDictionary()
			parameters.Add(_TaxCategory.Parameters.TaxCategoryId, TaxCategoryId)
				
			return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxCategoryLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

		End Function
		
        Public Overridable Property TaxCategoryId() As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.TaxCategoryId)
            End Get
            Set(ByVal Value As Integer)
                MyBase.SetInteger(ColumnNames.TaxCategoryId, Value)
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
		''' Empty string and database null stand for each other in both directions: a null column
		''' reads as empty, and writing empty stores null.
		''' </summary>
		Public Overridable Property s_TaxCategoryId() As String 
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
					' Non-empty text goes through SetIntegerAsString, and the returned value is
					' written via the TaxCategoryId property rather than directly.
					Me.TaxCategoryId = MyBase.SetIntegerAsString(ColumnNames.TaxCategoryId, Value)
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
				' Writing an empty string here stores null, whereas writing it through Name passes
				' the string on to SetString.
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
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxCategoryInsert]"  
        
		CreateParameters(cmd)
			
		cmd.Parameters(Parameters.TaxCategoryId.ParameterName).Direction = ParameterDirection.Output
		
        Return cmd   

    End Function
	
    ''' <summary>
    ''' Unlike insert, every parameter stays an input, including the key.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
    
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxCategoryUpdate]"  
        
		CreateParameters(cmd) 
    
        Return cmd
    
    End Function	
    
    ''' <summary>
    ''' Builds its own key parameter instead of calling CreateParameters, since Name is not sent for
    ''' a delete.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
    
        Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxCategoryDelete]"  
        Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TaxCategoryId)
		p.SourceColumn = ColumnNames.TaxCategoryId
		p.SourceVersion = DataRowVersion.Current

        Return cmd
    
    End Function	
	
	''' <summary>
	''' Parameters are added in the order TaxCategoryId then Name, and both read the row's Current
	''' version.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.TaxCategoryId)
		p.SourceColumn = ColumnNames.TaxCategoryId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current


	End Sub
	
    ''' <summary>
    ''' A fresh SqlParameter per read keeps commands from sharing an instance, which a parameter
    ''' collection would refuse.
    ''' </summary>
    Protected class Parameters 
		
		Public Shared ReadOnly Property TaxCategoryId As SqlParameter
			Get
				' The key is Int with size 0, while Name below is NVarChar sized 50.
				Return New SqlParameter("@TaxCategoryId", SqlDbType.Int, 0)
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
		
		Public Const TaxCategoryId As String = "TaxCategoryId"
		Public Const Name As String = "Name"

		''' <summary>
		''' The map is built inside a lock on the type, so concurrent first calls build it only
		''' once. A name absent from it returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxCategoryId) = _TaxCategory.PropertyNames.TaxCategoryId
				ht(Name) = _TaxCategory.PropertyNames.Name

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable			
	End Class	
	
	Public class PropertyNames
		
		Public Const TaxCategoryId As String = "TaxCategoryId"
		Public Const Name As String = "Name"

		''' <summary>
		''' Reverse map from property name to column. The two name sets are identical here, so for
		''' example Name maps to Name.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxCategoryId) = _TaxCategory.ColumnNames.TaxCategoryId
				ht(Name) = _TaxCategory.ColumnNames.Name

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable			

	End Class	
	
	''' <summary>
	''' Constants naming the s_ string properties, which have no entry in the PropertyNames map.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const TaxCategoryId As String = "s_TaxCategoryId"
		Public Const Name As String = "s_Name"

	End Class	

#End Region	
		
End Class
End Namespace
