' Provides an abstract data-access base for the JobStatus table on top of the dOOdads
' SqlClientEntity, loading rows and building insert, update and delete commands through stored
' procedures. The typed properties read and write the current row through the base getters and
' setters, and the s_ properties wrap them with text conversion and an empty-string-means-null
' rule. The Where and Aggregate clauses are created lazily. Their column properties add a
' parameter to the entity's Query once and then return the cached one, while their TearOff objects
' add a fresh parameter on every access. FlushData drops both cached clauses, so the next access
' builds new ones.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio

''' <summary>
''' Marked MustInherit, so callers work with a concrete subclass that inherits every member below.
''' </summary>
Public MustInherit Class _JobStatus
	Inherits SqlClientEntity

	''' <summary>
	''' Sets the query source and mapping name to the same table name, so reads and mapping both
	''' target JobStatus.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "JobStatus"
		Me.MappingName = "JobStatus"
	End Sub

	#Region "Where Clause"
    ''' <summary>
    ''' Reading Where.JobStatus twice gives the same parameter, so only one condition is added for
    ''' that column. To put two conditions on one column, such as both ends of a range, use
    ''' TearOff.JobStatus once per condition.
    ''' </summary>
    Public Class WhereClause

        #Region "TearOff's"
		''' <summary>
		''' Each getter here builds a new WhereParameter and registers it with the owning entity's
		''' Query before returning it, so every read adds another condition.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property JobStatusID() As WhereParameter
				Get
					' The parameter's operand starts as Equal; the SqlParameter comes fresh from
					' Parameters, so no instance is shared with another query.
					Dim param As WhereParameter = New WhereParameter(ColumnNames.JobStatusID, Parameters.JobStatusID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property JobStatus() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.JobStatus, Parameters.JobStatus, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property NoAction() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.NoAction, Parameters.NoAction, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property


			''' <summary>
			''' Back-reference used to reach the clause's private _entity; a nested class may read
			''' its container's private members.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		Public ReadOnly Property JobStatusID() As WhereParameter 
			Get
				' The first read goes through TearOff, so the parameter is added to the query
				' exactly once; later reads return the cached object.
				If _JobStatusID_W Is Nothing Then
					_JobStatusID_W = TearOff.JobStatusID
				End If
				Return _JobStatusID_W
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

		''' <summary>
		''' A value of Nothing means the column has no cached condition yet, not that it has no
		''' condition in the query.
		''' </summary>
		Private _JobStatusID_W As WhereParameter = Nothing
		Private _JobStatus_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		Private _NoAction_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the caches and flushes the query's where parameters together. Without the cache
		''' reset, a later read would return a parameter that is no longer in the query.
		''' </summary>
		Public Sub WhereClauseReset()

			_JobStatusID_W = Nothing
			_JobStatus_W = Nothing
			_Description_W = Nothing
			_NoAction_W = Nothing
				' Flushes through the entity this clause was built for, so the clause must come
				' from Where on the same entity.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' The tear-off object is made once per clause; its getters still add a new parameter on
		''' each read.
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
    End Class
	#End Region	

	#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregates: cached properties add one AggregateParameter per column,
    ''' and TearOff adds one on every read.
    ''' </summary>
    Public Class AggregateClause

        #Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property JobStatusID() As AggregateParameter
				Get
					' Aggregate parameters take no operand; only the column name and a fresh
					' SqlParameter are passed.
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.JobStatusID, Parameters.JobStatusID)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property JobStatus() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.JobStatus, Parameters.JobStatus)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property Description() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property NoAction() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.NoAction, Parameters.NoAction)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		Public ReadOnly Property JobStatusID() As AggregateParameter 
			Get
				If _JobStatusID_W Is Nothing Then
					_JobStatusID_W = TearOff.JobStatusID
				End If
				Return _JobStatusID_W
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

		Private _JobStatusID_W As AggregateParameter = Nothing
		Private _JobStatus_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing
		Private _NoAction_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the cached aggregate parameters and flushes them from the query, keeping the
		''' caches and the query consistent.
		''' </summary>
		Public Sub AggregateClauseReset()

		_JobStatusID_W = Nothing
		_JobStatus_W = Nothing
		_Description_W = Nothing
		_NoAction_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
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
	#End Region	

	Public Overrides Sub AddNew()
		MyBase.AddNew()
			End Sub

	''' <summary>
	''' Drops both clause objects before the base flush, so Where and Aggregate build new clause
	''' objects on their next access.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub


		''' <summary>
		''' Passes Nothing for the parameters because the load-all procedure takes none; the name is
		''' the schema prefix plus the procedure name inside square brackets.
		''' </summary>
		Public Function LoadAll() As Boolean

    	Dim parms As ListDictionary = Nothing
    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobStatusLoadAll]", parms, CommandType.StoredProcedure)

		End Function

		Public Overridable Function LoadByPrimaryKey(ByVal JobStatusID As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		parms.Add(_JobStatus.Parameters.JobStatusID, JobStatusID)


		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobStatusLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

		End Function

	#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter. An ADO.NET parameter can belong to only one
	''' command's collection, so sharing one instance across commands would fail.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property JobStatusID As SqlParameter
			Get
				Return New SqlParameter("@JobStatusID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property JobStatus As SqlParameter
			Get
				' Size 1 limits the status text to one character; Description below allows 250,
				' and the Int and Bit sizes are left at 0.
				Return New SqlParameter("@JobStatus", SqlDbType.VarChar, 1)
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
	''' <summary>
	''' Maps database column names to property names. Here both sets of names are identical strings,
	''' but callers should still convert through these functions.
	''' </summary>
	Public class ColumnNames
		
        Public Const JobStatusID As String = "JobStatusID"
        Public Const JobStatus As String = "JobStatus"
        Public Const Description As String = "Description"
        Public Const NoAction As String = "NoAction"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Builds the table under a lock, so two threads calling at once cannot both fill it.
			' An unknown name finds no entry and returns Nothing.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(JobStatusID) = _JobStatus.PropertyNames.JobStatusID
				ht(JobStatus) = _JobStatus.PropertyNames.JobStatus
				ht(Description) = _JobStatus.PropertyNames.Description
				ht(NoAction) = _JobStatus.PropertyNames.NoAction

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
        Public Const JobStatusID As String = "JobStatusID"
        Public Const JobStatus As String = "JobStatus"
        Public Const Description As String = "Description"
        Public Const NoAction As String = "NoAction"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Same lazy, locked build as ToPropertyName, mapping in the opposite direction; an
			' unknown property name likewise returns Nothing.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
			
				ht(JobStatusID) = _JobStatus.ColumnNames.JobStatusID
				ht(JobStatus) = _JobStatus.ColumnNames.JobStatus
				ht(Description) = _JobStatus.ColumnNames.Description
				ht(NoAction) = _JobStatus.ColumnNames.NoAction

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region		
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Holds the names of the s_ string properties below, each being the typed property name with
	''' an s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const JobStatusID As String = "s_JobStatusID"
		Public Const JobStatus As String = "s_JobStatus"
		Public Const Description As String = "s_Description"
		Public Const NoAction As String = "s_NoAction"

	End Class
	#End Region		
	
	#Region "Properties" 

		''' <summary>
		''' The typed getters read the current row through the base class using the column name, and
		''' the setters write back the same way.
		''' </summary>
		Public Overridable Property JobStatusID() As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.JobStatusID)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.JobStatusID, Value)
			End Set
		End Property

		Public Overridable Property JobStatus() As String
			Get
				Return MyBase.GetString(ColumnNames.JobStatus)
			End Get
			Set
				MyBase.SetString(ColumnNames.JobStatus, Value)
			End Set
		End Property

		Public Overridable Property Description() As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property

		Public Overridable Property NoAction() As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.NoAction)
			End Get
			Set
				MyBase.SetBoolean(ColumnNames.NoAction, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null JobStatusID column reads as an empty string; otherwise the base class formats the
		''' integer as text.
		''' </summary>
		Public Overridable Property s_JobStatusID() As String
			Get
				If Me.IsColumnNull(ColumnNames.JobStatusID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.JobStatusID)
				End If
			End Get
			Set
				' In VB a Nothing string compares equal to String.Empty, so both "" and Nothing
				' set the column to null. Any other text goes through the base conversion and is
				' assigned through the typed property, so an override of JobStatusID still runs.
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.JobStatusID)
				Else
					Me.JobStatusID = MyBase.SetIntegerAsString(ColumnNames.JobStatusID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_JobStatus() As String
			Get
				If Me.IsColumnNull(ColumnNames.JobStatus) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.JobStatus)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.JobStatus)
				Else
					Me.JobStatus = MyBase.SetStringAsString(ColumnNames.JobStatus, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Description() As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_NoAction() As String
			Get
				If Me.IsColumnNull(ColumnNames.NoAction) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.NoAction)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.NoAction)
				Else
					Me.NoAction = MyBase.SetBooleanAsString(ColumnNames.NoAction, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Created on first use and kept until FlushData clears it, so conditions set through it build
    ''' up on one clause object.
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

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobStatusInsert]" 
    
		CreateParameters(cmd)
		cmd.Parameters(Parameters.JobStatusID.ParameterName).Direction = ParameterDirection.Output
		
		Return cmd
	
	End Function
	
	''' <summary>
	''' Sends all four columns, key included, as input parameters taken from the row's current
	''' values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobStatusUpdate]"
				
		CreateParameters(cmd)
		
		Return cmd
	
	End Function
	
	''' <summary>
	''' Only the key is needed to delete. It is bound to the row's JobStatusID column using the
	''' Current version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobStatusDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobStatusID)
		p.SourceColumn = ColumnNames.JobStatusID
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function	
	
	''' <summary>
	''' SourceColumn ties each parameter to a row column, so the data adapter fills it per row.
	''' Current makes it use the row's present values rather than the originally loaded ones.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobStatusID)
		p.SourceColumn = ColumnNames.JobStatusID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobStatus)
		p.SourceColumn = ColumnNames.JobStatus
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
