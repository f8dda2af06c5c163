' Maps the JobLineStatus table onto a dOOdads SqlClientEntity. Loads run named stored procedures,
' and each procedure name is built from the SchemaStoredProcedure prefix. Typed properties and s_
' string properties read and write the columns of the current row. The nested Where and Aggregate
' clause objects add parameters to the entity's Query. The insert, update and delete command
' overrides build stored-procedure commands whose parameters are bound to row columns through
' SourceColumn. FlushData drops the cached clause objects, so the next access to Where or
' Aggregate builds fresh ones.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' MustInherit, so callers use a subclass; this class holds the column mapping, loading,
''' query-building and save commands for that subclass.
''' </summary>
Public MustInherit Class _JobLineStatus
	Inherits SqlClientEntity

		''' <summary>
		''' Created lazily by Where and Aggregate and cleared by FlushData, so each entity has at
		''' most one clause object of each kind at a time.
		''' </summary>
		Private _whereClause As WhereClause = Nothing
		Private _aggregateClause As AggregateClause = Nothing

		Public Sub New() 
			' Both the query source and the mapping name are the table name JobLineStatus.
			Me.QuerySource = "JobLineStatus"
			Me.MappingName = "JobLineStatus"
		End Sub

	'=================================================================
	'  Public Overrides Sub AddNew()
	'=================================================================
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' The cached clauses hold parameter objects already added to the entity's Query, so they
		' are dropped together with the base data rather than reused.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	Public Function LoadAll() As Boolean
	
		' No parameters are passed, so the procedure's own definition decides which rows come
		' back.
		Dim parameters As ListDictionary = nothing
		
    
		' The schema prefix goes inside the square brackets before the procedure name; the Boolean
		' result is whatever LoadFromSql reports.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobLineStatusLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal JobLineStatusID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The key is a new SqlParameter from Parameters, which carries the @JobLineStatusID name
		' and Int type; the value is the ID passed in.
		parameters.Add(_JobLineStatus.Parameters.JobLineStatusID, JobLineStatusID)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobLineStatusLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every access, so no two commands or
	''' where-parameters share an instance. Sizes follow the columns: JobLineStatus is VarChar(2)
	''' and Description is VarChar(250), while Int and Bit use size 0.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property JobLineStatusID As SqlParameter
			Get
				Return New SqlParameter("@JobLineStatusID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property JobLineStatus As SqlParameter
			Get
				Return New SqlParameter("@JobLineStatus", SqlDbType.VarChar, 2)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property NoAction As SqlParameter
			Get
				Return New SqlParameter("@NoAction", SqlDbType.Bit, 0)
			End Get
		End Property
		
	End Class
	#End Region	
	
	#Region "ColumnNames"
	Public class ColumnNames
		
        Public Const JobLineStatusID As String = "JobLineStatusID"
        Public Const JobLineStatus As String = "JobLineStatus"
        Public Const Description As String = "Description"
        Public Const NoAction As String = "NoAction"


		''' <summary>
		''' Builds the shared column-to-property table once, under a lock on the ColumnNames type so
		''' concurrent first calls don't both fill it. An unknown column name finds no entry and
		''' returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(JobLineStatusID) = _JobLineStatus.PropertyNames.JobLineStatusID
				ht(JobLineStatus) = _JobLineStatus.PropertyNames.JobLineStatus
				ht(Description) = _JobLineStatus.PropertyNames.Description
				ht(NoAction) = _JobLineStatus.PropertyNames.NoAction

			End If
			End SyncLock
			
			Return CType(ht(columnName),String)

		End Function
		
		''' <summary>
		''' Shared by all instances and filled only on the first ToPropertyName call.
		''' </summary>
		Shared private ht  as Hashtable = Nothing
				
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
        Public Const JobLineStatusID As String = "JobLineStatusID"
        Public Const JobLineStatus As String = "JobLineStatus"
        Public Const Description As String = "Description"
        Public Const NoAction As String = "NoAction"


		''' <summary>
		''' Mirror of ToPropertyName: builds the property-to-column table once under a type lock. An
		''' unknown property name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(JobLineStatusID) = _JobLineStatus.ColumnNames.JobLineStatusID
				ht(JobLineStatus) = _JobLineStatus.ColumnNames.JobLineStatus
				ht(Description) = _JobLineStatus.ColumnNames.Description
				ht(NoAction) = _JobLineStatus.ColumnNames.NoAction

			End If
			End SyncLock
			
			Return CType(ht(propertyName),String)

		End Function
		
		Shared private ht  as Hashtable = Nothing
				
	End Class
	#End Region
		
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-typed properties, each one the property name with an s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
        Public Const JobLineStatusID As String = "s_JobLineStatusID"
        Public Const JobLineStatus As String = "s_JobLineStatus"
        Public Const Description As String = "s_Description"
        Public Const NoAction As String = "s_NoAction"


	End Class
	#End Region	
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors read and write the named column of the entity's current row through the
		''' base class's typed getters and setters.
		''' </summary>
		Public Overridable Property JobLineStatusID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.JobLineStatusID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.JobLineStatusID, Value)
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

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property

		Public Overridable Property NoAction As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.NoAction)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.NoAction, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads as String.Empty. Writing String.Empty sets the column to null; any
		''' other text is converted by SetIntegerAsString and stored through the typed property. For
		''' example, "42" stores 42, while "" makes the column null.
		''' </summary>
		Public Overridable Property s_JobLineStatusID As String
			Get
				If Me.IsColumnNull(ColumnNames.JobLineStatusID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.JobLineStatusID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.JobLineStatusID)
				Else
					Me.JobLineStatusID = MyBase.SetIntegerAsString(ColumnNames.JobLineStatusID, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Because String.Empty is mapped to null in both directions, an empty JobLineStatus string
		''' can't be stored as text; it is saved as a null column.
		''' </summary>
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

		''' <summary>
		''' Same null and empty mapping as s_JobLineStatus: setting "" gives a null Description, not
		''' an empty one.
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

		''' <summary>
		''' A null NoAction reads as String.Empty. Non-empty text is converted by SetBooleanAsString
		''' before it is assigned to the Boolean property.
		''' </summary>
		Public Overridable Property s_NoAction As String
			Get
				If Me.IsColumnNull(ColumnNames.NoAction) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.NoAction)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.NoAction)
				Else
					Me.NoAction = MyBase.SetBooleanAsString(ColumnNames.NoAction, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Builds equality filters for the entity's Query. Each column property hands out one cached
    ''' WhereParameter until WhereClauseReset is called.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Private _entity As BusinessEntity

		#Region "TearOff's"
		''' <summary>
		''' Every property access here creates a new WhereParameter and adds it to the Query, so
		''' reading the same property twice adds two filters.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property JobLineStatusID() As WhereParameter
				Get
					' The operand starts as Equal; the column name and a new typed SqlParameter
					' tie the filter to JobLineStatusID.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobLineStatusID, Parameters.JobLineStatusID, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property NoAction() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.NoAction, Parameters.NoAction, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first access creates the parameter through TearOff, which also adds it to the Query.
		''' Later accesses return the same object, so only one filter per column is added between
		''' resets.
		''' </summary>
		Public ReadOnly Property JobLineStatusID() As WhereParameter 
			Get
				If _JobLineStatusID_W Is Nothing Then
					_JobLineStatusID_W = TearOff.JobLineStatusID
				End If
				Return _JobLineStatusID_W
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

		Public ReadOnly Property Description() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property NoAction() As WhereParameter 
			Get
				If _NoAction_W Is Nothing Then
					_NoAction_W = TearOff.NoAction
				End If
				Return _NoAction_W
			End Get
		End Property


        Private _JobLineStatusID_W As WhereParameter = Nothing
        Private _JobLineStatus_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing
        Private _NoAction_W As WhereParameter = Nothing

		''' <summary>
		''' Both steps are needed. Clearing only the cache would leave the old filters in the Query.
		''' Flushing only the Query would let the cached properties return parameters that are no
		''' longer part of it.
		''' </summary>
		Public Sub WhereClauseReset()

		_JobLineStatusID_W = Nothing
		_JobLineStatus_W = Nothing
		_Description_W = Nothing
		_NoAction_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _tearOff As TearOffWhereParameter
		''' <summary>
		''' Created once per clause and bound to it, so its parameters reach this clause's entity
		''' Query.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

	End Class

	''' <summary>
	''' Lazily creates the clause for this entity; FlushData sets it back to Nothing.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	#End Region	

	#Region "Aggregate Clause"
    ''' <summary>
    ''' Counterpart of WhereClause for aggregate columns: it caches one AggregateParameter per
    ''' column and adds it to the Query on first access.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Private _entity As BusinessEntity

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' As with the where tear-off, each access creates and adds a new AggregateParameter, so
		''' repeated reads add the same column repeatedly.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property JobLineStatusID() As AggregateParameter
			Get
				' No operand is given here, unlike the where parameters; only the column name and
				' its typed SqlParameter.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobLineStatusID, Parameters.JobLineStatusID)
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

		Public ReadOnly Property Description() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property NoAction() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.NoAction, Parameters.NoAction)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached after the first TearOff access, so the Query receives this column once until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property JobLineStatusID() As AggregateParameter 
			Get
				If _JobLineStatusID_W Is Nothing Then
					_JobLineStatusID_W = TearOff.JobLineStatusID
				End If
				Return _JobLineStatusID_W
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

		Public ReadOnly Property Description() As AggregateParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property NoAction() As AggregateParameter 
			Get
				If _NoAction_W Is Nothing Then
					_NoAction_W = TearOff.NoAction
				End If
				Return _NoAction_W
			End Get
		End Property

		Private _JobLineStatusID_W As AggregateParameter = Nothing
		Private _JobLineStatus_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing
		Private _NoAction_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and also flushes them from the Query, for the same reason
		''' as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_JobLineStatusID_W = Nothing
		_JobLineStatus_W = Nothing
		_Description_W = Nothing
		_NoAction_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _tearOff As TearOffAggregateParameter
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

	End Class

	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	#End Region	

	''' <summary>
	''' Sends all four columns to the insert procedure, with the key parameter switched to output so
	''' the procedure can hand back the ID.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()

		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobLineStatusInsert]"

		Me.CreateParameters(cmd)

		Dim p As SqlParameter

		' This lookup by the name @JobLineStatusID must follow CreateParameters, which is what
		' adds that parameter to the command.
		p = cmd.Parameters(Parameters.JobLineStatusID.ParameterName)
		p.Direction = ParameterDirection.Output

		Return cmd

	End Function
	
	''' <summary>
	''' Sends every column, key included, from the current row version; the key stays an input
	''' parameter here.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
	
		Dim cmd As SqlCommand = New SqlCommand()

		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobLineStatusUpdate]"

		Me.CreateParameters(cmd)			

		Return cmd
	    	
	End Function
	
	''' <summary>
	''' Only the key is sent to the delete procedure; the other columns are not bound.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobLineStatusDelete]"


		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobLineStatusID)
		p.SourceColumn = ColumnNames.JobLineStatusID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds one parameter per column, each bound by SourceColumn to the current row version, so the
	''' values come from whichever row is being saved. Insert and update share it.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobLineStatusID)
		p.SourceColumn = ColumnNames.JobLineStatusID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobLineStatus)
		p.SourceColumn = ColumnNames.JobLineStatus
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.NoAction)
		p.SourceColumn = ColumnNames.NoAction
		p.SourceVersion = DataRowVersion.Current


	End Sub	

End Class
End Namespace
