' Maps the RoomNote table, with its key, a short description and a summary text, onto a dOOdads
' SqlClientEntity in the same shape as _RoomName. Typed and s_ text properties work on the current
' row. LoadAll and LoadByPrimaryKey call stored procedures, and the insert, update and delete
' commands are built from the shared Parameters definitions. Where and Aggregate hand out cached
' clause objects that add parameters to the entity's Query, and FlushData discards them.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Must be subclassed. It supplies the table name, the parameter shapes and the procedure-based
''' commands for the three RoomNote columns.
''' </summary>
Public MustInherit Class _RoomNote
    Inherits SqlClientEntity

	Public Sub New()
		' The same table string goes to both properties. Both must change together with the
		' procedure names if the table is renamed.
		Me.QuerySource = "RoomNote"
		Me.MappingName = "RoomNote"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Each column property returns one cached equality filter per clause. TearOff bypasses the
    ''' cache and adds a new filter to the Query on every read.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Built once per clause. Every property it exposes goes back through this clause's entity
        ''' to reach the Query.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        ''' <summary>
        ''' The first read registers a filter through TearOff, and later reads return that same
        ''' filter. Setting its value twice therefore overwrites the value rather than adding a
        ''' second condition.
        ''' </summary>
        Public ReadOnly Property RoomNoteID() As WhereParameter
            Get
                If _RoomNoteID_W Is Nothing Then
                    _RoomNoteID_W = TearOff.RoomNoteID
                End If
                Return _RoomNoteID_W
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

        Public ReadOnly Property Summary() As WhereParameter
            Get
                If _Summary_W Is Nothing Then
                    _Summary_W = TearOff.Summary
                End If
                Return _Summary_W
            End Get
        End Property

        ''' <summary>
        ''' A field that is Nothing means the column has no cached filter since creation or the last
        ''' WhereClauseReset.
        ''' </summary>
        Private _RoomNoteID_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing
        Private _Summary_W As WhereParameter = Nothing

        ''' <summary>
        ''' Nulls the three cached filters and flushes the Query's where list in one step, so no
        ''' cached object survives the flush it belonged to.
        ''' </summary>
        Public Sub WhereClauseReset()

            _RoomNoteID_W = Nothing
            _Description_W = Nothing
            _Summary_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter

        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property RoomNoteID() As WhereParameter
            Get
                Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomNoteID, Parameters.RoomNoteID, WhereParameter.Operand.Equal)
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

        Public ReadOnly Property Summary() As WhereParameter
            Get
                Dim where As WhereParameter = New WhereParameter(ColumnNames.Summary, Parameters.Summary, WhereParameter.Operand.Equal)
                Me._clause._entity.Query.AddWhereParemeter(where)
                Return where
            End Get
        End Property


            Private _clause as WhereClause
        End Class

    End Class

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Aggregate counterpart of WhereClause. It caches one AggregateParameter per column and
    ''' registers each through AddAggregateParameter, with no operand supplied here.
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

        ''' <summary>
        ''' Returns the cached aggregate parameter, creating and registering it through TearOff only
        ''' when the field is Nothing.
        ''' </summary>
        Public ReadOnly Property RoomNoteID() As AggregateParameter
            Get
                If _RoomNoteID_W Is Nothing Then
                    _RoomNoteID_W = TearOff.RoomNoteID
                End If
                Return _RoomNoteID_W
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

        Public ReadOnly Property Summary() As AggregateParameter
            Get
                If _Summary_W Is Nothing Then
                    _Summary_W = TearOff.Summary
                End If
                Return _Summary_W
            End Get
        End Property

        Private _RoomNoteID_W As AggregateParameter = Nothing
        Private _Description_W As AggregateParameter = Nothing
        Private _Summary_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the three cached aggregate fields and flushes the Query's aggregate list
        ''' together.
        ''' </summary>
        Public Sub AggregateClauseReset()

            _RoomNoteID_W = Nothing
            _Description_W = Nothing
            _Summary_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter

        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        ''' <summary>
        ''' Each read adds a new aggregate parameter for RoomNoteID to the Query and returns it.
        ''' </summary>
        Public ReadOnly Property RoomNoteID() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomNoteID, Parameters.RoomNoteID)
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

        Public ReadOnly Property Summary() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Summary, Parameters.Summary)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            Private _clause as AggregateClause
        End Class

    End Class

#End Region	

    ''' <summary>
    ''' Adds nothing on top of the base AddNew. No defaults are set for Description or Summary.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
        
    End Sub

	''' <summary>
	''' Both clause references are cleared first, so after the base flush the Where and Aggregate
	''' properties build new clauses with empty caches.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	

		
	''' <summary>
	''' No parameters are passed, so the load-all procedure gets no arguments. The result is
	''' whatever Boolean LoadFromSql returns.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    	
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_RoomNoteLoadAll]", parameters, CommandType.StoredProcedure)
    	
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal RoomNoteID As Int32) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_RoomNote.Parameters.RoomNoteID, RoomNoteID)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_RoomNoteLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each read creates a new SqlParameter, so no instance is ever shared between two commands or
	''' filters. Description is VarChar with size 50, which is half the 100 used for _RoomName's
	''' Description.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property RoomNoteID As SqlParameter
			Get
				Return New SqlParameter("@RoomNoteID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.VarChar, 50)
			End Get
		End Property
		
		''' <summary>
		''' The size is Int32.MaxValue, the largest value the Size property accepts, so this code
		''' puts no smaller length limit on summary text.
		''' </summary>
		Public Shared ReadOnly Property Summary As SqlParameter
			Get
				Return New SqlParameter("@Summary", SqlDbType.VarChar, 2147483647)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Column names equal their property names one for one, so both lookup tables map each name to
	''' itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const RoomNoteID As String = "RoomNoteID"
		Public Const Description As String = "Description"
		Public Const Summary As String = "Summary"

		''' <summary>
		''' Fills the shared table once, under a lock on the ColumnNames type, and reads it outside
		''' the lock. A name not in the table returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(RoomNoteID) = _RoomNote.PropertyNames.RoomNoteID
				ht(Description) = _RoomNote.PropertyNames.Description
				ht(Summary) = _RoomNote.PropertyNames.Summary

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const RoomNoteID As String = "RoomNoteID"
		Public Const Description As String = "Description"
		Public Const Summary As String = "Summary"

		''' <summary>
		''' Reverse of ToPropertyName, with its own table and its own lock on the PropertyNames
		''' type.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(RoomNoteID) = _RoomNote.ColumnNames.RoomNoteID
				ht(Description) = _RoomNote.ColumnNames.Description
				ht(Summary) = _RoomNote.ColumnNames.Summary

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the text-form properties, which map a null column to an empty string and back.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const RoomNoteID As String = "s_RoomNoteID"
		Public Const Description As String = "s_Description"
		Public Const Summary As String = "s_Summary"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes go through the base integer accessors, keyed by the column name
		''' constant.
		''' </summary>
		Public Overridable Property RoomNoteID As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.RoomNoteID)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.RoomNoteID, Value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property

		''' <summary>
		''' Summary text is read and written through the same base string accessors as Description.
		''' </summary>
		Public Overridable Property Summary As String
			Get
				Return MyBase.GetString(ColumnNames.Summary)
			End Get
			Set
				MyBase.SetString(ColumnNames.Summary, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null key reads as String.Empty, and assigning String.Empty or Nothing nulls the
		''' column. Other text is converted by SetIntegerAsString and assigned to RoomNoteID.
		''' </summary>
		Public Overridable Property s_RoomNoteID As String
			Get
				If Me.IsColumnNull(ColumnNames.RoomNoteID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.RoomNoteID)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.RoomNoteID)
				Else
					Me.RoomNoteID = MyBase.SetIntegerAsString(ColumnNames.RoomNoteID, Value)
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
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' An empty summary is stored as null, never as an empty string; the Summary property
		''' itself can store an empty string.
		''' </summary>
		Public Overridable Property s_Summary As String
			Get
				If Me.IsColumnNull(ColumnNames.Summary) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Summary)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Summary)
				Else
					Me.Summary = MyBase.SetStringAsString(ColumnNames.Summary, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    
    ''' <summary>
    ''' Lazily created and reused until FlushData, so filters built through it keep accumulating on
    ''' the Query.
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
	''' Built on first access, like Where, and reset to Nothing by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = new AggregateClause(Me)
			End If
			return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing	
	#End Region	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNoteInsert]" 
		
		CreateParameters(cmd)

		cmd.Parameters(Parameters.RoomNoteID.ParameterName).Direction = ParameterDirection.Output
		
		Return cmd

	End Function
	
	''' <summary>
	''' All three columns go in as input parameters, read from each row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNoteUpdate]" 
		
		CreateParameters(cmd)

		
		Return cmd
	
	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNoteDelete]" 
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.RoomNoteID)
		p.SourceColumn = ColumnNames.RoomNoteID
		p.SourceVersion = DataRowVersion.Current
		

		Return cmd

	End Function	
	
	''' <summary>
	''' Adds the key, Description and Summary parameters, each tied by SourceColumn to its column
	''' and reading the Current row version. The insert and update commands both depend on this
	''' list, so a new column needs an entry here too.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.RoomNoteID)
		p.SourceColumn = ColumnNames.RoomNoteID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Summary)
		p.SourceColumn = ColumnNames.Summary
		p.SourceVersion = DataRowVersion.Current

	
	End Sub	

End Class
End Namespace
