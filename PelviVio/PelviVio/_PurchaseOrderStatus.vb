' Maps the PurchaseOrderStatus table onto a dOOdads SqlClientEntity. Loads, inserts, updates and
' deletes all go through stored procedures whose names start with SchemaStoredProcedure. Typed and
' string-typed properties read and write the columns of the current row, and the command builders
' give the base class parameters bound to row columns. Where and Aggregate lazily build clause
' objects that add parameters to the entity's Query. FlushData drops both clause objects, so later
' queries start from new ones.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
Namespace PelviVio
Public MustInherit Class _PurchaseOrderStatus
	Inherits SqlClientEntity

		Public Sub New() 
			MyBase.New()
			' Both names are the table itself, so the base class queries and maps rows against the
			' same PurchaseOrderStatus table.
			Me.QuerySource = "PurchaseOrderStatus"
			Me.MappingName = "PurchaseOrderStatus"
		End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' Dropping the cached clauses makes the next Where or Aggregate access build a fresh
		' clause, so conditions from an earlier query are not carried past a flush.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		
	
	Public Function LoadAll() As Boolean
	
		' A Nothing parameter list calls the load procedure with no arguments.
		Dim paramList As ListDictionary = Nothing
		
    	
    	' The procedure name is the schema prefix followed by the fixed name, wrapped in one pair
    	' of brackets.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderStatusLoadAll]", paramList, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ID As Integer) As Boolean

		Dim paramList As ListDictionary = New ListDictionary()
		' The key is added under the parameter from Parameters.ID, so its name @ID and its Int
		' type match the procedure's argument, and the ListDictionary pairs that parameter with
		' the value.
		paramList.Add(_PurchaseOrderStatus.Parameters.ID, ID)

		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderStatusLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"	
	''' <summary>
	''' Each property builds a new SqlParameter on every call. A caller can therefore add one to any
	''' command without sharing it, since a SqlParameter can sit in only one command's collection at
	''' a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ID As SqlParameter
			Get
				' A size of 0 leaves the length to the Int type.
				Return New SqlParameter("@ID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property StatusKey As SqlParameter
			Get
				Return New SqlParameter("@StatusKey", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property StatusName As SqlParameter
			Get
				' The VarChar sizes here declare the length sent for each value: 25 for StatusName
				' and AppCommand, 10 for POItem.
				Return New SqlParameter("@StatusName", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property POItem As SqlParameter
			Get
				Return New SqlParameter("@POItem", SqlDbType.VarChar, 10)
			End Get
		End Property
		
		Public Shared ReadOnly Property AppCommand As SqlParameter
			Get
				Return New SqlParameter("@AppCommand", SqlDbType.VarChar, 25)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Column names here equal the property names, so both lookup tables map each name to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const ID As String = "ID"
		Public Const StatusKey As String = "StatusKey"
		Public Const StatusName As String = "StatusName"
		Public Const POItem As String = "POItem"
		Public Const AppCommand As String = "AppCommand"

		''' <summary>
		''' Returns Nothing for a name not in the table, because a missing Hashtable key yields
		''' Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock lets only one thread fill the table; later calls find it already built and
			' skip the fill.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(ID) = _PurchaseOrderStatus.PropertyNames.ID
				ht(StatusKey) = _PurchaseOrderStatus.PropertyNames.StatusKey
				ht(StatusName) = _PurchaseOrderStatus.PropertyNames.StatusName
				ht(POItem) = _PurchaseOrderStatus.PropertyNames.POItem
				ht(AppCommand) = _PurchaseOrderStatus.PropertyNames.AppCommand

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Shared by all instances and filled once, on the first lookup.
		''' </summary>
		Shared Private ht As Hashtable = nothing		

	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const ID As String = "ID"
		Public Const StatusKey As String = "StatusKey"
		Public Const StatusName As String = "StatusName"
		Public Const POItem As String = "POItem"
		Public Const AppCommand As String = "AppCommand"

		''' <summary>
		''' Same lazy, locked build as ToPropertyName, mapping property names back to column names;
		''' an unknown name gives Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(ID) = _PurchaseOrderStatus.ColumnNames.ID
				ht(StatusKey) = _PurchaseOrderStatus.ColumnNames.StatusKey
				ht(StatusName) = _PurchaseOrderStatus.ColumnNames.StatusName
				ht(POItem) = _PurchaseOrderStatus.ColumnNames.POItem
				ht(AppCommand) = _PurchaseOrderStatus.ColumnNames.AppCommand

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = nothing				

	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ properties, which expose each column as text.
	''' </summary>
	Public class StringPropertyNames
			
		Public Const ID As String = "s_ID"
		Public Const StatusKey As String = "s_StatusKey"
		Public Const StatusName As String = "s_StatusName"
		Public Const POItem As String = "s_POItem"
		Public Const AppCommand As String = "s_AppCommand"
	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors read and write this column of the current row through the base class
		''' helpers.
		''' </summary>
		Public Overridable Property ID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ID)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ID, Value)
			End Set
		End Property

		Public Overridable Property StatusKey As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.StatusKey)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.StatusKey, Value)
			End Set
		End Property

		Public Overridable Property StatusName As String
			Get
				Return MyBase.GetString(ColumnNames.StatusName)
			End Get
			Set
				MyBase.SetString(ColumnNames.StatusName, Value)
			End Set
		End Property

		Public Overridable Property POItem As String
			Get
				Return MyBase.GetString(ColumnNames.POItem)
			End Get
			Set
				MyBase.SetString(ColumnNames.POItem, Value)
			End Set
		End Property

		Public Overridable Property AppCommand As String
			Get
				Return MyBase.GetString(ColumnNames.AppCommand)
			End Get
			Set
				MyBase.SetString(ColumnNames.AppCommand, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Null maps to an empty string on read, and an empty string writes a database null. For
		''' example, setting s_ID to an empty string marks ID null, while setting it to "42"
		''' converts the text through SetIntegerAsString and stores it via the ID property.
		''' </summary>
		Public Overridable Property s_ID As String
			Get
				If Me.IsColumnNull(ColumnNames.ID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ID)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ID)
				Else
					Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_StatusKey As String
			Get
				If Me.IsColumnNull(ColumnNames.StatusKey) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.StatusKey)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.StatusKey)
				Else
					Me.StatusKey = MyBase.SetIntegerAsString(ColumnNames.StatusKey, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For string columns an empty string is never stored as text through this property; it
		''' always becomes a null.
		''' </summary>
		Public Overridable Property s_StatusName As String
			Get
				If Me.IsColumnNull(ColumnNames.StatusName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.StatusName)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.StatusName)
				Else
					Me.StatusName = MyBase.SetStringAsString(ColumnNames.StatusName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_POItem As String
			Get
				If Me.IsColumnNull(ColumnNames.POItem) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.POItem)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.POItem)
				Else
					Me.POItem = MyBase.SetStringAsString(ColumnNames.POItem, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_AppCommand As String
			Get
				If Me.IsColumnNull(ColumnNames.AppCommand) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.AppCommand)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AppCommand)
				Else
					Me.AppCommand = MyBase.SetStringAsString(ColumnNames.AppCommand, Value)
				End If
			End Set
		End Property


	#End Region  

	#Region "Where Clause"
    ''' <summary>
    ''' Created on first access and kept until FlushData clears it, so conditions set through it
    ''' build up on this entity's query.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
		Get
			if _whereClause Is Nothing then
				_whereClause = new WhereClause(Me)
			End If
			
			return _whereClause
		End Get
	End Property
	
	Private _whereClause as WhereClause = nothing

	''' <summary>
	''' Each column property adds an equality condition the first time it is read and then returns
	''' the same WhereParameter. Setting its value again changes that one condition rather than
	''' adding another.
	''' </summary>
	Public class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub		
		
		''' <summary>
		''' Unlike the cached properties below, each read of a TearOff property adds a new
		''' WhereParameter to the query, which allows several conditions on one column. For example,
		''' two reads of TearOff.StatusKey give two separate conditions.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffWhereParameter = nothing
	
			
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ID() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID, WhereParameter.Operand.Equal)
					' The condition joins the query as soon as the property is read, before any
					' value is set on it.
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property StatusKey() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.StatusKey, Parameters.StatusKey, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property StatusName() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.StatusName, Parameters.StatusName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property POItem() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.POItem, Parameters.POItem, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property AppCommand() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.AppCommand, Parameters.AppCommand, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property


			Private _clause as WhereClause
		End Class
	
		Public ReadOnly Property ID() As WhereParameter 
			Get
				' Caching the first parameter makes repeated reads of Where.ID reuse one
				' condition.
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
			End Get
		End Property

		Public ReadOnly Property StatusKey() As WhereParameter 
			Get
				If _StatusKey_W Is Nothing Then
					_StatusKey_W = TearOff.StatusKey
				End If
				Return _StatusKey_W
			End Get
		End Property

		Public ReadOnly Property StatusName() As WhereParameter 
			Get
				If _StatusName_W Is Nothing Then
					_StatusName_W = TearOff.StatusName
				End If
				Return _StatusName_W
			End Get
		End Property

		Public ReadOnly Property POItem() As WhereParameter 
			Get
				If _POItem_W Is Nothing Then
					_POItem_W = TearOff.POItem
				End If
				Return _POItem_W
			End Get
		End Property

		Public ReadOnly Property AppCommand() As WhereParameter 
			Get
				If _AppCommand_W Is Nothing Then
					_AppCommand_W = TearOff.AppCommand
				End If
				Return _AppCommand_W
			End Get
		End Property

		Private _ID_W As WhereParameter = Nothing
		Private _StatusKey_W As WhereParameter = Nothing
		Private _StatusName_W As WhereParameter = Nothing
		Private _POItem_W As WhereParameter = Nothing
		Private _AppCommand_W As WhereParameter = Nothing

		''' <summary>
		''' Clears both the cached parameters and the query's where list. Clearing only the cache
		''' would leave old conditions in the query, and clearing only the query would keep cached
		''' parameters that are no longer part of it.
		''' </summary>
		Public Sub WhereClauseReset()

		_ID_W = Nothing
		_StatusKey_W = Nothing
		_StatusName_W = Nothing
		_POItem_W = Nothing
		_AppCommand_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
	End Class	


    ''' <summary>
    ''' Same lazy pattern as Where, for aggregate parameters; FlushData also drops this clause.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
		Get
			if _aggregateClause Is Nothing then
				_aggregateClause = new AggregateClause(Me)
			End If
			
			return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause as AggregateClause = nothing	

	''' <summary>
	''' Mirrors WhereClause: the cached properties add one AggregateParameter per column, and
	''' TearOff adds a new one on each read.
	''' </summary>
	Public Class AggregateClause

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

		Private _tearOff As TearOffAggregateParameter = Nothing

	
		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
			Public ReadOnly Property ID() As AggregateParameter
				Get
					' Built from only the column name and a fresh parameter; any aggregate setting
					' is made on the returned object, which is already in the query.
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property StatusKey() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.StatusKey, Parameters.StatusKey)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property StatusName() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.StatusName, Parameters.StatusName)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property POItem() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.POItem, Parameters.POItem)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property AppCommand() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.AppCommand, Parameters.AppCommand)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
	
		Public ReadOnly Property ID() As AggregateParameter 
			Get
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
			End Get
		End Property

		Public ReadOnly Property StatusKey() As AggregateParameter 
			Get
				If _StatusKey_W Is Nothing Then
					_StatusKey_W = TearOff.StatusKey
				End If
				Return _StatusKey_W
			End Get
		End Property

		Public ReadOnly Property StatusName() As AggregateParameter 
			Get
				If _StatusName_W Is Nothing Then
					_StatusName_W = TearOff.StatusName
				End If
				Return _StatusName_W
			End Get
		End Property

		Public ReadOnly Property POItem() As AggregateParameter 
			Get
				If _POItem_W Is Nothing Then
					_POItem_W = TearOff.POItem
				End If
				Return _POItem_W
			End Get
		End Property

		Public ReadOnly Property AppCommand() As AggregateParameter 
			Get
				If _AppCommand_W Is Nothing Then
					_AppCommand_W = TearOff.AppCommand
				End If
				Return _AppCommand_W
			End Get
		End Property

		Private _ID_W As AggregateParameter = Nothing
		Private _StatusKey_W As AggregateParameter = Nothing
		Private _StatusName_W As AggregateParameter = Nothing
		Private _POItem_W As AggregateParameter = Nothing
		Private _AppCommand_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the same way as WhereClauseReset, for the cached aggregate parameters and the
		''' query's aggregate list.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ID_W = Nothing
		_StatusKey_W = Nothing
		_StatusName_W = Nothing
		_POItem_W = Nothing
		_AppCommand_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
	End Class	


	#End Region	
	
	#Region "Command Overrides"	
	
	''' <summary>
	''' Insert and update share CreateParameters, so both send every column with the same names and
	''' bindings.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	  
	    Dim cmd As SqlCommand = New SqlCommand
    	cmd.CommandType = CommandType.StoredProcedure
    	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderStatusInsert]"  
    	
    	Me.CreateParameters(cmd)
    	
		' ID becomes an output parameter so the value the procedure returns can flow back into the
		' row's ID column. Parameters.ID is created here only to get its name, @ID, for the
		' lookup.
		cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output
		
    		
		Return cmd   
	  
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	        
		Dim cmd As SqlCommand = New SqlCommand       
	    cmd.CommandType = CommandType.StoredProcedure
    	cmd.CommandText =   "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderStatusUpdate]"
    	
    	' Every column, including ID, is passed as input, so the procedure receives the key along
    	' with the new values.
    	Me.CreateParameters(cmd)
    	
    	Return cmd
    
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
  
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
    	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PurchaseOrderStatusDelete]"

		' Only the key is sent, taken from the row's Current version.
		Dim p As SqlParameter 
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current

    	Return cmd
    
	End Function	
	
	''' <summary>
	''' SourceColumn ties each parameter to a row column. When the base class runs the command for a
	''' row, each parameter takes that row's Current value.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		
		Dim p As SqlParameter	
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current
		
		p = cmd.Parameters.Add(Parameters.StatusKey)
		p.SourceColumn = ColumnNames.StatusKey
		p.SourceVersion = DataRowVersion.Current
		
		p = cmd.Parameters.Add(Parameters.StatusName)
		p.SourceColumn = ColumnNames.StatusName
		p.SourceVersion = DataRowVersion.Current
		
		p = cmd.Parameters.Add(Parameters.POItem)
		p.SourceColumn = ColumnNames.POItem
		p.SourceVersion = DataRowVersion.Current
		
		p = cmd.Parameters.Add(Parameters.AppCommand)
		p.SourceColumn = ColumnNames.AppCommand
		p.SourceVersion = DataRowVersion.Current
		
	End Sub	
	
	#End Region	
	
End Class
End Namespace
