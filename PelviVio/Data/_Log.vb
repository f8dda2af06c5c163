' Maps a "Log" table to an entity for the dOOdads framework. It gives each of seven columns a
' typed property and a string property, and the string properties turn an empty string into a
' database null. The Where and Aggregate properties create clause objects on first use. Each
' per-column property on those clauses creates a parameter and registers it on the entity's Query,
' and FlushData discards both clause objects. Rows are loaded through stored procedures. The
' insert, update and delete commands bind parameters to DataRow columns by column name, using the
' names in ColumnNames.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _Log
    Inherits SqlClientEntity

    Public Sub New() 
        ' Both names are set to the same table name, and the base entity reads them when it
        ' queries and maps this table.
        Me.QuerySource = "Log"
        Me.MappingName = "Log"
    End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	Public Overrides Sub FlushData()
		' Dropping the cached clause objects before the base flush makes the next read of Where or
		' Aggregate build a new clause with empty per-column caches. Without this, parameters
		' cached from before the flush would be handed back again.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	' ************************************************************************************************************************************************
	' 'Parameters' collection class definitions.  Only parameters which require that there be a SINGLE instance during runtime will be found here
	' ************************************************************************************************************************************************
	Protected class Parameters 					

		''' <summary>
		''' Every getter builds a new SqlParameter on each read, so each command that adds one gets
		''' its own instance. ADO.NET lets a SqlParameter belong to only one parameter collection at
		''' a time.
		''' </summary>
		Public Shared ReadOnly Property LogId As SqlParameter
			Get
				Return New SqlParameter("@LogId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Created As SqlParameter
			Get
				Return New SqlParameter("@Created", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Thread As SqlParameter
			Get
				' The sizes of the VarChar parameters cap their length: Thread 255, Level 50,
				' Logger 255, Message 4000 and Exception 2000. The Int and DateTime parameters
				' pass size 0 because their type fixes the width.
				Return New SqlParameter("@Thread", SqlDbType.VarChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property Level As SqlParameter
			Get
				Return New SqlParameter("@Level", SqlDbType.VarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property Logger As SqlParameter
			Get
				Return New SqlParameter("@Logger", SqlDbType.VarChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property Message As SqlParameter
			Get
				Return New SqlParameter("@Message", SqlDbType.VarChar, 4000)
			End Get
		End Property

		Public Shared ReadOnly Property Exception As SqlParameter
			Get
				Return New SqlParameter("@Exception", SqlDbType.VarChar, 2000)
			End Get
		End Property

	End Class
  
    #Region "Whereclause Class"

    ''' <summary>
    ''' Created once per entity on first read and then reused until FlushData sets the field back to
    ''' Nothing.
    ''' </summary>
    Public Overloads ReadOnly Property Where() As WhereClause
		Get
			if Me._whereClause Is nothing Then
				Me._whereClause = New WhereClause(Me)
			End If

			return Me._whereClause
		End Get
	End Property

	''' <summary>
	''' Offers two ways to filter a column. A cached property such as LogId registers one
	''' WhereParameter on the first read and returns that same object afterwards. A TearOff property
	''' creates and registers a new parameter on every read, so one column can carry several
	''' conditions, such as two conditions on Created.
	''' </summary>
	Public class WhereClause
    
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' The tear-off object holds no state except its link back to this clause, so one instance
		''' per clause is enough.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				if Me._tearOff Is Nothing Then
					 Me._tearOff = new TearOffWhereParameter(Me)
				End If

				return Me._tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Each property builds a WhereParameter with the Equal operand and adds it to the entity's
		''' Query as soon as it is read. Reading Created twice here therefore registers two separate
		''' conditions.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property LogId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.LogId, Parameters.LogId, WhereParameter.Operand.Equal)
					' Reaches the private _entity field of the enclosing WhereClause, which a
					' nested class may do in VB. Every parameter therefore lands on the Query of
					' the entity that created this clause.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Created() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Created, Parameters.Created, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Thread() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Thread, Parameters.Thread, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Level() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Level, Parameters.Level, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Logger() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Logger, Parameters.Logger, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Message() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Message, Parameters.Message, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Exception() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Exception, Parameters.Exception, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read goes through TearOff.LogId and so registers a parameter. Later reads
		''' return the cached object without adding anything. Reading Where.LogId three times leaves
		''' exactly one LogId condition on the Query.
		''' </summary>
		Public ReadOnly Property LogId() As WhereParameter 
			Get
				If _LogId_W Is Nothing Then
					_LogId_W = TearOff.LogId
				End If
				Return _LogId_W
			End Get
		End Property

		Public ReadOnly Property Created() As WhereParameter 
			Get
				If _Created_W Is Nothing Then
					_Created_W = TearOff.Created
				End If
				Return _Created_W
			End Get
		End Property

		Public ReadOnly Property Thread() As WhereParameter 
			Get
				If _Thread_W Is Nothing Then
					_Thread_W = TearOff.Thread
				End If
				Return _Thread_W
			End Get
		End Property

		Public ReadOnly Property Level() As WhereParameter 
			Get
				If _Level_W Is Nothing Then
					_Level_W = TearOff.Level
				End If
				Return _Level_W
			End Get
		End Property

		Public ReadOnly Property Logger() As WhereParameter 
			Get
				If _Logger_W Is Nothing Then
					_Logger_W = TearOff.Logger
				End If
				Return _Logger_W
			End Get
		End Property

		Public ReadOnly Property Message() As WhereParameter 
			Get
				If _Message_W Is Nothing Then
					_Message_W = TearOff.Message
				End If
				Return _Message_W
			End Get
		End Property

		Public ReadOnly Property Exception() As WhereParameter 
			Get
				If _Exception_W Is Nothing Then
					_Exception_W = TearOff.Exception
				End If
				Return _Exception_W
			End Get
		End Property

		Private _LogId_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _Thread_W As WhereParameter = Nothing
		Private _Level_W As WhereParameter = Nothing
		Private _Logger_W As WhereParameter = Nothing
		Private _Message_W As WhereParameter = Nothing
		Private _Exception_W As WhereParameter = Nothing

		''' <summary>
		''' Clearing the caches and flushing the Query must happen together. If only the caches were
		''' cleared, the old conditions would stay in the Query. If only the Query were flushed, the
		''' cached properties would keep returning parameters that are no longer registered, and
		''' values set on them would not reach the query.
		''' </summary>
		Public Sub WhereClauseReset()

			_LogId_W = Nothing
			_Created_W = Nothing
			_Thread_W = Nothing
			_Level_W = Nothing
			_Logger_W = Nothing
			_Message_W = Nothing
			_Exception_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' Typed as BusinessEntity rather than _Log, so the clause only uses the Query that the
		''' base entity exposes.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Created on first read like Where, and reset to Nothing by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
		Get
			if Me._aggregateClause Is nothing Then
				Me._aggregateClause = New AggregateClause(Me)
			End If

			return Me._aggregateClause
		End Get
	End Property

	''' <summary>
	''' Mirrors WhereClause. Cached properties register one AggregateParameter per column, and
	''' TearOff registers a new one on every read.
	''' </summary>
	Public class AggregateClause
    
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				if Me._tearOff Is Nothing Then
					 Me._tearOff = new TearOffAggregateParameter(Me)
				End If

				return Me._tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
			Public ReadOnly Property LogId() As AggregateParameter
				Get
					' The local is named where, but it holds an AggregateParameter. It takes only
					' a column name and a parameter, with no operand.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LogId, Parameters.LogId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Created() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Created, Parameters.Created)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Thread() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Thread, Parameters.Thread)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Level() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Level, Parameters.Level)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Logger() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Logger, Parameters.Logger)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Message() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Message, Parameters.Message)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Exception() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Exception, Parameters.Exception)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' The first read registers through TearOff.LogId. Later reads return the same cached
		''' AggregateParameter without registering again.
		''' </summary>
		Public ReadOnly Property LogId() As AggregateParameter 
			Get
				If _LogId_W Is Nothing Then
					_LogId_W = TearOff.LogId
				End If
				Return _LogId_W
			End Get
		End Property

		Public ReadOnly Property Created() As AggregateParameter 
			Get
				If _Created_W Is Nothing Then
					_Created_W = TearOff.Created
				End If
				Return _Created_W
			End Get
		End Property

		Public ReadOnly Property Thread() As AggregateParameter 
			Get
				If _Thread_W Is Nothing Then
					_Thread_W = TearOff.Thread
				End If
				Return _Thread_W
			End Get
		End Property

		Public ReadOnly Property Level() As AggregateParameter 
			Get
				If _Level_W Is Nothing Then
					_Level_W = TearOff.Level
				End If
				Return _Level_W
			End Get
		End Property

		Public ReadOnly Property Logger() As AggregateParameter 
			Get
				If _Logger_W Is Nothing Then
					_Logger_W = TearOff.Logger
				End If
				Return _Logger_W
			End Get
		End Property

		Public ReadOnly Property Message() As AggregateParameter 
			Get
				If _Message_W Is Nothing Then
					_Message_W = TearOff.Message
				End If
				Return _Message_W
			End Get
		End Property

		Public ReadOnly Property Exception() As AggregateParameter 
			Get
				If _Exception_W Is Nothing Then
					_Exception_W = TearOff.Exception
				End If
				Return _Exception_W
			End Get
		End Property

		Private _LogId_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _Thread_W As AggregateParameter = Nothing
		Private _Level_W As AggregateParameter = Nothing
		Private _Logger_W As AggregateParameter = Nothing
		Private _Message_W As AggregateParameter = Nothing
		Private _Exception_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and then flushes the aggregate parameters on the Query.
		''' This keeps the caches and the Query in step, for the same reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_LogId_W = Nothing
		_Created_W = Nothing
		_Thread_W = Nothing
		_Level_W = Nothing
		_Logger_W = Nothing
		_Message_W = Nothing
		_Exception_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    #End Region	
	
	''' <summary>
	''' Both fields start as Nothing, and the Where and Aggregate getters fill them on first use.
	''' FlushData returns them to Nothing.
	''' </summary>
	Private _whereClause As WhereClause = nothing
	Private _aggregateClause As AggregateClause = nothing
		
	''' <summary>
	''' Passes Nothing for the parameter list, because the load-all procedure takes no arguments.
	''' The SchemaStoredProcedure prefix is placed inside the square brackets, just before the
	''' procedure name.
	''' </summary>
	Public Function LoadAll() As Boolean

		Dim myParams As ListDictionary = Nothing
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_LogLoadAll]", myParams, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal LogId As Integer) As Boolean

		Dim myParams As ListDictionary = New ListDictionary()
		myParams.Add(Parameters.LogId, LogId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_LogLoadByPrimaryKey]", myParams, CommandType.StoredProcedure)

	End Function

	#Region "Columns Struct"
	Public class ColumnNames
		
		Public Const LogId As String = "LogId"
		Public Const Created As String = "Created"
		Public Const Thread As String = "Thread"
		Public Const Level As String = "Level"
		Public Const Logger As String = "Logger"
		Public Const Message As String = "Message"
		Public Const Exception As String = "Exception"

		''' <summary>
		''' The lookup table is built only once, under a lock on the type object. Later calls find
		''' ht already set and only read from it. A name that is not in the table gives Nothing,
		''' because the Hashtable indexer returns Nothing for a missing key. Keys are
		''' case-sensitive, so "Level" maps to "Level" but "level" gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
							
				ht = new Hashtable
				
				ht(LogId) = _Log.PropertyNames.LogId
				ht(Created) = _Log.PropertyNames.Created
				ht(Thread) = _Log.PropertyNames.Thread
				ht(Level) = _Log.PropertyNames.Level
				ht(Logger) = _Log.PropertyNames.Logger
				ht(Message) = _Log.PropertyNames.Message
				ht(Exception) = _Log.PropertyNames.Exception

			End If
			End SyncLock
			
			' The read happens outside the lock. The table is never changed after the lock block
			' fills it.
			Return CType(ht(columnName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames Struct"
	Public class PropertyNames
		
		Public Const LogId As String = "LogId"
		Public Const Created As String = "Created"
		Public Const Thread As String = "Thread"
		Public Const Level As String = "Level"
		Public Const Logger As String = "Logger"
		Public Const Message As String = "Message"
		Public Const Exception As String = "Exception"

		''' <summary>
		''' The reverse of ColumnNames.ToPropertyName, with the same once-only, locked construction.
		''' Because the column and property names here are identical, each known name maps to
		''' itself, and an unknown name gives Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
							
				ht = new Hashtable
				
				ht(LogId) = _Log.ColumnNames.LogId
				ht(Created) = _Log.ColumnNames.Created
				ht(Thread) = _Log.ColumnNames.Thread
				ht(Level) = _Log.ColumnNames.Level
				ht(Logger) = _Log.ColumnNames.Logger
				ht(Message) = _Log.ColumnNames.Message
				ht(Exception) = _Log.ColumnNames.Exception

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class	
	#End Region	
	
	#Region "StringPropertyNames Struct"
	''' <summary>
	''' These names match the s_ properties below, which let callers read and write every column as
	''' text.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const LogId As String = "s_LogId"
		Public Const Created As String = "s_Created"
		Public Const Thread As String = "s_Thread"
		Public Const Level As String = "s_Level"
		Public Const Logger As String = "s_Logger"
		Public Const Message As String = "s_Message"
		Public Const Exception As String = "s_Exception"

	End Class	
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes go through the base entity by column name, so the column constants in
		''' ColumnNames must match the column names in the loaded data.
		''' </summary>
		Public Overridable Property LogId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.LogId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.LogId, Value)
			End Set
		End Property

		Public Overridable Property Created As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.Created)
			End Get
			Set
				MyBase.SetDateTime(ColumnNames.Created, Value)
			End Set
		End Property

		Public Overridable Property Thread As String
			Get
				Return MyBase.GetString(ColumnNames.Thread)
			End Get
			Set
				MyBase.SetString(ColumnNames.Thread, Value)
			End Set
		End Property

		Public Overridable Property Level As String
			Get
				Return MyBase.GetString(ColumnNames.Level)
			End Get
			Set
				MyBase.SetString(ColumnNames.Level, Value)
			End Set
		End Property

		Public Overridable Property Logger As String
			Get
				Return MyBase.GetString(ColumnNames.Logger)
			End Get
			Set
				MyBase.SetString(ColumnNames.Logger, Value)
			End Set
		End Property

		Public Overridable Property Message As String
			Get
				Return MyBase.GetString(ColumnNames.Message)
			End Get
			Set
				MyBase.SetString(ColumnNames.Message, Value)
			End Set
		End Property

		Public Overridable Property Exception As String
			Get
				Return MyBase.GetString(ColumnNames.Exception)
			End Get
			Set
				MyBase.SetString(ColumnNames.Exception, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads as an empty string, which avoids calling the typed getter on a null
		''' value. Any other value is formatted by GetIntegerAsString.
		''' </summary>
		Public Overridable Property s_LogId As String
			Get
				If Me.IsColumnNull(ColumnNames.LogId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.LogId)
				End If
			End Get
			Set(Value As String)
				' VB string equality treats Nothing as equal to String.Empty, so assigning either
				' one stores a database null. A string of spaces is not empty and goes on to
				' conversion.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.LogId)
				Else
					' The text is converted by SetIntegerAsString and then assigned through the
					' overridable LogId property, so a subclass override of LogId also sees string
					' writes. Assigning "42" ends up setting LogId to 42.
					Me.LogId = MyBase.SetIntegerAsString(ColumnNames.LogId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Created As String
			Get
				If Me.IsColumnNull(ColumnNames.Created) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.Created)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Created)
				Else
					' The date text is parsed by SetDateTimeAsString and then stored through the
					' Created property. A subclass that overrides Created therefore also handles
					' text assignments.
					Me.Created = MyBase.SetDateTimeAsString(ColumnNames.Created, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Thread As String
			Get
				If Me.IsColumnNull(ColumnNames.Thread) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Thread)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Thread)
				Else
					' String columns make the same round trip as the other columns through
					' SetStringAsString and the typed property. Only an empty value or Nothing is
					' stored as null.
					Me.Thread = MyBase.SetStringAsString(ColumnNames.Thread, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Level As String
			Get
				If Me.IsColumnNull(ColumnNames.Level) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Level)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Level)
				Else
					Me.Level = MyBase.SetStringAsString(ColumnNames.Level, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Logger As String
			Get
				If Me.IsColumnNull(ColumnNames.Logger) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Logger)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Logger)
				Else
					Me.Logger = MyBase.SetStringAsString(ColumnNames.Logger, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Message As String
			Get
				If Me.IsColumnNull(ColumnNames.Message) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Message)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Message)
				Else
					Me.Message = MyBase.SetStringAsString(ColumnNames.Message, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Exception As String
			Get
				If Me.IsColumnNull(ColumnNames.Exception) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Exception)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Exception)
				Else
					Me.Exception = MyBase.SetStringAsString(ColumnNames.Exception, Value)
				End If
			End Set
		End Property


	#End Region  	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_LogInsert]" 
	
		CreateParameters(cmd)

		' Parameters.LogId builds a new instance here only to read its name, "@LogId". The
		' parameter that actually changes is the one already in cmd.Parameters.
		cmd.Parameters(Parameters.LogId.ParameterName).Direction = ParameterDirection.Output
		
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_LogUpdate]" 

		CreateParameters(cmd)

		Return cmd

	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_LogDelete]" 

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.LogId)
		p.SourceColumn = ColumnNames.LogId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function	
	
	''' <summary>
	''' Adds one parameter per column, each bound by SourceColumn to the column of the same name and
	''' reading DataRowVersion.Current. A column that has no entry here would never reach the insert
	''' or update procedure.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.LogId)
		p.SourceColumn = ColumnNames.LogId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Thread)
		p.SourceColumn = ColumnNames.Thread
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Level)
		p.SourceColumn = ColumnNames.Level
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Logger)
		p.SourceColumn = ColumnNames.Logger
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Message)
		p.SourceColumn = ColumnNames.Message
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Exception)
		p.SourceColumn = ColumnNames.Exception
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
End Class
End Namespace
