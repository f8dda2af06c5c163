' Maps the UnitMeasure table, with its UnitMeasureID and UnitMeasureName columns, onto a
' SqlClientEntity base class for subclasses to extend. Reads use plain SQL text through
' LoadFromRawSql, while writes go through stored procedure commands whose parameters are bound to
' row columns. Where and Aggregate clauses cache one registered parameter per column, and their
' reset methods clear that cache together with the Query's lists. FlushData drops both clauses,
' and the nested name classes translate between column names and property names.
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _UnitMeasure
    Inherits SqlClientEntity

	Public Sub New()
		' Both point the base class at the UnitMeasure table.
		Me.QuerySource = "UnitMeasure"
		Me.MappingName = "UnitMeasure"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	Public Overrides Sub FlushData()
		' Dropping both clauses means the next Where or Aggregate access starts with no cached
		' parameters.
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Each column property registers one equality WhereParameter with the entity's Query on first
    ''' read and returns that same object afterwards.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

#Region "TearOff's"
        ''' <summary>
        ''' Each read here adds a new condition to the Query, which is the way to put two conditions
        ''' on one column.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
		Public ReadOnly Property UnitMeasureID() As WhereParameter
			Get
				' The SqlParameter comes fresh from Parameters, so each condition has its own
				' value holder.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitMeasureID, Parameters.UnitMeasureID, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property UnitMeasureName() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.UnitMeasureName, Parameters.UnitMeasureName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property


			Private _clause as WhereClause
		End Class

		''' <summary>
		''' Only the first read registers a parameter, so repeated reads change one condition rather
		''' than adding more.
		''' </summary>
		Public ReadOnly Property UnitMeasureID() As WhereParameter 
			Get
				If _UnitMeasureID_W Is Nothing Then
					_UnitMeasureID_W = TearOff.UnitMeasureID
				End If
				Return _UnitMeasureID_W
			End Get
		End Property

		Public ReadOnly Property UnitMeasureName() As WhereParameter 
			Get
				If _UnitMeasureName_W Is Nothing Then
					_UnitMeasureName_W = TearOff.UnitMeasureName
				End If
				Return _UnitMeasureName_W
			End Get
		End Property

		Private _UnitMeasureID_W As WhereParameter = Nothing
		Private _UnitMeasureName_W As WhereParameter = Nothing
#End Region

		''' <summary>
		''' Resets the cached fields with the Query's where list, so a later read registers a new
		''' parameter instead of returning one from before the reset.
		''' </summary>
		Public Sub WhereClauseReset()

		_UnitMeasureID_W = Nothing
		_UnitMeasureName_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Created on first access, and FlushData sets it back to Nothing.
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
	''' Same caching as WhereClause, but its parameters are added to the Query's aggregate list.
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

#Region "TearOff's"
		Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
		Public ReadOnly Property UnitMeasureID() As AggregateParameter
			Get
				' Built with no operand, unlike the where parameters.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UnitMeasureID, Parameters.UnitMeasureID)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property UnitMeasureName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UnitMeasureName, Parameters.UnitMeasureName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class

		''' <summary>
		''' The first read registers the aggregate parameter, and later reads reuse it until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property UnitMeasureID() As AggregateParameter 
			Get
				If _UnitMeasureID_W Is Nothing Then
					_UnitMeasureID_W = TearOff.UnitMeasureID
				End If
				Return _UnitMeasureID_W
			End Get
		End Property

		Public ReadOnly Property UnitMeasureName() As AggregateParameter 
			Get
				If _UnitMeasureName_W Is Nothing Then
					_UnitMeasureName_W = TearOff.UnitMeasureName
				End If
				Return _UnitMeasureName_W
			End Get
		End Property

		Private _UnitMeasureID_W As AggregateParameter = Nothing
		Private _UnitMeasureName_W As AggregateParameter = Nothing
#End Region

		''' <summary>
		''' Clears the cache and the Query's aggregate list together, so the two stay in step.
		''' </summary>
		Public Sub AggregateClauseReset()

		_UnitMeasureID_W = Nothing
		_UnitMeasureName_W = Nothing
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

	Public Function LoadAll() As Boolean
	
	    ' Plain query text with no parameters, unlike the write commands, which call stored
	    ' procedures.
	    Return MyBase.LoadFromRawSql("SELECT * FROM UnitMeasure")
	
	End Function

	Public Overridable Function LoadByPrimaryKey(unitMeasureID as Int32) As Boolean

		' The id is supplied to LoadFromRawSql as the value for the {0} placeholder.
		Return MyBase.LoadFromRawSql("SELECT * FROM UnitMeasure WHERE unitMeasureID={0}", unitMeasureID)

	End Function

	#Region "Properties" 
		
	Public Overridable Property UnitMeasureID As Int32
		Get
			Return MyBase.GetInteger(ColumnNames.UnitMeasureID)
		End Get
		Set(ByVal Value As Int32)
			MyBase.SetInteger(ColumnNames.UnitMeasureID, Value)
		End Set
	End Property

	Public Overridable Property UnitMeasureName As String
		Get
			Return MyBase.GetString(ColumnNames.UnitMeasureName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.UnitMeasureName, Value)
		End Set
	End Property


	#End Region	
	
	#Region "String Properties" 

		''' <summary>
		''' A database null reads as an empty string, and writing an empty string makes the column
		''' null again.
		''' </summary>
		Public Overridable Property s_UnitMeasureID As String
			Get
				If Me.IsColumnNull(ColumnNames.UnitMeasureID) Then
					Return String.Empty
				Else
					Return Me.GetIntegerAsString(ColumnNames.UnitMeasureID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UnitMeasureID)
				Else
					' Non-empty text goes through SetIntegerAsString, and its result is stored
					' through the typed UnitMeasureID property.
					Me.UnitMeasureID = Me.SetIntegerAsString(ColumnNames.UnitMeasureID, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_UnitMeasureName As String
			Get
				If Me.IsColumnNull(ColumnNames.UnitMeasureName) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.UnitMeasureName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UnitMeasureName)
				Else
					Me.UnitMeasureName = Me.SetStringAsString(ColumnNames.UnitMeasureName, Value)
				End If
			End Set
		End Property


	#End Region  	
	
	''' <summary>
	''' Builds the insert command, whose values come from the row through CreateParameters'
	''' SourceColumn bindings.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UnitMeasureInsert]"
		
    	CreateParameters(cmd)
		
		' Looked up by its name "@UnitMeasureID" and marked Output, so the procedure can hand back
		' the key.
		cmd.Parameters(Parameters.UnitMeasureID.ParameterName).Direction = ParameterDirection.Output

	    Return cmd

	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UnitMeasureUpdate]"
		
    	' Update uses the same parameters, with the id left as an input to pick the row.
    	CreateParameters(cmd)

	    Return cmd
	
	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		        
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UnitMeasureDelete]"
    
		Dim p As SqlParameter
		' Delete binds only the key, from the current row version.
		p = cmd.Parameters.Add(Parameters.UnitMeasureID)
		p.SourceColumn = ColumnNames.UnitMeasureID
		p.SourceVersion = DataRowVersion.Current

	    Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds each parameter to its column with the Current version, so one command serves each
	''' changed row.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.UnitMeasureID)
		p.SourceColumn = ColumnNames.UnitMeasureID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UnitMeasureName)
		p.SourceColumn = ColumnNames.UnitMeasureName
		p.SourceVersion = DataRowVersion.Current


	End Sub
	
    ''' <summary>
    ''' Each read builds a new SqlParameter, since one parameter cannot sit in two commands'
    ''' collections; UnitMeasureName is a fixed Char of length 2.
    ''' </summary>
    Protected class Parameters 
	
		Public Shared ReadOnly Property UnitMeasureID As SqlParameter
			Get
				Return New SqlParameter("@UnitMeasureID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property UnitMeasureName As SqlParameter
			Get
				Return New SqlParameter("@UnitMeasureName", SqlDbType.Char, 2)
			End Get
		End Property


	End Class
	
	''' <summary>
	''' Shadows hides members of the same name in the base class.
	''' </summary>
	Public Shadows class ColumnNames
	
		Public Const UnitMeasureID As String = "UnitMeasureID"
		Public Const UnitMeasureName As String = "UnitMeasureName"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock makes the first caller fill the table completely before any other caller
			' reads it.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(UnitMeasureID) = _UnitMeasure.PropertyNames.UnitMeasureID
				ht(UnitMeasureName) = _UnitMeasure.PropertyNames.UnitMeasureName

			End If
			End SyncLock
			
			' Names are identical on both sides, so "UnitMeasureID" maps to itself, and an unknown
			' name returns Nothing.
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		 	
	End Class
	
	
		
	Public Shadows class PropertyNames
	
		Public Const UnitMeasureID As String = "UnitMeasureID"
		Public Const UnitMeasureName As String = "UnitMeasureName"

	    Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(UnitMeasureID) = _UnitMeasure.ColumnNames.UnitMeasureID
				ht(UnitMeasureName) = _UnitMeasure.ColumnNames.UnitMeasureName

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing	
		 
	End Class
	
		
	''' <summary>
	''' Names of the s_ text properties, for binding by string.
	''' </summary>
	Public Shadows class StringPropertyNames
	
		Public Const UnitMeasureID As String = "s_UnitMeasureID"
		Public Const UnitMeasureName As String = "s_UnitMeasureName"

	End Class
	
End Class
End Namespace
