' Maps the CalendarEvent table's three columns (CalendarEventId, Name, Description) onto a dOOdads
' SQL Server entity. Rows are loaded and saved only through stored procedures whose names are
' built from SchemaStoredProcedure. The Where and Aggregate clause objects are created on first
' use and hold per-column parameters, which they add to the shared Query. FlushData discards both
' clauses. The Parameters, ColumnNames and PropertyNames classes are the common source of names
' and SQL types for the typed properties, the string properties and the insert, update and delete
' commands.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads	

#End Region
	
''' <summary>
''' MustInherit, so callers use a concrete subclass; every column access goes through the base
''' class's row-accessor methods, keyed by the ColumnNames constants.
''' </summary>
Public MustInherit Class _CalendarEvent
	Inherits SqlClientEntity

	''' <summary>
	''' Both the query source and the mapping name are the CalendarEvent table name.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "CalendarEvent"
		Me.MappingName = "CalendarEvent"
	End Sub
		
	#Region "Where Clause"
    ''' <summary>
    ''' Holds one cached WhereParameter per column for the owning entity; reading a column property
    ''' registers its filter on the entity's Query.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' The tear-off object is created once per clause and then reused; only its properties, not
		''' the object itself, add parameters.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If
				return _tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Each property read builds a new Equal-operand WhereParameter and appends it to the
		''' Query. Reading TearOff.Name twice therefore adds two filters on Name, which lets one
		''' column carry more than one condition.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property CalendarEventId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CalendarEventId, Parameters.CalendarEventId, WhereParameter.Operand.Equal)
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


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Cached wrappers over the tear-off. Reading Where.CalendarEventId twice adds only one
		''' parameter, because the second read returns the field set by the first.
		''' </summary>
		Public ReadOnly Property CalendarEventId() As WhereParameter 
			Get
				If _CalendarEventId_W Is Nothing Then
					_CalendarEventId_W = TearOff.CalendarEventId
				End If
				Return _CalendarEventId_W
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

		''' <summary>
		''' Each field stays Nothing until its property is first read, and is cleared again by
		''' WhereClauseReset.
		''' </summary>
		Private _CalendarEventId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		
		''' <summary>
		''' The cached fields must be cleared along with the Query's list; otherwise the next
		''' property read would return a parameter that is no longer in the query.
		''' </summary>
		Public Sub WhereClauseReset()

			_CalendarEventId_W = Nothing
			_Name_W = Nothing
			_Description_W = Nothing
				Me._entity.Query.FlushWhereParameters()
	
		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Created lazily and bound to this entity; FlushData sets it back to Nothing, so the next read
	''' builds a fresh clause.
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
    ''' Mirrors WhereClause, but registers AggregateParameters through AddAggregateParameter and has
    ''' no operand.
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
				return _tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		''' <summary>
		''' Like the where tear-off, each read adds a new aggregate parameter, so repeated reads add
		''' duplicates on the same column.
		''' </summary>
		Public ReadOnly Property CalendarEventId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CalendarEventId, Parameters.CalendarEventId)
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

		''' <summary>
		''' Cached so that repeated reads of Aggregate.CalendarEventId register the parameter once
		''' until AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property CalendarEventId() As AggregateParameter 
			Get
				If _CalendarEventId_W Is Nothing Then
					_CalendarEventId_W = TearOff.CalendarEventId
				End If
				Return _CalendarEventId_W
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

		Private _CalendarEventId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached fields and the Query's aggregate list together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CalendarEventId_W = Nothing
		_Name_W = Nothing
		_Description_W = Nothing
			Me._entity.Query.FlushAggregateParameters()
		
		End Sub
	
		Private _entity As BusinessEntity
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
	''' The clauses are dropped before the base data is flushed, so cached parameters from a
	''' previous query are not reused.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub
		
	
	''' <summary>
	''' Runs the load-all procedure with a Nothing parameter dictionary; the Boolean comes straight
	''' from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim procParams As ListDictionary = Nothing
		

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CalendarEventLoadAll]", procParams, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal CalendarEventId As Int32) As Boolean

		Dim procParams As ListDictionary = New ListDictionary()
		procParams.Add(_CalendarEvent.Parameters.CalendarEventId, CalendarEventId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CalendarEventLoadByPrimaryKey]", procParams, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter on each read. A SqlParameter can belong to only
	''' one command's collection, so each command gets its own instance.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property CalendarEventId As SqlParameter
			Get
				' The size argument 0 has no effect for a fixed-size Int type.
				Return New SqlParameter("@CalendarEventId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' The sizes 25 and 200 are the VarChar lengths sent for Name and Description.
				Return New SqlParameter("@Name", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.VarChar, 200)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
    Public class ColumnNames
		
		Public Const CalendarEventId As String = "CalendarEventId"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		''' <summary>
		''' Builds the column-to-property table under a lock on first call, then looks the name up.
		''' An unknown name yields Nothing, because a Hashtable miss returns Nothing and CType of
		''' Nothing to String is Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(CalendarEventId) = _CalendarEvent.PropertyNames.CalendarEventId
				ht(Name) = _CalendarEvent.PropertyNames.Name
				ht(Description) = _CalendarEvent.PropertyNames.Description

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	 End Class
    #End Region	

	#Region "PropertyNames"
    ''' <summary>
    ''' Reverse of ColumnNames.ToPropertyName, with its own lazily built table and the same Nothing
    ''' result for unknown names.
    ''' </summary>
    Public class PropertyNames
		
		Public Const CalendarEventId As String = "CalendarEventId"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(CalendarEventId) = _CalendarEvent.ColumnNames.CalendarEventId
				ht(Name) = _CalendarEvent.ColumnNames.Name
				ht(Description) = _CalendarEvent.ColumnNames.Description

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
    End Class
    #End Region	
	
	#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string properties below, for callers that refer to them by name.
    ''' </summary>
    Public class StringPropertyNames
		
		Public Const CalendarEventId As String = "s_CalendarEventId"
		Public Const Name As String = "s_Name"
		Public Const Description As String = "s_Description"

    End Class
    #End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors read and write the current row by column name through the base class.
		''' </summary>
		Public Overridable Property CalendarEventId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.CalendarEventId)
			End Get
			Set (ByVal Value As Int32)
				MyBase.SetInteger(ColumnNames.CalendarEventId, Value)
			End Set
		End Property

		Public Overridable Property Name As String
			Get
				Return MyBase.GetString(ColumnNames.Name)
			End Get
			Set (ByVal Value As String)
				MyBase.SetString(ColumnNames.Name, Value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set (ByVal Value As String)
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 


		''' <summary>
		''' A null column reads as String.Empty, and String.Empty written back sets the column to
		''' null. For example, setting s_Name to "" stores DB null, not an empty string, and a null
		''' Name reads back as "".
		''' </summary>
		Public Overridable Property s_CalendarEventId As String
			Get
				If Me.IsColumnNull(ColumnNames.CalendarEventId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CalendarEventId)
				End If
			End Get
			Set (ByVal Value As String)
				' Only the exact empty string maps to null; any other text goes through the base
				' class's string conversion for the column.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CalendarEventId)
				Else
					Me.CalendarEventId = MyBase.SetIntegerAsString(ColumnNames.CalendarEventId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set (ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set (ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property


	#End Region		

	''' <summary>
	''' The insert command carries all three columns, taken from the current row version.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventInsert]"	

		CreateParameters(cmd)
		
		' CalendarEventId is switched to Output after CreateParameters has added it as input. The
		' value the procedure sets can then flow back into the row's CalendarEventId column
		' through its SourceColumn mapping.
		cmd.Parameters(Parameters.CalendarEventId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
		
	End Function
	
	''' <summary>
	''' The update command sends all three columns as input, including CalendarEventId.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventUpdate]"	

		CreateParameters(cmd)
		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Delete needs only the key, so it adds just the CalendarEventId parameter instead of calling
	''' CreateParameters.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventDelete]"
		
		' Add the parameters.
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CalendarEventId)			
		p.SourceColumn = ColumnNames.CalendarEventId
		p.SourceVersion = DataRowVersion.Current

		
		
		Return cmd
		
	End Function	
	
	''' <summary>
	''' Shared by the insert and update commands. Each parameter is bound to its column by
	''' SourceColumn, so values come from each row being saved rather than being set here.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		' Add the parameters.
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CalendarEventId)
		p.SourceColumn = ColumnNames.CalendarEventId
		' The Current row version sends the values as edited, not the values originally loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current


	End Sub	

End Class
