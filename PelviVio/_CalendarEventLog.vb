' Maps the CalendarEventLog data source onto a dOOdads SqlClientEntity. Typed and string-typed
' properties read and write row columns by name. Insert, update and delete go through stored
' procedures whose parameters are bound to those same columns, and loading runs the LoadAll or
' LoadByPrimaryKey procedures through the base LoadFromSql. Queries are built by reading members
' of Where and Aggregate: each read creates a parameter and registers it on the entity's Query
' object, and the clause objects cache those parameters until a reset or FlushData. ColumnNames,
' PropertyNames and Parameters supply the names and the new SqlParameter objects that every other
' part keys on.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit, so only a derived class can be created. Its members are Overridable so that derived
''' class can change how each column is read or written.
''' </summary>
Public MustInherit Class _CalendarEventLog
	Inherits SqlClientEntity

	''' <summary>
	''' QuerySource and MappingName are both set to the same name. If the underlying object is
	''' renamed, both must change together.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "CalendarEventLog"
		Me.MappingName = "CalendarEventLog"
	End Sub
		
#Region "Where Clause"
    ''' <summary>
    ''' Holds the entity being filtered and a cache of one WhereParameter per column, so that
    ''' reading a column property here registers a condition only the first time.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Built once per clause and reused. It holds no state beyond the clause reference, so it
		''' never needs resetting.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

#Region "TearOff's"
		''' <summary>
		''' Each property here builds a new WhereParameter with the Equal operand and adds it to the
		''' query on every read. Reading TimeIn twice therefore gives two independent conditions on
		''' the same column, for example a lower and an upper bound. Keep the returned object to
		''' configure it.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property CalendarEventLogId() As WhereParameter
				Get
					' Parameters.CalendarEventLogId returns a fresh SqlParameter on each call, so
					' every condition carries its own parameter instance.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CalendarEventLogId, Parameters.CalendarEventLogId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter: merely reading the property adds a
					' condition to the query, even if the caller discards the result.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Username() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Username, Parameters.Username, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TimeIn() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TimeIn, Parameters.TimeIn, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TimeOut() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TimeOut, Parameters.TimeOut, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TotalHours() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TotalHours, Parameters.TotalHours, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern as the other columns: a new condition on CalendarEventName, registered
			''' as soon as it is read.
			''' </summary>
			Public ReadOnly Property CalendarEventName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CalendarEventName, Parameters.CalendarEventName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Notes() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CreateDate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CreateDate, Parameters.CreateDate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CreateBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CreateBy, Parameters.CreateBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UpdateDate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UpdateDate, Parameters.UpdateDate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UpdateBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UpdateBy, Parameters.UpdateBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference that lets these properties reach the enclosing clause's private
			''' _entity field, which a nested class may access.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Cached form: the first read calls TearOff and stores the result, and later reads return
		''' that object without registering again. Two reads of Where.UserId add one condition; two
		''' reads of Where.TearOff.UserId add two.
		''' </summary>
		Public ReadOnly Property CalendarEventLogId() As WhereParameter 
			Get
				If _CalendarEventLogId_W Is Nothing Then
					_CalendarEventLogId_W = TearOff.CalendarEventLogId
				End If
				Return _CalendarEventLogId_W
			End Get
		End Property

		Public ReadOnly Property UserId() As WhereParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property Username() As WhereParameter 
			Get
				If _Username_W Is Nothing Then
					_Username_W = TearOff.Username
				End If
				Return _Username_W
			End Get
		End Property

		Public ReadOnly Property TimeIn() As WhereParameter 
			Get
				If _TimeIn_W Is Nothing Then
					_TimeIn_W = TearOff.TimeIn
				End If
				Return _TimeIn_W
			End Get
		End Property

		Public ReadOnly Property TimeOut() As WhereParameter 
			Get
				If _TimeOut_W Is Nothing Then
					_TimeOut_W = TearOff.TimeOut
				End If
				Return _TimeOut_W
			End Get
		End Property

		''' <summary>
		''' Same caching as above. The stored TotalHours condition lasts until WhereClauseReset or
		''' FlushData.
		''' </summary>
		Public ReadOnly Property TotalHours() As WhereParameter 
			Get
				If _TotalHours_W Is Nothing Then
					_TotalHours_W = TearOff.TotalHours
				End If
				Return _TotalHours_W
			End Get
		End Property

		Public ReadOnly Property CalendarEventName() As WhereParameter 
			Get
				If _CalendarEventName_W Is Nothing Then
					_CalendarEventName_W = TearOff.CalendarEventName
				End If
				Return _CalendarEventName_W
			End Get
		End Property

		Public ReadOnly Property Notes() As WhereParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		Public ReadOnly Property CreateDate() As WhereParameter 
			Get
				If _CreateDate_W Is Nothing Then
					_CreateDate_W = TearOff.CreateDate
				End If
				Return _CreateDate_W
			End Get
		End Property

		Public ReadOnly Property CreateBy() As WhereParameter 
			Get
				If _CreateBy_W Is Nothing Then
					_CreateBy_W = TearOff.CreateBy
				End If
				Return _CreateBy_W
			End Get
		End Property

		Public ReadOnly Property UpdateDate() As WhereParameter 
			Get
				If _UpdateDate_W Is Nothing Then
					_UpdateDate_W = TearOff.UpdateDate
				End If
				Return _UpdateDate_W
			End Get
		End Property

		Public ReadOnly Property UpdateBy() As WhereParameter 
			Get
				If _UpdateBy_W Is Nothing Then
					_UpdateBy_W = TearOff.UpdateBy
				End If
				Return _UpdateBy_W
			End Get
		End Property

		''' <summary>
		''' Nothing means no condition has been registered for the column through the cached
		''' properties since the last reset.
		''' </summary>
		Private _CalendarEventLogId_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _Username_W As WhereParameter = Nothing
		Private _TimeIn_W As WhereParameter = Nothing
		Private _TimeOut_W As WhereParameter = Nothing
		Private _TotalHours_W As WhereParameter = Nothing
		Private _CalendarEventName_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing
		Private _CreateDate_W As WhereParameter = Nothing
		Private _CreateBy_W As WhereParameter = Nothing
		Private _UpdateDate_W As WhereParameter = Nothing
		Private _UpdateBy_W As WhereParameter = Nothing

		''' <summary>
		''' Both halves of this reset are needed. If only the query were flushed, the cached objects
		''' would be handed out again while no longer in the query, so settings on them would be
		''' lost. If only the cache were cleared, the old conditions would remain in the query
		''' beside new ones.
		''' </summary>
		Public Sub WhereClauseReset()

		_CalendarEventLogId_W = Nothing
		_UserId_W = Nothing
		_Username_W = Nothing
		_TimeIn_W = Nothing
		_TimeOut_W = Nothing
		_TotalHours_W = Nothing
		_CalendarEventName_W = Nothing
		_Notes_W = Nothing
		_CreateDate_W = Nothing
		_CreateBy_W = Nothing
		_UpdateDate_W = Nothing
		_UpdateBy_W = Nothing
			' Runs after the cache is cleared, so the next read of any column property creates and
			' registers a fresh parameter.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class    
	
	''' <summary>
	''' Created on first use and kept for the entity's lifetime until FlushData sets it back to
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
	
	Private _whereClause as WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause, but builds AggregateParameter objects, which take no operand, and
    ''' registers them through AddAggregateParameter.
    ''' </summary>
    Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Uncached access: every read creates and registers another aggregate parameter for the
		''' column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

		Public ReadOnly Property CalendarEventLogId() As AggregateParameter
			Get
				' The local is named where, but it holds an aggregate parameter that goes into the
				' query's aggregate list, not its conditions.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CalendarEventLogId, Parameters.CalendarEventLogId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property UserId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Username() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Username, Parameters.Username)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TimeIn() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TimeIn, Parameters.TimeIn)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TimeOut() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TimeOut, Parameters.TimeOut)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property TotalHours() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TotalHours, Parameters.TotalHours)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CalendarEventName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CalendarEventName, Parameters.CalendarEventName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Notes() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Notes, Parameters.Notes)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CreateDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CreateDate, Parameters.CreateDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CreateBy() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CreateBy, Parameters.CreateBy)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property UpdateDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UpdateDate, Parameters.UpdateDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property UpdateBy() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UpdateBy, Parameters.UpdateBy)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached per column in the same way as the where clause: the first read registers, and
		''' later reads reuse the object.
		''' </summary>
		Public ReadOnly Property CalendarEventLogId() As AggregateParameter 
			Get
				If _CalendarEventLogId_W Is Nothing Then
					_CalendarEventLogId_W = TearOff.CalendarEventLogId
				End If
				Return _CalendarEventLogId_W
			End Get
		End Property

		Public ReadOnly Property UserId() As AggregateParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property Username() As AggregateParameter 
			Get
				If _Username_W Is Nothing Then
					_Username_W = TearOff.Username
				End If
				Return _Username_W
			End Get
		End Property

		Public ReadOnly Property TimeIn() As AggregateParameter 
			Get
				If _TimeIn_W Is Nothing Then
					_TimeIn_W = TearOff.TimeIn
				End If
				Return _TimeIn_W
			End Get
		End Property

		Public ReadOnly Property TimeOut() As AggregateParameter 
			Get
				If _TimeOut_W Is Nothing Then
					_TimeOut_W = TearOff.TimeOut
				End If
				Return _TimeOut_W
			End Get
		End Property

		Public ReadOnly Property TotalHours() As AggregateParameter 
			Get
				If _TotalHours_W Is Nothing Then
					_TotalHours_W = TearOff.TotalHours
				End If
				Return _TotalHours_W
			End Get
		End Property

		Public ReadOnly Property CalendarEventName() As AggregateParameter 
			Get
				If _CalendarEventName_W Is Nothing Then
					_CalendarEventName_W = TearOff.CalendarEventName
				End If
				Return _CalendarEventName_W
			End Get
		End Property

		Public ReadOnly Property Notes() As AggregateParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		Public ReadOnly Property CreateDate() As AggregateParameter 
			Get
				If _CreateDate_W Is Nothing Then
					_CreateDate_W = TearOff.CreateDate
				End If
				Return _CreateDate_W
			End Get
		End Property

		Public ReadOnly Property CreateBy() As AggregateParameter 
			Get
				If _CreateBy_W Is Nothing Then
					_CreateBy_W = TearOff.CreateBy
				End If
				Return _CreateBy_W
			End Get
		End Property

		Public ReadOnly Property UpdateDate() As AggregateParameter 
			Get
				If _UpdateDate_W Is Nothing Then
					_UpdateDate_W = TearOff.UpdateDate
				End If
				Return _UpdateDate_W
			End Get
		End Property

		Public ReadOnly Property UpdateBy() As AggregateParameter 
			Get
				If _UpdateBy_W Is Nothing Then
					_UpdateBy_W = TearOff.UpdateBy
				End If
				Return _UpdateBy_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column. They are cleared only by AggregateClauseReset, or by dropping
		''' the whole clause in FlushData.
		''' </summary>
		Private _CalendarEventLogId_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _Username_W As AggregateParameter = Nothing
		Private _TimeIn_W As AggregateParameter = Nothing
		Private _TimeOut_W As AggregateParameter = Nothing
		Private _TotalHours_W As AggregateParameter = Nothing
		Private _CalendarEventName_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing
		Private _CreateDate_W As AggregateParameter = Nothing
		Private _CreateBy_W As AggregateParameter = Nothing
		Private _UpdateDate_W As AggregateParameter = Nothing
		Private _UpdateBy_W As AggregateParameter = Nothing

		''' <summary>
		''' The same two-step reset as WhereClauseReset: it forgets cached parameters and empties
		''' the query's aggregate list, so the two stay consistent.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CalendarEventLogId_W = Nothing
		_UserId_W = Nothing
		_Username_W = Nothing
		_TimeIn_W = Nothing
		_TimeOut_W = Nothing
		_TotalHours_W = Nothing
		_CalendarEventName_W = Nothing
		_Notes_W = Nothing
		_CreateDate_W = Nothing
		_CreateBy_W = Nothing
		_UpdateDate_W = Nothing
		_UpdateBy_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class    
	
	''' <summary>
	''' Lazily created and held in _aggregateClause, which FlushData clears.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause as AggregateClause = Nothing
#End Region	

	''' <summary>
	''' Supplies the base class with the insert command: a stored procedure whose name is
	''' SchemaStoredProcedure followed by proc_CalendarEventLogInsert, all inside one pair of
	''' brackets.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		' The order matters. All parameters must be added by CreateParameters before the key is
		' looked up by name, because the collection's name indexer throws when no parameter has
		' that name.
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventLogInsert]"
		
    
		' Call the Parameter Builder to append the parameters to the command object
		CreateParameters(cmd)
	
		' Adjust and Constrain the Parameters
		cmd.Parameters(Parameters.CalendarEventLogId.ParameterName).Direction = ParameterDirection.Output
	
		' The key parameter now has Output direction. With SourceColumn set, the value the
		' procedure writes back can be copied into the row's CalendarEventLogId column, while the
		' other eleven columns stay input-only.
		Return cmd
	
	End Function
	
	''' <summary>
	''' Sends all twelve columns as input, including CalendarEventLogId, which here identifies the
	''' row rather than receiving a value.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventLogUpdate]"
		
    
		' Call the Parameter Builder to append the parameters to the command object
		CreateParameters(cmd)
	
		Return cmd
	
	End Function
	
	''' <summary>
	''' Unlike insert and update, only the key is sent, bound to the CalendarEventLogId column of
	''' the row being processed.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CalendarEventLogDelete]"
	
		Dim p As SqlParameter
		' Add returns the same parameter object it was given, and the next two lines then
		' configure that object.
		p = cmd.Parameters.Add(Parameters.CalendarEventLogId)
		p.SourceColumn = ColumnNames.CalendarEventLogId
		p.SourceVersion = DataRowVersion.Current
	
		Return cmd
	
	End Function
	
	''' <summary>
	''' Adds twelve parameters, one per column in column order. Each is bound by SourceColumn to the
	''' same-named column and reads the row's Current version. With CommandType.StoredProcedure the
	''' names must match the procedure's parameter names.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		' The key comes first, so GetInsertCommand can find it by name afterwards and turn it into
		' an output parameter.
		p = cmd.Parameters.Add(Parameters.CalendarEventLogId)
		p.SourceColumn = ColumnNames.CalendarEventLogId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Username)
		p.SourceColumn = ColumnNames.Username
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TimeIn)
		p.SourceColumn = ColumnNames.TimeIn
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TimeOut)
		p.SourceColumn = ColumnNames.TimeOut
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.TotalHours)
		p.SourceColumn = ColumnNames.TotalHours
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CalendarEventName)
		p.SourceColumn = ColumnNames.CalendarEventName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Notes)
		p.SourceColumn = ColumnNames.Notes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreateDate)
		p.SourceColumn = ColumnNames.CreateDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreateBy)
		p.SourceColumn = ColumnNames.CreateBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UpdateDate)
		p.SourceColumn = ColumnNames.UpdateDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UpdateBy)
		p.SourceColumn = ColumnNames.UpdateBy
		p.SourceVersion = DataRowVersion.Current

	
	End Sub
	
	''' <summary>
	''' Adds nothing beyond the base behaviour, but stays overridable for derived classes.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Drops both clause objects before the base flush, so the next read of Where or Aggregate
	''' builds a new clause with empty caches instead of handing out parameter objects from earlier
	''' queries.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Passes Nothing as the parameter list, because the LoadAll procedure receives no arguments.
	''' The Boolean result comes straight from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parms As ListDictionary = Nothing
		
    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CalendarEventLogLoadAll]", parms, CommandType.StoredProcedure)
		
	End Function

	''' <summary>
	''' Overridable, so a derived class can change how a single record is fetched.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal CalendarEventLogId As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		' The dictionary key is a new SqlParameter object and its value is the id. The qualified
		' name reaches the protected nested Parameters class.
		parms.Add(_CalendarEventLog.Parameters.CalendarEventLogId, CalendarEventLogId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CalendarEventLogLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every getter returns a new SqlParameter. This is required because one parameter instance can
	''' belong to only one command's collection. It also means changes such as the Output direction
	''' set in GetInsertCommand do not leak into other commands.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property CalendarEventLogId As SqlParameter
			Get
				' A size of 0 is passed for fixed-length types such as Int, DateTime and Float,
				' where the size plays no part.
				Return New SqlParameter("@CalendarEventLogId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				' UserId is declared VarChar(50), while Username, CalendarEventName, CreateBy and
				' UpdateBy use 25. Input strings longer than the declared size are truncated to it
				' when sent.
				Return New SqlParameter("@UserId", SqlDbType.VarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Username As SqlParameter
			Get
				Return New SqlParameter("@Username", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property TimeIn As SqlParameter
			Get
				Return New SqlParameter("@TimeIn", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TimeOut As SqlParameter
			Get
				Return New SqlParameter("@TimeOut", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TotalHours As SqlParameter
			Get
				' A SQL Float value, carried by the Double-typed TotalHours property.
				Return New SqlParameter("@TotalHours", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CalendarEventName As SqlParameter
			Get
				Return New SqlParameter("@CalendarEventName", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property Notes As SqlParameter
			Get
				' Notes allows 100 characters, the widest string parameter here.
				Return New SqlParameter("@Notes", SqlDbType.VarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreateDate As SqlParameter
			Get
				Return New SqlParameter("@CreateDate", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreateBy As SqlParameter
			Get
				Return New SqlParameter("@CreateBy", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property UpdateDate As SqlParameter
			Get
				Return New SqlParameter("@UpdateDate", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UpdateBy As SqlParameter
			Get
				Return New SqlParameter("@UpdateBy", SqlDbType.VarChar, 25)
			End Get
		End Property
		
	End Class
	#End Region	
	
	#Region "ColumnNames"
	''' <summary>
	''' Column names used as keys for row access, parameter binding and the name-mapping tables.
	''' </summary>
	Public class ColumnNames
		
		Public Const CalendarEventLogId As String = "CalendarEventLogId"
		Public Const UserId As String = "UserId"
		Public Const Username As String = "Username"
		Public Const TimeIn As String = "TimeIn"
		Public Const TimeOut As String = "TimeOut"
		Public Const TotalHours As String = "TotalHours"
		Public Const CalendarEventName As String = "CalendarEventName"
		Public Const Notes As String = "Notes"
		Public Const CreateDate As String = "CreateDate"
		Public Const CreateBy As String = "CreateBy"
		Public Const UpdateDate As String = "UpdateDate"
		Public Const UpdateBy As String = "UpdateBy"

		''' <summary>
		''' Builds a column-to-property table on the first call and then looks the name up. The
		''' lookup is case-sensitive: "TimeIn" returns "TimeIn", while "timein" or an unknown name
		''' returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locks on the Type object, so only one thread can build the table; later callers see
			' it already filled.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(CalendarEventLogId) = _CalendarEventLog.PropertyNames.CalendarEventLogId
				ht(UserId) = _CalendarEventLog.PropertyNames.UserId
				ht(Username) = _CalendarEventLog.PropertyNames.Username
				ht(TimeIn) = _CalendarEventLog.PropertyNames.TimeIn
				ht(TimeOut) = _CalendarEventLog.PropertyNames.TimeOut
				ht(TotalHours) = _CalendarEventLog.PropertyNames.TotalHours
				ht(CalendarEventName) = _CalendarEventLog.PropertyNames.CalendarEventName
				ht(Notes) = _CalendarEventLog.PropertyNames.Notes
				ht(CreateDate) = _CalendarEventLog.PropertyNames.CreateDate
				ht(CreateBy) = _CalendarEventLog.PropertyNames.CreateBy
				ht(UpdateDate) = _CalendarEventLog.PropertyNames.UpdateDate
				ht(UpdateBy) = _CalendarEventLog.PropertyNames.UpdateBy

			End If
			End SyncLock
			
			' This read happens after the lock is released. The table is written only inside the
			' lock, during its first build.
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Shared by all instances and threads for the life of the process.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
		 
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property names currently match the column names exactly, so both mapping tables are
	''' identities. A renamed column needs only its ColumnNames constant changed.
	''' </summary>
	Public class PropertyNames
		
		Public Const CalendarEventLogId As String = "CalendarEventLogId"
		Public Const UserId As String = "UserId"
		Public Const Username As String = "Username"
		Public Const TimeIn As String = "TimeIn"
		Public Const TimeOut As String = "TimeOut"
		Public Const TotalHours As String = "TotalHours"
		Public Const CalendarEventName As String = "CalendarEventName"
		Public Const Notes As String = "Notes"
		Public Const CreateDate As String = "CreateDate"
		Public Const CreateBy As String = "CreateBy"
		Public Const UpdateDate As String = "UpdateDate"
		Public Const UpdateBy As String = "UpdateBy"

		''' <summary>
		''' The inverse of ToPropertyName, using the same lazy build under a lock. An unknown or
		''' differently cased name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(CalendarEventLogId) = _CalendarEventLog.ColumnNames.CalendarEventLogId
				ht(UserId) = _CalendarEventLog.ColumnNames.UserId
				ht(Username) = _CalendarEventLog.ColumnNames.Username
				ht(TimeIn) = _CalendarEventLog.ColumnNames.TimeIn
				ht(TimeOut) = _CalendarEventLog.ColumnNames.TimeOut
				ht(TotalHours) = _CalendarEventLog.ColumnNames.TotalHours
				ht(CalendarEventName) = _CalendarEventLog.ColumnNames.CalendarEventName
				ht(Notes) = _CalendarEventLog.ColumnNames.Notes
				ht(CreateDate) = _CalendarEventLog.ColumnNames.CreateDate
				ht(CreateBy) = _CalendarEventLog.ColumnNames.CreateBy
				ht(UpdateDate) = _CalendarEventLog.ColumnNames.UpdateDate
				ht(UpdateBy) = _CalendarEventLog.ColumnNames.UpdateBy

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing			
		 
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' The names of the s_ string properties below, each the column name with an s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const CalendarEventLogId As String = "s_CalendarEventLogId"
		Public Const UserId As String = "s_UserId"
		Public Const Username As String = "s_Username"
		Public Const TimeIn As String = "s_TimeIn"
		Public Const TimeOut As String = "s_TimeOut"
		Public Const TotalHours As String = "s_TotalHours"
		Public Const CalendarEventName As String = "s_CalendarEventName"
		Public Const Notes As String = "s_Notes"
		Public Const CreateDate As String = "s_CreateDate"
		Public Const CreateBy As String = "s_CreateBy"
		Public Const UpdateDate As String = "s_UpdateDate"
		Public Const UpdateBy As String = "s_UpdateBy"

	End Class
	#End Region		
	
#Region "Properties" 
	''' <summary>
	''' The typed properties read and write the column through the base class by column name. They
	''' do no empty-string or null handling; the s_ counterparts provide that.
	''' </summary>
	Public Overridable Property CalendarEventLogId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.CalendarEventLogId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.CalendarEventLogId, Value)
		End Set
	End Property

	Public Overridable Property UserId As String
		Get
			Return MyBase.GetString(ColumnNames.UserId)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.UserId, Value)
		End Set
	End Property

	Public Overridable Property Username As String
		Get
			Return MyBase.GetString(ColumnNames.Username)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Username, Value)
		End Set
	End Property

	''' <summary>
	''' TimeIn and the other Date properties go through the base GetDateTime and SetDateTime, keyed
	''' by their column name.
	''' </summary>
	Public Overridable Property TimeIn As Date
		Get
			Return MyBase.GetDateTime(ColumnNames.TimeIn)
		End Get
		Set(ByVal Value As Date)
			MyBase.SetDateTime(ColumnNames.TimeIn, Value)
		End Set
	End Property

	Public Overridable Property TimeOut As Date
		Get
			Return MyBase.GetDateTime(ColumnNames.TimeOut)
		End Get
		Set(ByVal Value As Date)
			MyBase.SetDateTime(ColumnNames.TimeOut, Value)
		End Set
	End Property

	''' <summary>
	''' Read and written as Double through the base GetDouble and SetDouble.
	''' </summary>
	Public Overridable Property TotalHours As Double
		Get
			Return MyBase.GetDouble(ColumnNames.TotalHours)
		End Get
		Set(ByVal Value As Double)
			MyBase.SetDouble(ColumnNames.TotalHours, Value)
		End Set
	End Property

	Public Overridable Property CalendarEventName As String
		Get
			Return MyBase.GetString(ColumnNames.CalendarEventName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.CalendarEventName, Value)
		End Set
	End Property

	Public Overridable Property Notes As String
		Get
			Return MyBase.GetString(ColumnNames.Notes)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Notes, Value)
		End Set
	End Property

	Public Overridable Property CreateDate As Date
		Get
			Return MyBase.GetDateTime(ColumnNames.CreateDate)
		End Get
		Set(ByVal Value As Date)
			MyBase.SetDateTime(ColumnNames.CreateDate, Value)
		End Set
	End Property

	Public Overridable Property CreateBy As String
		Get
			Return MyBase.GetString(ColumnNames.CreateBy)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.CreateBy, Value)
		End Set
	End Property

	Public Overridable Property UpdateDate As Date
		Get
			Return MyBase.GetDateTime(ColumnNames.UpdateDate)
		End Get
		Set(ByVal Value As Date)
			MyBase.SetDateTime(ColumnNames.UpdateDate, Value)
		End Set
	End Property

	Public Overridable Property UpdateBy As String
		Get
			Return MyBase.GetString(ColumnNames.UpdateBy)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.UpdateBy, Value)
		End Set
	End Property


#End Region  

#Region "String Properties" 

	''' <summary>
	''' The getter returns an empty string when the column holds a database null, and otherwise the
	''' base's string form of the integer.
	''' </summary>
	Public Overridable Property s_CalendarEventLogId As String
		Get
			If MyBase.IsColumnNull(ColumnNames.CalendarEventLogId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.CalendarEventLogId)
			End If
		End Get
		Set(ByVal Value As String)
			' VB's = operator treats Nothing as equal to an empty string, so assigning either ""
			' or Nothing stores a database null.
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.CalendarEventLogId)			
			else
				' A non-empty value is converted by SetIntegerAsString and then assigned through
				' the overridable typed property. A derived override of the CalendarEventLogId
				' setter therefore also runs on this path.
				Me.CalendarEventLogId = MyBase.SetIntegerAsString(ColumnNames.CalendarEventLogId, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_UserId As String
		Get
			If MyBase.IsColumnNull(ColumnNames.UserId) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.UserId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.UserId)			
			else
				' Same flow for a string column: empty or Nothing stores null; anything else is
				' assigned through the typed UserId property.
				Me.UserId = MyBase.SetStringAsString(ColumnNames.UserId, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_Username As String
		Get
			If MyBase.IsColumnNull(ColumnNames.Username) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Username)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.Username)			
			else
				Me.Username = MyBase.SetStringAsString(ColumnNames.Username, Value)
			end If
		End Set
	End Property

	''' <summary>
	''' For date columns, the text is converted by SetDateTimeAsString before it is assigned to
	''' TimeIn.
	''' </summary>
	Public Overridable Property s_TimeIn As String
		Get
			If MyBase.IsColumnNull(ColumnNames.TimeIn) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.TimeIn)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.TimeIn)			
			else
				Me.TimeIn = MyBase.SetDateTimeAsString(ColumnNames.TimeIn, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_TimeOut As String
		Get
			If MyBase.IsColumnNull(ColumnNames.TimeOut) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.TimeOut)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.TimeOut)			
			else
				Me.TimeOut = MyBase.SetDateTimeAsString(ColumnNames.TimeOut, Value)
			end If
		End Set
	End Property

	''' <summary>
	''' The double column follows the same rule: an empty string maps to null, and other text is
	''' converted by SetDoubleAsString.
	''' </summary>
	Public Overridable Property s_TotalHours As String
		Get
			If MyBase.IsColumnNull(ColumnNames.TotalHours) Then
				Return String.Empty
			Else
				Return MyBase.GetDoubleAsString(ColumnNames.TotalHours)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.TotalHours)			
			else
				Me.TotalHours = MyBase.SetDoubleAsString(ColumnNames.TotalHours, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_CalendarEventName As String
		Get
			If MyBase.IsColumnNull(ColumnNames.CalendarEventName) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.CalendarEventName)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.CalendarEventName)			
			else
				Me.CalendarEventName = MyBase.SetStringAsString(ColumnNames.CalendarEventName, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_Notes As String
		Get
			If MyBase.IsColumnNull(ColumnNames.Notes) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Notes)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.Notes)			
			else
				Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_CreateDate As String
		Get
			If MyBase.IsColumnNull(ColumnNames.CreateDate) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.CreateDate)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.CreateDate)			
			else
				Me.CreateDate = MyBase.SetDateTimeAsString(ColumnNames.CreateDate, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_CreateBy As String
		Get
			If MyBase.IsColumnNull(ColumnNames.CreateBy) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.CreateBy)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.CreateBy)			
			else
				Me.CreateBy = MyBase.SetStringAsString(ColumnNames.CreateBy, Value)
			end If
		End Set
	End Property

	Public Overridable Property s_UpdateDate As String
		Get
			If MyBase.IsColumnNull(ColumnNames.UpdateDate) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.UpdateDate)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.UpdateDate)			
			else
				Me.UpdateDate = MyBase.SetDateTimeAsString(ColumnNames.UpdateDate, Value)
			end If
		End Set
	End Property

	''' <summary>
	''' The last column follows the same null-to-empty and empty-to-null rule as every other s_
	''' property.
	''' </summary>
	Public Overridable Property s_UpdateBy As String
		Get
			If MyBase.IsColumnNull(ColumnNames.UpdateBy) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.UpdateBy)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				MyBase.SetColumnNull(ColumnNames.UpdateBy)			
			else
				Me.UpdateBy = MyBase.SetStringAsString(ColumnNames.UpdateBy, Value)
			end If
		End Set
	End Property


#End Region	

End Class
