' Provides a dOOdads base entity for the JobNote table with two columns, JobNoteID and
' Description. Loading, inserting, updating and deleting all run through stored procedures whose
' names are built from SchemaStoredProcedure. Typed and string accessors read and write the
' current row. The nested Where and Aggregate builders register parameters on the entity's Query,
' and they are discarded when FlushData runs. Parameters, ColumnNames and PropertyNames supply the
' SQL parameter objects and the name mappings those commands and builders share.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
	Public MustInherit Class _JobNote
		Inherits SqlClientEntity

		''' <summary>
		''' Initializes a new instance of the <see cref="_JobNote"/> class.
		''' </summary>
		Public Sub New() 
			' Both are set to the table name, so the base entity queries and maps the JobNote
			' table.
			Me.QuerySource = "JobNote"
			Me.MappingName = "JobNote"
		End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' The cached builders are dropped so the next Where or Aggregate access creates fresh ones
		' with no stale parameters.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		
	#Region "LoadAll"
	
	''' <summary>
	''' Loads all of the records in the database, and sets the currentRow to the first row
	''' </summary>
	''' <returns>Returns a boolean true if records found and false is records were not found</returns>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary 
		
		parameters = Nothing
		
				
		' No parameters are sent. The procedure name is SchemaStoredProcedure plus
		' "proc_JobNoteLoadAll" inside brackets.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobNoteLoadAll]", parameters, CommandType.StoredProcedure)
			
	End Function
	#End Region
	
	#Region "LoadByPrimaryKey"
	''' <summary>
	''' Loads a single row of data from the database based on the PrimaryKey(s).
	''' </summary>
	''' 
	Public Overridable Function LoadByPrimaryKey(  ByVal JobNoteID As Int32) As Boolean
	
		Dim parameters As ListDictionary
		
		parameters = new ListDictionary()		
		' Parameters.JobNoteID creates a new SqlParameter, which serves as the key for the value.
		parameters.Add(_JobNote.Parameters.JobNoteID, JobNoteID)
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobNoteLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)
			
	End Function

	#End Region
	
	#Region "Properties"  
		Public Overridable Property JobNoteID As Integer 
		   Get
		       Return MyBase.GetInteger("JobNoteID")
		   End Get
		   Set
		       MyBase.SetInteger("JobNoteID", Value)
		  End Set
		End Property

		Public Overridable Property Description As String 
		   Get
		       Return MyBase.GetString("Description")
		   End Get
		   Set
		       MyBase.SetString("Description", Value)
		  End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		Public Overridable Property s_JobNoteID As String
			Get
				' A database null reads as an empty string.
				If Me.IsColumnNull("JobNoteID") Then
					Return String.Empty
				End If
					Return MyBase.GetIntegerAsString("JobNoteID")
			End Get
			Set
				' An empty string writes a database null, so the string property cannot tell an
				' empty value from null.
				If String.Empty = value
					Me.SetColumnNull("JobNoteID")
				Else
					' The base class converts the text, and the result is stored through the typed
					' JobNoteID property.
					Me.JobNoteID = MyBase.SetIntegerAsString("JobNoteID", Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull("Description") Then
					Return String.Empty
				End If
					Return MyBase.GetStringAsString("Description")
			End Get
			Set
				' An empty description becomes a database null rather than an empty string.
				If String.Empty = value
					Me.SetColumnNull("Description")
				Else
					Me.Description = MyBase.SetStringAsString("Description", Value)
				End If
			End Set
		End Property


	#End Region	

	#Region "Where Clause"
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Created on first use and reused for the life of this WhereClause.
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

        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub

	
			Public ReadOnly Property JobNoteID() As WhereParameter
				Get
					' Each read creates a new Equal condition and adds it to the entity's Query,
					' so reading it twice adds two conditions.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobNoteID, Parameters.JobNoteID, WhereParameter.Operand.Equal)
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

	
		Public ReadOnly Property JobNoteID() As WhereParameter 
			Get
				If _JobNoteID_W Is Nothing Then
					' Caching the tear-off result means repeated reads of Where.JobNoteID register
					' only one condition until WhereClauseReset.
					_JobNoteID_W = TearOff.JobNoteID
				End If
				Return _JobNoteID_W
			End Get
		End Property

		Public ReadOnly Property [Description]() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

	
		Private _JobNoteID_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

	
		Public Sub WhereClauseReset()

		_JobNoteID_W = Nothing
		_Description_W = Nothing
			' Clears both the cached builders and the Query's where list, so the two stay in step.
			Me._entity.Query.FlushWhereParameters()
	
		End Sub
	
		Private _entity As BusinessEntity
    End Class	

    Public ReadOnly Property [Where]() As WhereClause
        Get
            If Me._whereClause Is Nothing Then
                ' Created lazily and set back to Nothing by FlushData.
                Me._whereClause = New WhereClause(Me)
            End If

            Return Me._whereClause
        End Get
    End Property

    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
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

		Private _tearOff As TearOffAggregateParameter

        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
			Public ReadOnly Property JobNoteID() As AggregateParameter
				Get
					' Each read registers a new aggregate on the Query, and the cached properties
					' below limit this to one per column.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobNoteID, Parameters.JobNoteID)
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
	
		Public ReadOnly Property JobNoteID() As AggregateParameter 
			Get
				If _JobNoteID_W Is Nothing Then
					_JobNoteID_W = TearOff.JobNoteID
				End If
				Return _JobNoteID_W
			End Get
		End Property

		Public ReadOnly Property [Description]() As AggregateParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

	
		Private _JobNoteID_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

	
		Public Sub AggregateClauseReset()

		_JobNoteID_W = Nothing
		_Description_W = Nothing
			' Flushes the Query's aggregates along with the cached ones, mirroring
			' WhereClauseReset.
			Me._entity.Query.FlushAggregateParameters()
	
		End Sub
	
		Private _entity As BusinessEntity
    End Class	

	
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If Me._aggregateClause Is Nothing Then
                Me._aggregateClause = New AggregateClause(Me)
            End If

            Return Me._aggregateClause
        End Get
    End Property

    Private _aggregateClause As AggregateClause = Nothing
#End Region	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobNoteInsert]"
		
    	' The insert and update commands share one parameter set built by CreateParameters.
    	CreateParameters(cmd)
		
		' sync the parameters with the Entity, for Output and ReturnValue direction parameters
		cmd.Parameters(Parameters.JobNoteID.ParameterName).Direction = ParameterDirection.Output
			
		Return cmd
	
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobNoteUpdate]"

    	CreateParameters(cmd) 
    	
   		Return cmd 	
	
	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
				
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobNoteDelete]"
		Dim p As SqlParameter
		' Delete needs only the key, read from the row's current version.
		p = cmd.Parameters.Add(Parameters.JobNoteID)
		p.SourceColumn = ColumnNames.JobNoteID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobNoteID)
		p.SourceColumn = ColumnNames.JobNoteID
		' Each parameter reads its column's Current row version when the command runs for a row.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
    Protected class Parameters 
		
		''' <summary>
		''' A new SqlParameter is returned on each read because one parameter object cannot belong
		''' to more than one command's collection.
		''' </summary>
		Public Shared ReadOnly Property JobNoteID As SqlParameter
			Get
				Return New SqlParameter("@JobNoteID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Description As SqlParameter
			Get
				' The size is Int32.MaxValue, so the parameter itself does not cap the text
				' length.
				Return New SqlParameter("@Description", SqlDbType.VarChar, 2147483647)
			End Get
		End Property


	End Class
	
	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const JobNoteID As String = "JobNoteID"
		Public Const Description As String = "Description"


		Shared Private ht As Hashtable = Nothing  
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The map is built once under a lock on the type, and later lookups read it outside
			' the lock. An unknown column name returns Nothing.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(JobNoteID) = _JobNote.PropertyNames.JobNoteID
				ht(Description) = _JobNote.PropertyNames.Description

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const JobNoteID As String = "JobNoteID"
		Public Const Description As String = "Description"

		Shared Private ht As Hashtable = Nothing  
		
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Built lazily under a type lock like ColumnNames. Property and column names are
			' identical for both fields.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(JobNoteID) = ColumnNames.JobNoteID
				ht(Description) = ColumnNames.Description

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
				
	End Class
	#End Region	
		
	#Region "StringPropertyNames" 
	''' <summary>
	''' These are the names of the s_ string wrapper properties.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const JobNoteID As String = "s_JobNoteID"
		Public Const Description As String = "s_Description"


	End Class
	#End Region
End Class
End Namespace
