' Maps rows of the Categorization table to a dOOdads SQL Server entity. It loads rows through
' stored procedures and exposes each column as a typed property and as a string property. It also
' supplies the insert, update and delete commands the base class runs when saving. Queries are
' built by reading the Where or Aggregate clause objects; each property read there registers a
' parameter on the entity's Query, so conditions pile up until the clause is reset or the data is
' flushed. Column names, property names and SqlParameter templates live in nested classes, so
' every command and clause uses the same five names.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _Categorization
	Inherits SqlClientEntity

	''' <summary>
	''' Sets the table name the dynamic Query reads from (QuerySource) and the name used when
	''' mapping the entity's data, both to Categorization.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "Categorization"
		Me.MappingName = "Categorization"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Gives each column one cached equality condition on the entity's Query, while the TearOff
    ''' object underneath creates a new condition on every read.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Each getter here has a side effect: it builds a new Equal condition for its column with
		''' a fresh SqlParameter and appends it to the owning entity's Query. Reading the same
		''' property twice therefore adds two conditions on that column, which is how one column can
		''' be filtered more than once.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

    		Public ReadOnly Property CategoryId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CategoryId, Parameters.CategoryId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ObjectId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ObjectId, Parameters.ObjectId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property ObjectTypeId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ObjectTypeId, Parameters.ObjectTypeId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CategorizationId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CategorizationId, Parameters.CategorizationId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read creates the condition through TearOff and caches it; later reads return
		''' the same object, so setting its value or operator through this property edits one
		''' condition instead of adding another.
		''' </summary>
		Public ReadOnly Property CategoryId() As WhereParameter 
			Get
				If _CategoryId_W Is  Nothing Then
					_CategoryId_W = TearOff.CategoryId
				End If
				Return _CategoryId_W
			End Get
		End Property

		Public ReadOnly Property ObjectId() As WhereParameter 
			Get
				If _ObjectId_W Is  Nothing Then
					_ObjectId_W = TearOff.ObjectId
				End If
				Return _ObjectId_W
			End Get
		End Property

		Public ReadOnly Property Description() As WhereParameter 
			Get
				If _Description_W Is  Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property ObjectTypeId() As WhereParameter 
			Get
				If _ObjectTypeId_W Is  Nothing Then
					_ObjectTypeId_W = TearOff.ObjectTypeId
				End If
				Return _ObjectTypeId_W
			End Get
		End Property

		Public ReadOnly Property CategorizationId() As WhereParameter 
			Get
				If _CategorizationId_W Is  Nothing Then
					_CategorizationId_W = TearOff.CategorizationId
				End If
				Return _CategorizationId_W
			End Get
		End Property

		''' <summary>
		''' Cached conditions, one per column; Nothing means no condition has been registered for
		''' that column through this clause since the last reset.
		''' </summary>
		Private _CategoryId_W As WhereParameter = Nothing
		Private _ObjectId_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		Private _ObjectTypeId_W As WhereParameter = Nothing
		Private _CategorizationId_W As WhereParameter = Nothing

		''' <summary>
		''' Clearing the caches and flushing the Query together keeps them in step: if only the
		''' Query were flushed, the next property read would return a cached condition the Query no
		''' longer holds.
		''' </summary>
		Public Sub WhereClauseReset()

			_CategoryId_W = Nothing
			_ObjectId_W = Nothing
			_Description_W = Nothing
			_ObjectTypeId_W = Nothing
			_CategorizationId_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Created once per clause and reused, so every tear-off condition goes to the same entity.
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

		#Region "Where Clause Data Members"

		''' <summary>
		''' The entity whose Query receives every condition; set once by the constructor.
		''' </summary>
		Private _entity As BusinessEntity
		#End Region	

    End Class	

	''' <summary>
	''' Same pattern as WhereClause, but each column yields an AggregateParameter added to the
	''' Query's aggregate list rather than its where list.
	''' </summary>
	Public class AggregateClause

	#Region "AggregateParameter TearOff's"
	''' <summary>
	''' Every getter appends a new aggregate on its column, so reading one twice registers two
	''' aggregates.
	''' </summary>
	Public class TearOffAggregateParameter

		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub

		Public ReadOnly Property CategoryId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CategoryId, Parameters.CategoryId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ObjectId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ObjectId, Parameters.ObjectId)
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

		Public ReadOnly Property ObjectTypeId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ObjectTypeId, Parameters.ObjectTypeId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CategorizationId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CategorizationId, Parameters.CategorizationId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


		Private _clause as AggregateClause
	End Class
	#End Region	

		''' <summary>
		''' Cached on first read, so repeated reads configure one aggregate rather than adding more.
		''' </summary>
		Public ReadOnly Property CategoryId() As AggregateParameter 
			Get
				If _CategoryId_W Is  Nothing Then
					_CategoryId_W = TearOff.CategoryId
				End If
				Return _CategoryId_W
			End Get
		End Property

		Public ReadOnly Property ObjectId() As AggregateParameter 
			Get
				If _ObjectId_W Is  Nothing Then
					_ObjectId_W = TearOff.ObjectId
				End If
				Return _ObjectId_W
			End Get
		End Property

		Public ReadOnly Property Description() As AggregateParameter 
			Get
				If _Description_W Is  Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Public ReadOnly Property ObjectTypeId() As AggregateParameter 
			Get
				If _ObjectTypeId_W Is  Nothing Then
					_ObjectTypeId_W = TearOff.ObjectTypeId
				End If
				Return _ObjectTypeId_W
			End Get
		End Property

		Public ReadOnly Property CategorizationId() As AggregateParameter 
			Get
				If _CategorizationId_W Is  Nothing Then
					_CategorizationId_W = TearOff.CategorizationId
				End If
				Return _CategorizationId_W
			End Get
		End Property

		Private _CategoryId_W As AggregateParameter = Nothing
		Private _ObjectId_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing
		Private _ObjectTypeId_W As AggregateParameter = Nothing
		Private _CategorizationId_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the caches and the Query's aggregate list together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CategoryId_W = Nothing
		_ObjectId_W = Nothing
		_Description_W = Nothing
		_ObjectTypeId_W = Nothing
		_CategorizationId_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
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

		Private _entity As BusinessEntity
	End Class

#End Region	

#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every call. This matters because an SqlParameter
	''' can belong to only one parameter collection at a time, so the insert, update, delete, load
	''' and clause code each get their own instance.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property CategoryId As SqlParameter
			Get
				' Size 0 leaves the length to the fixed-size Int type.
				Return New SqlParameter("@CategoryId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property ObjectId As SqlParameter
			Get
				Return New SqlParameter("@ObjectId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Description As SqlParameter
			Get
				' NChar with size 100 is a fixed-length Unicode column, so SQL Server pads stored
				' values with trailing spaces up to 100 characters.
				Return New SqlParameter("@Description", SqlDbType.NChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property ObjectTypeId As SqlParameter
			Get
				Return New SqlParameter("@ObjectTypeId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property CategorizationId As SqlParameter
			Get
				Return New SqlParameter("@CategorizationId", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Database column names; these equal the property names, so both lookup tables map each name
	''' to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const CategoryId As String = "CategoryId"
		Public Const ObjectId As String = "ObjectId"
		Public Const Description As String = "Description"
		Public Const ObjectTypeId As String = "ObjectTypeId"
		Public Const CategorizationId As String = "CategorizationId"

		Shared Private ht As Hashtable = Nothing

		''' <summary>
		''' Builds the lookup table on the first call while holding a lock on the ColumnNames type,
		''' so concurrent first calls build it once; for example ToPropertyName("ObjectId") returns
		''' "ObjectId".
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String
		SyncLock GetType(ColumnNames)
		If ht Is Nothing Then
			ht = new Hashtable
			ht(CategoryId) = ColumnNames.CategoryId
			ht(ObjectId) = ColumnNames.ObjectId
			ht(Description) = ColumnNames.Description
			ht(ObjectTypeId) = ColumnNames.ObjectTypeId
			ht(CategorizationId) = ColumnNames.CategorizationId
		End If
		End SyncLock
		Return CStr(ht(columnName))
		End Function
			

	End Class
	#End Region	

#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const CategoryId As String = "CategoryId"
		Public Const ObjectId As String = "ObjectId"
		Public Const Description As String = "Description"
		Public Const ObjectTypeId As String = "ObjectTypeId"
		Public Const CategorizationId As String = "CategorizationId"

		Shared Private ht As Hashtable = Nothing		
		
		''' <summary>
		''' Same lazy, locked build as ColumnNames.ToPropertyName, keyed by property name;
		''' ToColumnName("Description") returns "Description".
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String
		SyncLock GetType(PropertyNames)
		If ht Is Nothing Then
			ht = new Hashtable
			ht(CategoryId) = PropertyNames.CategoryId
			ht(ObjectId) = PropertyNames.ObjectId
			ht(Description) = PropertyNames.Description
			ht(ObjectTypeId) = PropertyNames.ObjectTypeId
			ht(CategorizationId) = PropertyNames.CategorizationId
		End If
		End SyncLock
		Return CStr(ht(propertyName))
		End Function			

	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, for code that binds to them by name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const CategoryId As String = "s_CategoryId"
		Public Const ObjectId As String = "s_ObjectId"
		Public Const Description As String = "s_Description"
		Public Const ObjectTypeId As String = "s_ObjectTypeId"
		Public Const CategorizationId As String = "s_CategorizationId"

	End Class
	#End Region		
	
	Public Overrides Sub AddNew()
		MyBase.AddNew()
		
	End Sub
	
	''' <summary>
	''' Dropping both clause objects means the next Where or Aggregate read creates a fresh clause
	''' with empty caches, instead of handing back cached parameters from earlier queries.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Passing Nothing as the parameter list runs the load-all procedure with no arguments; the
	''' Boolean result comes from the base LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim paramList As ListDictionary = Nothing
		
    	' The procedure name is the schema prefix followed by proc_CategorizationLoadAll, all
    	' inside one pair of square brackets.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CategorizationLoadAll]", paramList, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal CategorizationId As Integer) As Boolean

		' The list pairs a fresh @CategorizationId parameter with the key value; for example,
		' LoadByPrimaryKey(7) sends @CategorizationId = 7.
		Dim paramList As ListDictionary = New ListDictionary()
		paramList.Add(_Categorization.Parameters.CategorizationId, CategorizationId)
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CategorizationLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Properties"
		
	''' <summary>
	''' Typed accessors read and write the current row's column through the base class, keyed by the
	''' column name constant.
	''' </summary>
	Public Overridable Property [CategoryId] As System.Int32
		Get
			Return MyBase.GetInteger(ColumnNames.CategoryId)
		End Get
		Set
			MyBase.SetInteger(ColumnNames.CategoryId, Value)
		End Set
	End Property

	Public Overridable Property [ObjectId] As System.Int32
		Get
			Return MyBase.GetInteger(ColumnNames.ObjectId)
		End Get
		Set
			MyBase.SetInteger(ColumnNames.ObjectId, Value)
		End Set
	End Property

	Public Overridable Property [Description] As System.String
		Get
			Return MyBase.GetString(ColumnNames.Description)
		End Get
		Set
			MyBase.SetString(ColumnNames.Description, Value)
		End Set
	End Property

	Public Overridable Property [ObjectTypeId] As System.Int32
		Get
			Return MyBase.GetInteger(ColumnNames.ObjectTypeId)
		End Get
		Set
			MyBase.SetInteger(ColumnNames.ObjectTypeId, Value)
		End Set
	End Property

	Public Overridable Property [CategorizationId] As System.Int32
		Get
			Return MyBase.GetInteger(ColumnNames.CategorizationId)
		End Get
		Set
			MyBase.SetInteger(ColumnNames.CategorizationId, Value)
		End Set
	End Property


	#End Region	

	#Region "String Properties"

		''' <summary>
		''' String view of CategoryId that maps a database null to an empty string and back.
		''' </summary>
		Public Overridable Property [s_CategoryId] As System.String
		Get
			If Me.IsColumnNull(ColumnNames.CategoryId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.CategoryId)
			End If
		End Get
		Set
			' VB's = operator treats Nothing as equal to an empty string, so both "" and Nothing
			' set the column to null. Any other text, such as "42", goes through
			' SetIntegerAsString, and its result is assigned to CategoryId.
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.CategoryId)
			Else
				Me.[CategoryId] = MyBase.SetIntegerAsString(ColumnNames.CategoryId, Value)
			End If
		End Set
		End Property

		
	
		Public Overridable Property [s_ObjectId] As System.String
		Get
			If Me.IsColumnNull(ColumnNames.ObjectId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.ObjectId)
			End If
		End Get
		Set
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.ObjectId)
			Else
				Me.[ObjectId] = MyBase.SetIntegerAsString(ColumnNames.ObjectId, Value)
			End If
		End Set
		End Property

		
	
		''' <summary>
		''' Same null-to-empty mapping for the text column, converting through the string helpers
		''' instead of the integer ones.
		''' </summary>
		Public Overridable Property [s_Description] As System.String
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
				Me.[Description] = MyBase.SetStringAsString(ColumnNames.Description, Value)
			End If
		End Set
		End Property

		
	
		Public Overridable Property [s_ObjectTypeId] As System.String
		Get
			If Me.IsColumnNull(ColumnNames.ObjectTypeId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.ObjectTypeId)
			End If
		End Get
		Set
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.ObjectTypeId)
			Else
				Me.[ObjectTypeId] = MyBase.SetIntegerAsString(ColumnNames.ObjectTypeId, Value)
			End If
		End Set
		End Property

		
	
		Public Overridable Property [s_CategorizationId] As System.String
		Get
			If Me.IsColumnNull(ColumnNames.CategorizationId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.CategorizationId)
			End If
		End Get
		Set
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.CategorizationId)
			Else
				Me.[CategorizationId] = MyBase.SetIntegerAsString(ColumnNames.CategorizationId, Value)
			End If
		End Set
		End Property

		
	

	#End Region	

	#Region "Where Clause"
	''' <summary>
	''' Created on first read and kept until FlushData clears it, so conditions set through Where
	''' persist across calls.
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

	''' <summary>
	''' Created lazily like Where and cleared by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If

			Return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategorizationInsert]"
		
    	CreateParameters(cmd)

		' CreateParameters must run first, because this lookup by parameter name only finds the
		' parameter once it has been added.
		cmd.Parameters(Parameters.CategorizationId.ParameterName).Direction = ParameterDirection.Output
		Return cmd
	
	End Function
	
	''' <summary>
	''' The update sends the same five columns as input, key included, so the procedure receives the
	''' identifying CategorizationId alongside the new values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategorizationUpdate]"
		
    	CreateParameters(cmd) 	
	
		Return cmd

	End Function	
	
	''' <summary>
	''' A delete needs only the key, taken from the row's current version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As sqlCommand = New sqlCommand
		
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategorizationDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CategorizationId)
		p.SourceColumn = ColumnNames.CategorizationId
		p.SourceVersion = DataRowVersion.Current
		
		Return cmd
		
	End Function	
	
	''' <summary>
	''' Adds one parameter per column, each bound by SourceColumn to the row's current value, so the
	''' data adapter fills them from each changed row when it runs the command.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CategoryId)
		p.SourceColumn = ColumnNames.CategoryId
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.ObjectId)
		p.SourceColumn = ColumnNames.ObjectId
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.ObjectTypeId)
		p.SourceColumn = ColumnNames.ObjectTypeId
		p.SourceVersion = DataRowVersion.Current
	
		p = cmd.Parameters.Add(Parameters.CategorizationId)
		p.SourceColumn = ColumnNames.CategorizationId
		p.SourceVersion = DataRowVersion.Current
	
	End Sub
	
End Class
End Namespace
