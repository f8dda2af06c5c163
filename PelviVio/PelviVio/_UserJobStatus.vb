Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Base entity for the UserJobStatus table. Loads and saves go through stored procedures whose
''' names start with SchemaStoredProcedure, while dynamic queries are built from the Where and
''' Aggregate clause objects held in the fields below.
''' </summary>
Public MustInherit Class _UserJobStatus
	Inherits SqlClientEntity

	Public Sub New() 
		' QuerySource and MappingName both name the UserJobStatus table, and the base uses them
		' for dynamic queries and for mapping the loaded table.
		Me.QuerySource = "UserJobStatus"
		Me.MappingName = "UserJobStatus"
	End Sub

	Public Overrides Sub AddNew()
		' AddNew sets no column defaults here. Any default values come from the base class.
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' The cached clause objects are dropped so that the next use of Where or Aggregate builds
		' new ones. Without this, a cached WhereParameter could point at query state that the
		' flush has already cleared.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		
	
		
	''' <summary>
	''' Passes Nothing as the parameter list because the load-all procedure takes no arguments.
	''' Returns whatever the base LoadFromSql reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    	
		' The schema prefix and the procedure name sit inside one pair of brackets.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserJobStatusLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal UserJobStatusID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_UserJobStatus.Parameters.UserJobStatusID, UserJobStatusID)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserJobStatusLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every read, so commands never share one parameter
	''' object. The sizes match the column widths: UserName 200, JobStatus 1 and JobLineStatus 2.
	''' The Int and Bit parameters pass size 0.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property UserJobStatusID As SqlParameter
			Get
				Return New SqlParameter("@UserJobStatusID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserName As SqlParameter
			Get
				Return New SqlParameter("@UserName", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property JobStatus As SqlParameter
			Get
				Return New SqlParameter("@JobStatus", SqlDbType.VarChar, 1)
			End Get
		End Property
		
		Public Shared ReadOnly Property AllowUse As SqlParameter
			Get
				Return New SqlParameter("@AllowUse", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property SendChange As SqlParameter
			Get
				Return New SqlParameter("@SendChange", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property LockNotify As SqlParameter
			Get
				Return New SqlParameter("@LockNotify", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property JobLineStatus As SqlParameter
			Get
				Return New SqlParameter("@JobLineStatus", SqlDbType.VarChar, 2)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Database column names used for reading and writing row fields. Here they are spelled the
	''' same as the property names, but the code keeps the two lists apart.
	''' </summary>
	Public class ColumnNames 
		
		Public Const UserJobStatusID As String = "UserJobStatusID"
		Public Const UserName As String = "UserName"
		Public Const JobStatus As String = "JobStatus"
		Public Const AllowUse As String = "AllowUse"
		Public Const SendChange As String = "SendChange"
		Public Const LockNotify As String = "LockNotify"
		Public Const JobLineStatus As String = "JobLineStatus"

		''' <summary>
		''' Builds the column-to-property lookup table on first use, under a lock on this type. An
		''' unknown column name finds no key and returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				ht = new Hashtable()
				
				ht(UserJobStatusID) = _UserJobStatus.PropertyNames.UserJobStatusID
				ht(UserName) = _UserJobStatus.PropertyNames.UserName
				ht(JobStatus) = _UserJobStatus.PropertyNames.JobStatus
				ht(AllowUse) = _UserJobStatus.PropertyNames.AllowUse
				ht(SendChange) = _UserJobStatus.PropertyNames.SendChange
				ht(LockNotify) = _UserJobStatus.PropertyNames.LockNotify
				ht(JobLineStatus) = _UserJobStatus.PropertyNames.JobLineStatus

			End If
			End SyncLock
			
			' The lookup runs after the lock is released. Once built, the table is never
			' reassigned or changed.
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Built once by ToPropertyName and shared by all callers.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames 
		
		Public Const UserJobStatusID As String = "UserJobStatusID"
		Public Const UserName As String = "UserName"
		Public Const JobStatus As String = "JobStatus"
		Public Const AllowUse As String = "AllowUse"
		Public Const SendChange As String = "SendChange"
		Public Const LockNotify As String = "LockNotify"
		Public Const JobLineStatus As String = "JobLineStatus"

		''' <summary>
		''' Mirror of ToPropertyName: on first call it builds, under a lock on this type, the table
		''' that maps property names to column names. An unknown name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable()
				
				ht(UserJobStatusID) = _UserJobStatus.ColumnNames.UserJobStatusID
				ht(UserName) = _UserJobStatus.ColumnNames.UserName
				ht(JobStatus) = _UserJobStatus.ColumnNames.JobStatus
				ht(AllowUse) = _UserJobStatus.ColumnNames.AllowUse
				ht(SendChange) = _UserJobStatus.ColumnNames.SendChange
				ht(LockNotify) = _UserJobStatus.ColumnNames.LockNotify
				ht(JobLineStatus) = _UserJobStatus.ColumnNames.JobLineStatus

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		''' <summary>
		''' Built once by ToColumnName and shared by all callers.
		''' </summary>
		Shared Private ht As Hashtable = Nothing
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed s_ properties. Each is the property name with an "s_" prefix.
	''' </summary>
	Public class StringPropertyNames 
		
		Public Const UserJobStatusID As String = "s_UserJobStatusID"
		Public Const UserName As String = "s_UserName"
		Public Const JobStatus As String = "s_JobStatus"
		Public Const AllowUse As String = "s_AllowUse"
		Public Const SendChange As String = "s_SendChange"
		Public Const LockNotify As String = "s_LockNotify"
		Public Const JobLineStatus As String = "s_JobLineStatus"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors that read and write the current row through the base Get and Set
		''' helpers, keyed by column name.
		''' </summary>
		Public Overridable Property UserJobStatusID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.UserJobStatusID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.UserJobStatusID, Value)
			End Set
		End Property

		Public Overridable Property UserName As String
			Get
				Return MyBase.GetString(ColumnNames.UserName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserName, Value)
			End Set
		End Property

		Public Overridable Property JobStatus As String
			Get
				Return MyBase.GetString(ColumnNames.JobStatus)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.JobStatus, Value)
			End Set
		End Property

		Public Overridable Property AllowUse As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.AllowUse)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.AllowUse, Value)
			End Set
		End Property

		Public Overridable Property SendChange As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.SendChange)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.SendChange, Value)
			End Set
		End Property

		Public Overridable Property LockNotify As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.LockNotify)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.LockNotify, Value)
			End Set
		End Property

		Public Overridable Property JobLineStatus As String
			Get
				Return MyBase.GetString(ColumnNames.JobLineStatus)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.JobLineStatus, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The string forms map a null column to an empty string on read, and an empty string to a
		''' null column on write. Any other text is converted by the base and stored through the
		''' typed setter.
		''' </summary>
		Public Overridable Property s_UserJobStatusID As String
			Get
				If Me.IsColumnNull(ColumnNames.UserJobStatusID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.UserJobStatusID)
				End If
			End Get
			Set(ByVal Value As String)
				' VB string "=" treats Nothing as equal to "", so assigning Nothing also sets the
				' column to null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserJobStatusID)
				Else
					' For example, assigning "42" lets SetIntegerAsString turn the text into an
					' integer, which UserJobStatusID then stores.
					Me.UserJobStatusID = MyBase.SetIntegerAsString(ColumnNames.UserJobStatusID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserName As String
			Get
				If Me.IsColumnNull(ColumnNames.UserName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserName)
				Else
					Me.UserName = MyBase.SetStringAsString(ColumnNames.UserName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_JobStatus As String
			Get
				If Me.IsColumnNull(ColumnNames.JobStatus) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.JobStatus)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.JobStatus)
				Else
					Me.JobStatus = MyBase.SetStringAsString(ColumnNames.JobStatus, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Boolean string form: a null AllowUse reads as "", and any non-empty text is converted by
		''' the base helper before it is stored.
		''' </summary>
		Public Overridable Property s_AllowUse As String
			Get
				If Me.IsColumnNull(ColumnNames.AllowUse) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.AllowUse)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AllowUse)
				Else
					Me.AllowUse = MyBase.SetBooleanAsString(ColumnNames.AllowUse, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_SendChange As String
			Get
				If Me.IsColumnNull(ColumnNames.SendChange) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.SendChange)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.SendChange)
				Else
					Me.SendChange = MyBase.SetBooleanAsString(ColumnNames.SendChange, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_LockNotify As String
			Get
				If Me.IsColumnNull(ColumnNames.LockNotify) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.LockNotify)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.LockNotify)
				Else
					Me.LockNotify = MyBase.SetBooleanAsString(ColumnNames.LockNotify, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_JobLineStatus As String
			Get
				If Me.IsColumnNull(ColumnNames.JobLineStatus) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.JobLineStatus)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.JobLineStatus)
				Else
					Me.JobLineStatus = MyBase.SetStringAsString(ColumnNames.JobLineStatus, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Collects the filter conditions for a dynamic query on the owning entity. Each column
    ''' property here creates its WhereParameter once and caches it, so reading Where.UserName
    ''' several times registers only one condition.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' The tear-off object is created on first use and then reused.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "WhereParameter TearOff's"
		''' <summary>
		''' Unlike the cached properties, each read of a tear-off property creates a new equality
		''' condition and adds it to the query. This lets the same column appear more than once, for
		''' example for two bounds.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property UserJobStatusID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserJobStatusID, Parameters.UserJobStatusID, WhereParameter.Operand.Equal)
					' Registers the condition with the entity's query at the moment the property
					' is read, so merely reading the property adds a filter.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserName, Parameters.UserName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobStatus() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobStatus, Parameters.JobStatus, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AllowUse() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.AllowUse, Parameters.AllowUse, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SendChange() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SendChange, Parameters.SendChange, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LockNotify() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.LockNotify, Parameters.LockNotify, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobLineStatus() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobLineStatus, Parameters.JobLineStatus, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back reference used to reach the entity's query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

    	''' <summary>
    	''' Cached form: the first read goes through TearOff, which also registers the condition,
    	''' and later reads return the same object.
    	''' </summary>
    	Public ReadOnly Property UserJobStatusID() As WhereParameter 
			Get
				If _UserJobStatusID_W Is Nothing Then
					_UserJobStatusID_W = TearOff.UserJobStatusID
				End If
				Return _UserJobStatusID_W
			End Get
		End Property

    	Public ReadOnly Property UserName() As WhereParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

    	Public ReadOnly Property JobStatus() As WhereParameter 
			Get
				If _JobStatus_W Is Nothing Then
					_JobStatus_W = TearOff.JobStatus
				End If
				Return _JobStatus_W
			End Get
		End Property

    	Public ReadOnly Property AllowUse() As WhereParameter 
			Get
				If _AllowUse_W Is Nothing Then
					_AllowUse_W = TearOff.AllowUse
				End If
				Return _AllowUse_W
			End Get
		End Property

    	Public ReadOnly Property SendChange() As WhereParameter 
			Get
				If _SendChange_W Is Nothing Then
					_SendChange_W = TearOff.SendChange
				End If
				Return _SendChange_W
			End Get
		End Property

    	Public ReadOnly Property LockNotify() As WhereParameter 
			Get
				If _LockNotify_W Is Nothing Then
					_LockNotify_W = TearOff.LockNotify
				End If
				Return _LockNotify_W
			End Get
		End Property

    	Public ReadOnly Property JobLineStatus() As WhereParameter 
			Get
				If _JobLineStatus_W Is Nothing Then
					_JobLineStatus_W = TearOff.JobLineStatus
				End If
				Return _JobLineStatus_W
			End Get
		End Property

		''' <summary>
		''' One cached condition per column. These stay set until WhereClauseReset clears them.
		''' </summary>
		Private _UserJobStatusID_W As WhereParameter = Nothing
		Private _UserName_W As WhereParameter = Nothing
		Private _JobStatus_W As WhereParameter = Nothing
		Private _AllowUse_W As WhereParameter = Nothing
		Private _SendChange_W As WhereParameter = Nothing
		Private _LockNotify_W As WhereParameter = Nothing
		Private _JobLineStatus_W As WhereParameter = Nothing

			''' <summary>
			''' Clears both the cached conditions and the query's list. If only the query were
			''' flushed, the cached properties would return conditions that are no longer
			''' registered, and those filters would be silently dropped.
			''' </summary>
			Public Sub WhereClauseReset()

			_UserJobStatusID_W = Nothing
				_UserName_W = Nothing
				_JobStatus_W = Nothing
				_AllowUse_W = Nothing
				_SendChange_W = Nothing
				_LockNotify_W = Nothing
				_JobLineStatus_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		''' <summary>
		''' The entity whose query receives the conditions.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Created lazily. FlushData sets the backing field to Nothing so that a new clause is built
	''' after a flush.
	''' </summary>
	Public ReadOnly Property Where As WhereClause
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
	''' Same pattern as WhereClause, but for aggregate columns. Each parameter carries a column name
	''' and a SqlParameter, with no operand.
	''' </summary>
	Public class AggregateClause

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

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read of a tear-off property creates a new aggregate entry and adds it to the query,
		''' so the same column can be aggregated more than once.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
			Public ReadOnly Property UserJobStatusID() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserJobStatusID, Parameters.UserJobStatusID)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property UserName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserName, Parameters.UserName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobStatus() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobStatus, Parameters.JobStatus)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property AllowUse() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AllowUse, Parameters.AllowUse)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SendChange() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SendChange, Parameters.SendChange)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LockNotify() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LockNotify, Parameters.LockNotify)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobLineStatus() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobLineStatus, Parameters.JobLineStatus)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

    	''' <summary>
    	''' Cached form: the first read registers one aggregate through TearOff, and later reads
    	''' reuse it.
    	''' </summary>
    	Public ReadOnly Property UserJobStatusID() As AggregateParameter 
			Get
				If _UserJobStatusID_W Is Nothing Then
					_UserJobStatusID_W = TearOff.UserJobStatusID
				End If
				Return _UserJobStatusID_W
			End Get
		End Property

    	Public ReadOnly Property UserName() As AggregateParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

    	Public ReadOnly Property JobStatus() As AggregateParameter 
			Get
				If _JobStatus_W Is Nothing Then
					_JobStatus_W = TearOff.JobStatus
				End If
				Return _JobStatus_W
			End Get
		End Property

    	Public ReadOnly Property AllowUse() As AggregateParameter 
			Get
				If _AllowUse_W Is Nothing Then
					_AllowUse_W = TearOff.AllowUse
				End If
				Return _AllowUse_W
			End Get
		End Property

    	Public ReadOnly Property SendChange() As AggregateParameter 
			Get
				If _SendChange_W Is Nothing Then
					_SendChange_W = TearOff.SendChange
				End If
				Return _SendChange_W
			End Get
		End Property

    	Public ReadOnly Property LockNotify() As AggregateParameter 
			Get
				If _LockNotify_W Is Nothing Then
					_LockNotify_W = TearOff.LockNotify
				End If
				Return _LockNotify_W
			End Get
		End Property

    	Public ReadOnly Property JobLineStatus() As AggregateParameter 
			Get
				If _JobLineStatus_W Is Nothing Then
					_JobLineStatus_W = TearOff.JobLineStatus
				End If
				Return _JobLineStatus_W
			End Get
		End Property

		''' <summary>
		''' One cached aggregate per column, cleared by AggregateClauseReset.
		''' </summary>
		Private _UserJobStatusID_W As AggregateParameter = Nothing
		Private _UserName_W As AggregateParameter = Nothing
		Private _JobStatus_W As AggregateParameter = Nothing
		Private _AllowUse_W As AggregateParameter = Nothing
		Private _SendChange_W As AggregateParameter = Nothing
		Private _LockNotify_W As AggregateParameter = Nothing
		Private _JobLineStatus_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregates and flushes them from the query together, so that later
			''' reads register them again instead of returning detached objects.
			''' </summary>
			Public Sub AggregateClauseReset()

			_UserJobStatusID_W = Nothing
				_UserName_W = Nothing
				_JobStatus_W = Nothing
				_AllowUse_W = Nothing
				_SendChange_W = Nothing
				_LockNotify_W = Nothing
				_JobLineStatus_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

			End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	''' <summary>
	''' Created lazily. FlushData clears the backing field.
	''' </summary>
	Public ReadOnly Property Aggregate As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing	
#End Region	

	''' <summary>
	''' Insert passes every column. UserJobStatusID is made an output parameter so that the value
	''' the procedure returns goes back into the row's UserJobStatusID column through its
	''' SourceColumn binding.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserJobStatusInsert]" 
	
		CreateParameters(cmd)
		
		' The parameter is found by name, @UserJobStatusID, because the Parameters property
		' returns a new object rather than the one already added.
		cmd.Parameters(Parameters.UserJobStatusID.ParameterName).Direction = ParameterDirection.Output
	
		Return cmd
	End Function
	
	''' <summary>
	''' Update sends every column, including UserJobStatusID, as input values taken from the row's
	''' current version.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserJobStatusUpdate]" 
	
		CreateParameters(cmd)
		
		Return cmd
	End Function
	
	''' <summary>
	''' Delete needs only the key. It is bound to UserJobStatusID so that each row supplies its own
	''' ID when the adapter runs the command.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserJobStatusDelete]" 

		Dim p As SqlParameter

		p = cmd.Parameters.Add(Parameters.UserJobStatusID)
		p.SourceColumn = ColumnNames.UserJobStatusID
		p.SourceVersion = DataRowVersion.Current
		
	
		Return cmd
	End Function

	''' <summary>
	''' Adds one parameter per column and binds each to its column's current row value, so a command
	''' can run for each changed row without further setup. Insert and update share this, and their
	''' procedures must accept all seven parameters by these names.
	''' </summary>
	Private Sub CreateParameters(cmd as SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.UserJobStatusID)
		p.SourceColumn = ColumnNames.UserJobStatusID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserName)
		p.SourceColumn = ColumnNames.UserName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobStatus)
		p.SourceColumn = ColumnNames.JobStatus
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.AllowUse)
		p.SourceColumn = ColumnNames.AllowUse
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SendChange)
		p.SourceColumn = ColumnNames.SendChange
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LockNotify)
		p.SourceColumn = ColumnNames.LockNotify
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobLineStatus)
		p.SourceColumn = ColumnNames.JobLineStatus
		p.SourceVersion = DataRowVersion.Current


	End Sub
	

End Class
End Namespace
