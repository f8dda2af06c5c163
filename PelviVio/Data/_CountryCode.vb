' Maps the CountryCode table, with its CountryCodeId, Name and Code columns, onto a
' SqlClientEntity base class that is meant to be subclassed. Rows are read through stored
' procedures chosen by LoadAll or LoadByPrimaryKey. Inserts, updates and deletes are described by
' command builders that bind SqlParameters to row columns and hand the commands back to the base
' class. Where and Aggregate expose lazily created clause objects whose per-column properties
' register parameters with the entity's Query, and FlushData discards both clauses so they are
' rebuilt empty. Nested name classes map between column names and property names for code that
' works by string.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' The class is MustInherit, so callers work with a derived type, and every column access goes
''' through the names in ColumnNames.
''' </summary>
Public MustInherit Class _CountryCode
    Inherits SqlClientEntity

	Public Sub New()
		' Both point the base class at the CountryCode table.
		Me.QuerySource = "CountryCode"
		Me.MappingName = "CountryCode"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	Public Overrides Sub FlushData()
		' Dropping both clause objects means the next Where or Aggregate access builds a new one
		' with no cached parameters, instead of handing back parameters tied to the data being
		' flushed.
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds filter conditions for dynamic queries: each column property hands out one cached
    ''' WhereParameter that is registered with the entity's Query on first use.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created once per clause and then reused, and the cached column properties below get
        ''' their parameters through it.
        ''' </summary>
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
        ''' Every property read here creates a new WhereParameter and adds it to the Query, so
        ''' reading the same property twice adds two conditions; use it directly when one column
        ''' needs more than one condition.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
		Public ReadOnly Property CountryCodeId() As WhereParameter
			Get
				' ColumnNames supplies the column to compare and Parameters a fresh SqlParameter
				' to carry the value, and the operand starts as Equal.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.CountryCodeId, Parameters.CountryCodeId, WhereParameter.Operand.Equal)
				' The parameter is added here, inside the getter, so the condition joins the query
				' as soon as the property is read.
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

		Public ReadOnly Property Code() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.Code, Parameters.Code, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property


			Private _clause as WhereClause
		End Class

		''' <summary>
		''' Only the first read goes through TearOff and registers a parameter; later reads return
		''' the same object, so setting its value again changes one condition instead of adding
		''' another.
		''' </summary>
		Public ReadOnly Property CountryCodeId() As WhereParameter 
			Get
				If _CountryCodeId_W Is Nothing Then
					_CountryCodeId_W = TearOff.CountryCodeId
				End If
				Return _CountryCodeId_W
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

		Public ReadOnly Property Code() As WhereParameter 
			Get
				If _Code_W Is Nothing Then
					_Code_W = TearOff.Code
				End If
				Return _Code_W
			End Get
		End Property

		Private _CountryCodeId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Code_W As WhereParameter = Nothing
#End Region

		''' <summary>
		''' Clearing the cached fields together with the Query's where list keeps the two in step,
		''' so a later column read creates and registers a new parameter instead of returning one
		''' from before the reset.
		''' </summary>
		Public Sub WhereClauseReset()

		_CountryCodeId_W = Nothing
		_Name_W = Nothing
		_Code_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Created on first access and set back to Nothing by FlushData.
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
	''' Follows the same caching pattern as WhereClause, but its parameters go to the Query's
	''' aggregate list instead of the filter list.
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
		
		Public ReadOnly Property CountryCodeId() As AggregateParameter
			Get
				' Unlike the where parameters, no operand is given here.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CountryCodeId, Parameters.CountryCodeId)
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

		Public ReadOnly Property Code() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Code, Parameters.Code)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class

		''' <summary>
		''' The first read registers an aggregate parameter, and later reads reuse it until
		''' AggregateClauseReset runs.
		''' </summary>
		Public ReadOnly Property CountryCodeId() As AggregateParameter 
			Get
				If _CountryCodeId_W Is Nothing Then
					_CountryCodeId_W = TearOff.CountryCodeId
				End If
				Return _CountryCodeId_W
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

		Public ReadOnly Property Code() As AggregateParameter 
			Get
				If _Code_W Is Nothing Then
					_Code_W = TearOff.Code
				End If
				Return _Code_W
			End Get
		End Property

		Private _CountryCodeId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Code_W As AggregateParameter = Nothing
#End Region

		''' <summary>
		''' Clears the cached parameters and the Query's aggregate list together, for the same
		''' reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CountryCodeId_W = Nothing
		_Name_W = Nothing
		_Code_W = Nothing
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
	
		Dim params As ListDictionary = Nothing
		
	
	    ' No parameters are passed; the procedure name is the schema prefix plus
	    ' proc_CountryCodeLoadAll, wrapped in brackets so it goes out as one identifier.
	    Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CountryCodeLoadAll]", params, CommandType.StoredProcedure)
	
	End Function

	Public Overridable Function LoadByPrimaryKey(CountryCodeId as Int16) As Boolean

		Dim params As ListDictionary = New ListDictionary()
		' The dictionary key is a new SqlParameter from Parameters and the value is the id being
		' looked up.
		params.Add(_CountryCode.Parameters.CountryCodeId, CountryCodeId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CountryCodeLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Properties" 
		
	Public Overridable Property CountryCodeId As Int16
		Get
			' The typed accessors read and write this column in the current row through the base
			' class, by column name.
			Return MyBase.GetShort(ColumnNames.CountryCodeId)
		End Get
		Set(ByVal Value As Int16)
			MyBase.SetShort(ColumnNames.CountryCodeId, Value)
		End Set
	End Property

	Public Overridable Property Name As String
		Get
			Return MyBase.GetString(ColumnNames.Name)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Name, Value)
		End Set
	End Property

	Public Overridable Property Code As String
		Get
			Return MyBase.GetString(ColumnNames.Code)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Code, Value)
		End Set
	End Property


	#End Region	
	
	#Region "String Properties" 

		''' <summary>
		''' Text form of CountryCodeId: a database null reads as an empty string, and writing an
		''' empty string makes the column null, so after s_CountryCodeId = "" a read gives "" again.
		''' </summary>
		Public Overridable Property s_CountryCodeId As String
			Get
				If Me.IsColumnNull(ColumnNames.CountryCodeId) Then
					Return String.Empty
				Else
					Return Me.GetShortAsString(ColumnNames.CountryCodeId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CountryCodeId)
				Else
					' Any non-empty text goes through SetShortAsString, and its result is stored
					' through the typed CountryCodeId property.
					Me.CountryCodeId = Me.SetShortAsString(ColumnNames.CountryCodeId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null-to-empty rule as s_CountryCodeId, applied to Name.
		''' </summary>
		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = Me.SetStringAsString(ColumnNames.Name, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Code As String
			Get
				If Me.IsColumnNull(ColumnNames.Code) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.Code)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Code)
				Else
					Me.Code = Me.SetStringAsString(ColumnNames.Code, Value)
				End If
			End Set
		End Property


	#End Region  	
	
	''' <summary>
	''' Builds the insert command, and the row values reach it through the SourceColumn bindings
	''' made in CreateParameters.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryCodeInsert]"
		
    	CreateParameters(cmd)
		
		' Looks the parameter up by its name "@CountryCodeId" and makes it Output, so the
		' procedure can hand back the key instead of taking it from the row.
		cmd.Parameters(Parameters.CountryCodeId.ParameterName).Direction = ParameterDirection.Output

	    Return cmd

	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryCodeUpdate]"
		
    	' Takes the same three parameters as insert, but @CountryCodeId stays an input here, so it
    	' identifies the row to update.
    	CreateParameters(cmd)

	    Return cmd
	
	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		        
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryCodeDelete]"
    
		Dim p As SqlParameter
		' Delete needs only the key, taken from the current version of the row.
		p = cmd.Parameters.Add(Parameters.CountryCodeId)
		p.SourceColumn = ColumnNames.CountryCodeId
		p.SourceVersion = DataRowVersion.Current

	    Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds each procedure parameter to its column with the Current row version, so one command
	''' can serve every changed row.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CountryCodeId)
		p.SourceColumn = ColumnNames.CountryCodeId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Code)
		p.SourceColumn = ColumnNames.Code
		p.SourceVersion = DataRowVersion.Current


	End Sub
	
    ''' <summary>
    ''' Each property returns a new SqlParameter on every read, because an ADO.NET parameter can
    ''' belong to only one command's collection. Sizes are 0 for SmallInt, 50 characters for Name
    ''' and 10 for Code.
    ''' </summary>
    Protected class Parameters 
	
		Public Shared ReadOnly Property CountryCodeId As SqlParameter
			Get
				Return New SqlParameter("@CountryCodeId", SqlDbType.SmallInt, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Name As SqlParameter
			Get
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property Code As SqlParameter
			Get
				Return New SqlParameter("@Code", SqlDbType.VarChar, 10)
			End Get
		End Property


	End Class
	
	''' <summary>
	''' Shadows hides members of the same name in the base class.
	''' </summary>
	Public Shadows class ColumnNames
	
		Public Const CountryCodeId As String = "CountryCodeId"
		Public Const Name As String = "Name"
		Public Const Code As String = "Code"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locking on the type makes the first caller fill the whole table before any other
			' caller can read it.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(CountryCodeId) = _CountryCode.PropertyNames.CountryCodeId
				ht(Name) = _CountryCode.PropertyNames.Name
				ht(Code) = _CountryCode.PropertyNames.Code

			End If
			End SyncLock
			
			' Column names and property names are the same here, so "Name" maps to "Name"; a name
			' not in the table returns Nothing.
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		 	
	End Class
	
	
		
	Public Shadows class PropertyNames
	
		Public Const CountryCodeId As String = "CountryCodeId"
		Public Const Name As String = "Name"
		Public Const Code As String = "Code"

	    Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(CountryCodeId) = _CountryCode.ColumnNames.CountryCodeId
				ht(Name) = _CountryCode.ColumnNames.Name
				ht(Code) = _CountryCode.ColumnNames.Code

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing	
		 
	End Class
	
		
	''' <summary>
	''' Names of the s_ text properties, for code that binds by string.
	''' </summary>
	Public Shadows class StringPropertyNames
	
		Public Const CountryCodeId As String = "s_CountryCodeId"
		Public Const Name As String = "s_Name"
		Public Const Code As String = "s_Code"

	End Class
	
End Class
End Namespace
