' Maps the Category table to an entity whose rows are loaded and saved through stored procedures
' named proc_Category..., with the SchemaStoredProcedure prefix placed inside the brackets of each
' name. Typed properties and their s_ string twins read and write columns by the names in
' ColumnNames, and the string forms treat empty text as a database null. Where and Aggregate hand
' out lazily built clause objects that register parameters on the entity's Query. FlushData
' discards both clause objects, so later queries start from new ones. The insert, update and
' delete commands bind each parameter from Parameters to a column through SourceColumn, so values
' come from the current version of the matching row column.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit, so callers work with a subclass, which can override the Overridable loads and
''' properties while the shared plumbing below stays in place.
''' </summary>
Public MustInherit Class _Category
	Inherits SqlClientEntity
		
	''' <summary>
	''' Both names are set to the Category table when the object is made, before any load, query or
	''' save can run.
	''' </summary>
	Public Sub New() 
		MyBase.QuerySource = "Category"
		MyBase.MappingName = "Category"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Drops the cached Where and Aggregate clause objects before the base flush, so the next read
	''' of either property creates a fresh clause instead of returning one that still holds cached
	''' parameters.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing		
		MyBase.FlushData()
	End Sub
		
	
#Region "LoadAll Methods"
	'=================================================================
	'  	Public Function LoadAll() As Boolean
	'=================================================================
	'  Loads all of the records in the database, and sets the currentRow to the first row
	'=================================================================
	Public Function LoadAll() As Boolean
	
		' Nothing stands in for an empty parameter list; no key or filter is passed.
		Dim paramList As ListDictionary = Nothing
		
    
		' The schema prefix goes inside the brackets, directly before proc_CategoryLoadAll, and
		' the Boolean from LoadFromSql is returned unchanged.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CategoryLoadAll]", paramList, CommandType.StoredProcedure)
		
	End Function

#End Region	
	
#Region "LoadByPrimaryKey"
	'=================================================================
	'  	Public Function LoadByPrimaryKey(ByVal CategoryId As Integer) As Boolean
	'=================================================================
	'  Loads a single row of via the primary key
	'=================================================================
	Public Overridable Function LoadByPrimaryKey(ByVal CategoryId As Integer) As Boolean

		' The key is a fresh @CategoryId Int parameter from Parameters, mapped in the
		' ListDictionary to the id value passed in.
		Dim paramList As ListDictionary = New ListDictionary()
		paramList.Add(_Category.Parameters.CategoryId, CategoryId)

		
		' Same naming rule as LoadAll, here for proc_CategoryLoadByPrimaryKey; the result of
		' LoadFromSql is passed straight back.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CategoryLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

#End Region	

	
#Region "Properties"
	''' <summary>
	''' Typed accessors read and write the current row by column name through the base getters and
	''' setters; the s_ properties below send their writes through these, so an override here also
	''' sees string-form assignments.
	''' </summary>
	Public Overridable Property CategoryId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.CategoryId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.CategoryId, Value)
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

	Public Overridable Property Ordering As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.Ordering)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.Ordering, Value)
		End Set
	End Property

	Public Overridable Property IsVisible As Boolean
		Get
			Return MyBase.GetBoolean(ColumnNames.IsVisible)
		End Get
		Set(ByVal Value As Boolean)
			MyBase.SetBoolean(ColumnNames.IsVisible, Value)
		End Set
	End Property

	Public Overridable Property ParentCategoryId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.ParentCategoryId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.ParentCategoryId, Value)
		End Set
	End Property

	Public Overridable Property Updated As DateTime
		Get
			Return MyBase.GetDateTime(ColumnNames.Updated)
		End Get
		Set(ByVal Value As DateTime)
			MyBase.SetDateTime(ColumnNames.Updated, Value)
		End Set
	End Property

	Public Overridable Property Created As DateTime
		Get
			Return MyBase.GetDateTime(ColumnNames.Created)
		End Get
		Set(ByVal Value As DateTime)
			MyBase.SetDateTime(ColumnNames.Created, Value)
		End Set
	End Property

	Public Overridable Property IsInherited As Boolean
		Get
			Return MyBase.GetBoolean(ColumnNames.IsInherited)
		End Get
		Set(ByVal Value As Boolean)
			MyBase.SetBoolean(ColumnNames.IsInherited, Value)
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


#End Region	

#Region "String Properties"

	Public Overridable Property s_CategoryId As String
		Get
			' A database null reads as empty text instead of going through the conversion helper.
			If Me.IsColumnNull(ColumnNames.CategoryId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.CategoryId)
			End If
		End Get
		Set(ByVal Value As String)
			' In Visual Basic, comparing Nothing with String.Empty using = gives True, so both
			' Nothing and empty text set the column to null; for example s_CategoryId = "" nulls
			' it, while "7" goes to the branch below.
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.CategoryId)
			Else
				' The text is parsed by SetIntegerAsString and the result is assigned through
				' CategoryId, so an override of that property still runs; for example "7" ends up
				' as CategoryId = 7.
				Me.CategoryId = MyBase.SetIntegerAsString(ColumnNames.CategoryId, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Name As String
		Get
			' Same null rule as s_CategoryId: a null Name reads as empty text.
			If Me.IsColumnNull(ColumnNames.Name) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Name)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Name)
			Else
				' The text passes through SetStringAsString and then the Name setter, keeping
				' string and typed writes on one path.
				Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Ordering As String
		Get
			If Me.IsColumnNull(ColumnNames.Ordering) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.Ordering)
			End If
		End Get
		Set(ByVal Value As String)
			' Nothing or empty text nulls Ordering rather than being parsed as a number.
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Ordering)
			Else
				Me.Ordering = MyBase.SetIntegerAsString(ColumnNames.Ordering, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsVisible As String
		Get
			If Me.IsColumnNull(ColumnNames.IsVisible) Then
				Return String.Empty
			Else
				' The Boolean column is turned into text by GetBooleanAsString only when it holds
				' a value.
				Return MyBase.GetBooleanAsString(ColumnNames.IsVisible)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.IsVisible)
			Else
				' Parsed text is stored through IsVisible, so the Boolean setter runs for
				' string-form assignments as well.
				Me.IsVisible = MyBase.SetBooleanAsString(ColumnNames.IsVisible, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_ParentCategoryId As String
		Get
			If Me.IsColumnNull(ColumnNames.ParentCategoryId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.ParentCategoryId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.ParentCategoryId)
			Else
				' For example s_ParentCategoryId = "3" stores 3 through ParentCategoryId, while ""
				' stores a null.
				Me.ParentCategoryId = MyBase.SetIntegerAsString(ColumnNames.ParentCategoryId, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Updated As String
		Get
			If Me.IsColumnNull(ColumnNames.Updated) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.Updated)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Updated)
			Else
				' Date text goes through SetDateTimeAsString and then the Updated setter.
				Me.Updated = MyBase.SetDateTimeAsString(ColumnNames.Updated, Value)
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
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Created)
			Else
				' Same path as s_Updated, here for the Created column.
				Me.Created = MyBase.SetDateTimeAsString(ColumnNames.Created, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_IsInherited As String
		Get
			If Me.IsColumnNull(ColumnNames.IsInherited) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsInherited)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.IsInherited)
			Else
				' Parsed Boolean text reaches the column through the IsInherited setter.
				Me.IsInherited = MyBase.SetBooleanAsString(ColumnNames.IsInherited, Value)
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
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Description)
			Else
				' Non-empty Description text is stored through the typed property, and empty text
				' becomes a null.
				Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
			End If
		End Set
	End Property


#End Region	

#Region "Where Clause"
	''' <summary>
	''' Created on first read and kept in _whereClause until FlushData clears it, so conditions
	''' added through it stay on the same clause object between reads.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				' The clause is bound to this entity, whose Query receives every where parameter
				' the clause creates.
				_whereClause = New WhereClause(Me)
			End If
			Return _whereClause
		End Get
	End Property
	
	Private _whereClause As WhereClause = Nothing
	
	''' <summary>
	''' Offers two ways to add a condition: the plain properties add at most one parameter per
	''' column and return it again on later reads, while TearOff adds a new one on every read, which
	''' lets two conditions be placed on one column.
	''' </summary>
	Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				' The tear-off object caches nothing but the link back to this clause, so one
				' instance serves every call.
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

			Public ReadOnly Property CategoryId() As WhereParameter
				Get
					' Each read builds a new Equal parameter with a fresh SqlParameter, registers
					' it on the entity's Query at once, and returns it; reading this property
					' twice adds two conditions.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CategoryId, Parameters.CategoryId, WhereParameter.Operand.Equal)
					' Reaches the private _entity of the enclosing clause, which a nested class
					' may do in Visual Basic.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Name() As WhereParameter
				Get
					' Same pattern as CategoryId, here for Name with its NVarChar(50) parameter.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Ordering() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Ordering, Parameters.Ordering, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsVisible() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsVisible, Parameters.IsVisible, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ParentCategoryId() As WhereParameter
				Get
					' Same pattern as CategoryId, here for the ParentCategoryId column.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ParentCategoryId, Parameters.ParentCategoryId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Updated() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Updated, Parameters.Updated, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property IsInherited() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsInherited, Parameters.IsInherited, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Description() As WhereParameter
				Get
					' Same pattern as CategoryId, here for Description with its VarChar(100)
					' parameter.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		
		Public ReadOnly Property CategoryId As WhereParameter 
			Get
				' The first read takes one parameter from TearOff and caches it; later reads
				' return that same object without registering it again, until WhereClauseReset
				' clears the cache.
				If _CategoryId_W Is Nothing Then
					_CategoryId_W = TearOff.CategoryId
				End If
				Return _CategoryId_W
			End Get
		End Property	
		
		Public ReadOnly Property Name As WhereParameter 
			Get
				If _Name_W Is Nothing Then
					_Name_W = TearOff.Name
				End If
				Return _Name_W
			End Get
		End Property	
		
		Public ReadOnly Property Ordering As WhereParameter 
			Get
				If _Ordering_W Is Nothing Then
					_Ordering_W = TearOff.Ordering
				End If
				Return _Ordering_W
			End Get
		End Property	
		
		Public ReadOnly Property IsVisible As WhereParameter 
			Get
				If _IsVisible_W Is Nothing Then
					_IsVisible_W = TearOff.IsVisible
				End If
				Return _IsVisible_W
			End Get
		End Property	
		
		Public ReadOnly Property ParentCategoryId As WhereParameter 
			Get
				If _ParentCategoryId_W Is Nothing Then
					_ParentCategoryId_W = TearOff.ParentCategoryId
				End If
				Return _ParentCategoryId_W
			End Get
		End Property	
		
		Public ReadOnly Property Updated As WhereParameter 
			Get
				If _Updated_W Is Nothing Then
					_Updated_W = TearOff.Updated
				End If
				Return _Updated_W
			End Get
		End Property	
		
		Public ReadOnly Property Created As WhereParameter 
			Get
				If _Created_W Is Nothing Then
					_Created_W = TearOff.Created
				End If
				Return _Created_W
			End Get
		End Property	
		
		Public ReadOnly Property IsInherited As WhereParameter 
			Get
				If _IsInherited_W Is Nothing Then
					_IsInherited_W = TearOff.IsInherited
				End If
				Return _IsInherited_W
			End Get
		End Property	
		
		Public ReadOnly Property Description As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property	
		
		''' <summary>
		''' Cache fields for the plain properties; Nothing means no parameter has been taken for
		''' that column since the last reset.
		''' </summary>
		Private _CategoryId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Ordering_W As WhereParameter = Nothing
		Private _IsVisible_W As WhereParameter = Nothing
		Private _ParentCategoryId_W As WhereParameter = Nothing
		Private _Updated_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _IsInherited_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

		''' <summary>
		''' Clearing only the cache would leave the old conditions on the Query, and flushing only
		''' the Query would leave cached parameters that are no longer registered; doing both keeps
		''' the two in step.
		''' </summary>
		Public Sub WhereClauseReset()

		_CategoryId_W = Nothing
		_Name_W = Nothing
		_Ordering_W = Nothing
		_IsVisible_W = Nothing
		_ParentCategoryId_W = Nothing
		_Updated_W = Nothing
		_Created_W = Nothing
		_IsInherited_W = Nothing
		_Description_W = Nothing
				' Runs after the fields are cleared, so the next plain-property read registers a
				' fresh parameter on the emptied list.
				Me._entity.Query.FlushWhereParameters()
	
		End Sub
	
		Private _entity As BusinessEntity
	End Class	

	''' <summary>
	''' Same structure as WhereClause, but its parameters go to the Query's aggregate list and carry
	''' no operand.
	''' </summary>
	Public Class AggregateClause
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					' As in WhereClause, a single tear-off instance holds only the link back to
					' this clause.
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
		
			Public ReadOnly Property CategoryId() As AggregateParameter
				Get
					' A new aggregate parameter for CategoryId is registered on every read; the
					' cached property further down avoids such duplicates.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CategoryId, Parameters.CategoryId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Name() As AggregateParameter
				Get
					' Same pattern as CategoryId, here for the Name column.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Name, Parameters.Name)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Ordering() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Ordering, Parameters.Ordering)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsVisible() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsVisible, Parameters.IsVisible)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ParentCategoryId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ParentCategoryId, Parameters.ParentCategoryId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Updated() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Updated, Parameters.Updated)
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

			Public ReadOnly Property IsInherited() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsInherited, Parameters.IsInherited)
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
		
		Public ReadOnly Property CategoryId() As AggregateParameter 
			Get
				' The first read registers one parameter through TearOff; later reads reuse it
				' until AggregateClauseReset runs.
				If _CategoryId_W Is Nothing Then
					_CategoryId_W = TearOff.CategoryId
				End If
				Return _CategoryId_W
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

		Public ReadOnly Property Ordering() As AggregateParameter 
			Get
				If _Ordering_W Is Nothing Then
					_Ordering_W = TearOff.Ordering
				End If
				Return _Ordering_W
			End Get
		End Property

		Public ReadOnly Property IsVisible() As AggregateParameter 
			Get
				If _IsVisible_W Is Nothing Then
					_IsVisible_W = TearOff.IsVisible
				End If
				Return _IsVisible_W
			End Get
		End Property

		Public ReadOnly Property ParentCategoryId() As AggregateParameter 
			Get
				If _ParentCategoryId_W Is Nothing Then
					_ParentCategoryId_W = TearOff.ParentCategoryId
				End If
				Return _ParentCategoryId_W
			End Get
		End Property

		Public ReadOnly Property Updated() As AggregateParameter 
			Get
				If _Updated_W Is Nothing Then
					_Updated_W = TearOff.Updated
				End If
				Return _Updated_W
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

		Public ReadOnly Property IsInherited() As AggregateParameter 
			Get
				If _IsInherited_W Is Nothing Then
					_IsInherited_W = TearOff.IsInherited
				End If
				Return _IsInherited_W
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

		''' <summary>
		''' Cache fields for the aggregate properties; Nothing means nothing has been registered for
		''' that column since the last reset.
		''' </summary>
		Private _CategoryId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Ordering_W As AggregateParameter = Nothing
		Private _IsVisible_W As AggregateParameter = Nothing
		Private _ParentCategoryId_W As AggregateParameter = Nothing
		Private _Updated_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _IsInherited_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached aggregate parameters and flushes them from the Query together, for the
		''' same reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CategoryId_W = Nothing
		_Name_W = Nothing
		_Ordering_W = Nothing
		_IsVisible_W = Nothing
		_ParentCategoryId_W = Nothing
		_Updated_W = Nothing
		_Created_W = Nothing
		_IsInherited_W = Nothing
		_Description_W = Nothing
				Me._entity.Query.FlushAggregateParameters()
	
		End Sub
	
		Private _entity As BusinessEntity
	End Class	

    ''' <summary>
    ''' Like _whereClause, built on the first read of Aggregate and cleared by FlushData.
    ''' </summary>
    Private _aggregateClause as AggregateClause = Nothing
	
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)	
			End If
			
			Return _aggregateClause
		End Get
	End Property	
	
#End Region	

#Region "Parameters"	
	''' <summary>
	''' Each property returns a new SqlParameter on every read, so commands and where parameters
	''' never share an instance; an ADO.NET SqlParameter can belong to only one parameter collection
	''' at a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property CategoryId As SqlParameter
			Get
				' Size 0 is given for the fixed-length Int, Bit and DateTime types; only the two
				' text parameters state a length.
				Return New SqlParameter("@CategoryId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' Name is sent as NVarChar with length 50.
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Ordering As SqlParameter
			Get
				Return New SqlParameter("@Ordering", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property IsVisible As SqlParameter
			Get
				Return New SqlParameter("@IsVisible", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ParentCategoryId As SqlParameter
			Get
				Return New SqlParameter("@ParentCategoryId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Updated As SqlParameter
			Get
				Return New SqlParameter("@Updated", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Created As SqlParameter
			Get
				Return New SqlParameter("@Created", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property IsInherited As SqlParameter
			Get
				Return New SqlParameter("@IsInherited", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				' Description is sent as VarChar with length 100, unlike Name, which is NVarChar.
				Return New SqlParameter("@Description", SqlDbType.VarChar, 100)
			End Get
		End Property
		
	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Column names used as keys by every get, set, where parameter and command parameter mapping
	''' in this class.
	''' </summary>
	Public class ColumnNames
		
		Public Const CategoryId As String = "CategoryId"
		Public Const Name As String = "Name"
		Public Const Ordering As String = "Ordering"
		Public Const IsVisible As String = "IsVisible"
		Public Const ParentCategoryId As String = "ParentCategoryId"
		Public Const Updated As String = "Updated"
		Public Const Created As String = "Created"
		Public Const IsInherited As String = "IsInherited"
		Public Const Description As String = "Description"


		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The map is built once under a lock on the class's Type object, so two threads making
			' the first call cannot both fill it; later calls find ht set and skip the block.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				' Each column name maps to the property name of the same text, for example
				' "Ordering" to "Ordering".
				ht(CategoryId) = _Category.PropertyNames.CategoryId
				ht(Name) = _Category.PropertyNames.Name
				ht(Ordering) = _Category.PropertyNames.Ordering
				ht(IsVisible) = _Category.PropertyNames.IsVisible
				ht(ParentCategoryId) = _Category.PropertyNames.ParentCategoryId
				ht(Updated) = _Category.PropertyNames.Updated
				ht(Created) = _Category.PropertyNames.Created
				ht(IsInherited) = _Category.PropertyNames.IsInherited
				ht(Description) = _Category.PropertyNames.Description

			End If
			End SyncLock
			
			' A name not in the map gives Nothing, since the Hashtable indexer returns Nothing for
			' a missing key; for example "Ordering" gives "Ordering", while "Order" gives Nothing.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all callers, and stays Nothing until the first call to ToPropertyName.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			

	End Class
#End Region	
	
#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const CategoryId As String = "CategoryId"
		Public Const Name As String = "Name"
		Public Const Ordering As String = "Ordering"
		Public Const IsVisible As String = "IsVisible"
		Public Const ParentCategoryId As String = "ParentCategoryId"
		Public Const Updated As String = "Updated"
		Public Const Created As String = "Created"
		Public Const IsInherited As String = "IsInherited"
		Public Const Description As String = "Description"


		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Same one-time build under a lock as ToPropertyName, here locking on the
			' PropertyNames type.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(CategoryId) = _Category.ColumnNames.CategoryId
				ht(Name) = _Category.ColumnNames.Name
				ht(Ordering) = _Category.ColumnNames.Ordering
				ht(IsVisible) = _Category.ColumnNames.IsVisible
				ht(ParentCategoryId) = _Category.ColumnNames.ParentCategoryId
				ht(Updated) = _Category.ColumnNames.Updated
				ht(Created) = _Category.ColumnNames.Created
				ht(IsInherited) = _Category.ColumnNames.IsInherited
				ht(Description) = _Category.ColumnNames.Description

			End If
			End SyncLock
			
			' An unknown property name gives Nothing, just as in ToPropertyName.
			Return CType(ht(propertyName), String)
			
		End Function
		
		''' <summary>
		''' Separate from the ht field in ColumnNames; each class fills its own map on first use.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
		
	End Class
#End Region	
	
#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, for code that refers to them by name instead of by the
	''' typed property names.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const CategoryId As String = "s_CategoryId"
		Public Const Name As String = "s_Name"
		Public Const Ordering As String = "s_Ordering"
		Public Const IsVisible As String = "s_IsVisible"
		Public Const ParentCategoryId As String = "s_ParentCategoryId"
		Public Const Updated As String = "s_Updated"
		Public Const Created As String = "s_Created"
		Public Const IsInherited As String = "s_IsInherited"
		Public Const Description As String = "s_Description"

	End Class
#End Region		
	
#Region "Where Clause Methods"		

	''' <summary>
	''' Builds the insert command with a parameter for every column, each reading the current row
	''' values.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As System.Data.IDbCommand

	Dim cmd As SqlCommand = New SqlCommand
	cmd.CommandType = CommandType.StoredProcedure	
	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategoryInsert]"

	CreateParameters(cmd)

    	' @CategoryId is switched to Output so the value the procedure writes there can flow back
    	' into the row's CategoryId column through its SourceColumn; Parameters.CategoryId is read
    	' here only for its name, and the parameter changed is the one CreateParameters added.
    	cmd.Parameters(Parameters.CategoryId.ParameterName).Direction = ParameterDirection.Output
    	

	Return cmd
	
  End Function	
	
		''' <summary>
		''' Unlike insert, every parameter, CategoryId included, stays an input, so the row's
		''' current CategoryId is sent along with the other columns.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As System.Data.IDbCommand

	Dim cmd As SqlCommand = New SqlCommand
	cmd.CommandType = CommandType.StoredProcedure	
	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategoryUpdate]"

	CreateParameters(cmd)	

	Return cmd

	End Function	
	
	Protected Overrides Function GetDeleteCommand() As System.Data.IDbCommand

	Dim cmd As SqlCommand = New SqlCommand
	cmd.CommandType = CommandType.StoredProcedure
	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CategoryDelete]"
		
	Dim p As SqlParameter
	' Only @CategoryId is sent, taken from the current version of the row's CategoryId column.
	p = cmd.Parameters.Add(Parameters.CategoryId)
	p.SourceColumn = ColumnNames.CategoryId
	p.SourceVersion = DataRowVersion.Current


	Return cmd
	
  End Function	
	
	''' <summary>
	''' Adds all nine column parameters, each mapped to its column by SourceColumn and reading the
	''' Current row version, so edited values are sent rather than the ones first loaded.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CategoryId)
		p.SourceColumn = ColumnNames.CategoryId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Ordering)
		p.SourceColumn = ColumnNames.Ordering
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsVisible)
		p.SourceColumn = ColumnNames.IsVisible
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ParentCategoryId)
		p.SourceColumn = ColumnNames.ParentCategoryId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Updated)
		p.SourceColumn = ColumnNames.Updated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsInherited)
		p.SourceColumn = ColumnNames.IsInherited
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current


		
	End Sub	
#End Region	

End Class
