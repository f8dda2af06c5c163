' Maps the SubCategory table onto a dOOdads SqlClientEntity, exposing each of its nine columns as
' a typed property and as an s_ string property that turns empty text into database NULL. Loading
' goes through two stored procedures whose names carry the SchemaStoredProcedure prefix. Saving
' hands the base class insert, update and delete stored-procedure commands whose parameters are
' bound to row columns through SourceColumn. Filters and aggregates are built through the Where
' and Aggregate properties, which create their clause objects lazily and add each parameter to the
' entity's Query as soon as it is first read. FlushData discards both clause objects so their
' cached parameters do not outlive a data reset.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Declared MustInherit so application code uses a derived class. The typed and string properties
''' and LoadByPrimaryKey are Overridable, so that subclass can change them without editing this
''' mapping.
''' </summary>
Public MustInherit Class _SubCategory
    Inherits SqlClientEntity

    ''' <summary>
    ''' Both names are set before any load can run, so every base-class query and mapping made
    ''' afterwards refers to SubCategory.
    ''' </summary>
    Public Sub New() 
        Me.QuerySource = "SubCategory"
        Me.MappingName = "SubCategory"
    End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()

	End Sub
	
	''' <summary>
	''' The cached clause objects are dropped before the base flush. The next read of Where or
	''' Aggregate then builds new ones; otherwise the WhereParameter and AggregateParameter objects
	''' cached inside the old clauses would be handed out again after the reset.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Loads every row through the LoadAll procedure. A Nothing parameter list means the procedure
	''' is called without arguments, and the Boolean result is whatever LoadFromSql reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    
		' The prefix and the procedure name are joined inside one pair of brackets. With a prefix
		' p the command text becomes [p + proc_SubCategoryLoadAll].
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SubCategoryLoadAll]", parameters)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal SubCategoryId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_SubCategory.Parameters.SubCategoryId, SubCategoryId)
		

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SubCategoryLoadByPrimaryKey]", parameters)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every read instead of returning a shared
	''' instance. A SqlParameter can sit in only one command's parameter collection, so the load,
	''' insert, update, delete and where builders each get their own copy. Size 0 is given for
	''' fixed-size types, where only the SqlDbType matters.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property SubCategoryId As SqlParameter
			Get
				Return New SqlParameter("@SubCategoryId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' Name is a Unicode NVarChar sized at 50. Description below is a non-Unicode
				' VarChar sized at 100, so the two text columns differ in both type and size.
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
				Return New SqlParameter("@Description", SqlDbType.VarChar, 100)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' These are the database column names. They serve as keys for the base Get and Set calls and
	''' as SourceColumn for command parameters. In this table every column name is spelled the same
	''' as its property name.
	''' </summary>
	Public class ColumnNames
		
        Public Const SubCategoryId As String = "SubCategoryId"
        Public Const Name As String = "Name"
        Public Const Ordering As String = "Ordering"
        Public Const IsVisible As String = "IsVisible"
        Public Const ParentCategoryId As String = "ParentCategoryId"
        Public Const Updated As String = "Updated"
        Public Const Created As String = "Created"
        Public Const IsInherited As String = "IsInherited"
        Public Const Description As String = "Description"

		''' <summary>
		''' Returns the property name for a column name. A key that is not in the Hashtable reads as
		''' Nothing, and CType passes that through, so an unknown name returns Nothing. The default
		''' Hashtable comparer is case-sensitive, so ToPropertyName("Ordering") gives "Ordering"
		''' while ToPropertyName("ordering") gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock on the type object makes the first caller build the table once; later
			' callers find ht already set and skip the fill.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(SubCategoryId) = _SubCategory.PropertyNames.SubCategoryId
				ht(Name) = _SubCategory.PropertyNames.Name
				ht(Ordering) = _SubCategory.PropertyNames.Ordering
				ht(IsVisible) = _SubCategory.PropertyNames.IsVisible
				ht(ParentCategoryId) = _SubCategory.PropertyNames.ParentCategoryId
				ht(Updated) = _SubCategory.PropertyNames.Updated
				ht(Created) = _SubCategory.PropertyNames.Created
				ht(IsInherited) = _SubCategory.PropertyNames.IsInherited
				ht(Description) = _SubCategory.PropertyNames.Description

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all instances and filled on first use by ToPropertyName.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' The reverse map, from property names to column names. It uses the same lazy pattern with its
	''' own hashtable and its own lock.
	''' </summary>
	Public class PropertyNames
		
        Public Const SubCategoryId As String = "SubCategoryId"
        Public Const Name As String = "Name"
        Public Const Ordering As String = "Ordering"
        Public Const IsVisible As String = "IsVisible"
        Public Const ParentCategoryId As String = "ParentCategoryId"
        Public Const Updated As String = "Updated"
        Public Const Created As String = "Created"
        Public Const IsInherited As String = "IsInherited"
        Public Const Description As String = "Description"

		''' <summary>
		''' Returns the column name for a property name, or Nothing for unknown or differently cased
		''' input. The lock is taken on PropertyNames rather than ColumnNames, so the two tables are
		''' filled independently of each other.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(SubCategoryId) = _SubCategory.ColumnNames.SubCategoryId
				ht(Name) = _SubCategory.ColumnNames.Name
				ht(Ordering) = _SubCategory.ColumnNames.Ordering
				ht(IsVisible) = _SubCategory.ColumnNames.IsVisible
				ht(ParentCategoryId) = _SubCategory.ColumnNames.ParentCategoryId
				ht(Updated) = _SubCategory.ColumnNames.Updated
				ht(Created) = _SubCategory.ColumnNames.Created
				ht(IsInherited) = _SubCategory.ColumnNames.IsInherited
				ht(Description) = _SubCategory.ColumnNames.Description

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ text properties below, for code that binds to the text form of a column
	''' rather than its typed value.
	''' </summary>
	Public class StringPropertyNames
		
        Public Const SubCategoryId As String = "s_SubCategoryId"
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
	
	#Region "Properties" 
		''' <summary>
		''' Each typed property reads and writes the current row through a base accessor keyed by
		''' column name, so renaming a column only needs its ColumnNames constant changed. What a
		''' getter returns for a NULL column depends on the base Get method; the s_ properties below
		''' check for NULL first.
		''' </summary>
		Public Overridable Property SubCategoryId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.SubCategoryId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.SubCategoryId, Value)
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

		''' <summary>
		''' Text form of SubCategoryId. Reading a NULL column returns String.Empty without calling
		''' the converter, and writing empty text stores NULL. The VB = operator treats Nothing as
		''' an empty string, so assigning Nothing also sets the column to NULL.
		''' </summary>
		Public Overridable Property s_SubCategoryId As String
			Get
				If Me.IsColumnNull(ColumnNames.SubCategoryId) Then
					Return string.empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.SubCategoryId)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.SubCategoryId)
				Else
					' Non-empty text is converted by SetIntegerAsString and then written through
					' the typed SubCategoryId property. An override of that property therefore
					' also sees values assigned as text; for example, s_SubCategoryId = "12" ends
					' in a SubCategoryId assignment. What happens with text that does not convert
					' is up to the base converter.
					Me.SubCategoryId = MyBase.SetIntegerAsString(ColumnNames.SubCategoryId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Name also goes through the empty check, so assigning "" to s_Name stores NULL, not an
		''' empty string.
		''' </summary>
		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return string.empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null handling as s_SubCategoryId: s_Ordering = "" leaves Ordering NULL, and
		''' s_Ordering = "3" stores the converted integer through the Ordering property.
		''' </summary>
		Public Overridable Property s_Ordering As String
			Get
				If Me.IsColumnNull(ColumnNames.Ordering) Then
					Return string.empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.Ordering)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.Ordering)
				Else
					Me.Ordering = MyBase.SetIntegerAsString(ColumnNames.Ordering, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Boolean columns use the base GetBooleanAsString and SetBooleanAsString converters, so
		''' the text that is accepted and returned for true and false is set there.
		''' </summary>
		Public Overridable Property s_IsVisible As String
			Get
				If Me.IsColumnNull(ColumnNames.IsVisible) Then
					Return string.empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.IsVisible)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.IsVisible)
				Else
					Me.IsVisible = MyBase.SetBooleanAsString(ColumnNames.IsVisible, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ParentCategoryId As String
			Get
				If Me.IsColumnNull(ColumnNames.ParentCategoryId) Then
					Return string.empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ParentCategoryId)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.ParentCategoryId)
				Else
					Me.ParentCategoryId = MyBase.SetIntegerAsString(ColumnNames.ParentCategoryId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' DateTime columns use the base DateTime converters. The text read back and the formats
		''' accepted on write follow those converters, not this class.
		''' </summary>
		Public Overridable Property s_Updated As String
			Get
				If Me.IsColumnNull(ColumnNames.Updated) Then
					Return string.empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.Updated)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.Updated)
				Else
					Me.Updated = MyBase.SetDateTimeAsString(ColumnNames.Updated, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Created As String
			Get
				If Me.IsColumnNull(ColumnNames.Created) Then
					Return string.empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.Created)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.Created)
				Else
					Me.Created = MyBase.SetDateTimeAsString(ColumnNames.Created, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsInherited As String
			Get
				If Me.IsColumnNull(ColumnNames.IsInherited) Then
					Return string.empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.IsInherited)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.IsInherited)
				Else
					Me.IsInherited = MyBase.SetBooleanAsString(ColumnNames.IsInherited, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return string.empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(ByVal Value As String)
				If string.Empty = value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
	''' <summary>
	''' Created on first read and kept until FlushData clears it, so conditions added over several
	''' statements collect on one clause bound to this entity.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
			Return _whereClause
		End Get
	End Property
	
	''' <summary>
	''' Offers each column as a WhereParameter in two ways. The plain properties cache one parameter
	''' per column, while TearOff creates a new one on every read. Both paths add the parameter to
	''' the entity's Query the moment it is created.
	''' </summary>
	Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' The tear-off object is created once per clause and keeps a back reference to that clause
		''' so it can reach the entity.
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
		''' Each property read here creates and registers another WhereParameter. Reading
		''' Where.TearOff.Ordering twice therefore adds two conditions on Ordering, such as a lower
		''' and an upper bound.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property SubCategoryId() As WhereParameter
				Get
					' Registration happens inside the getter, so just reading the property adds
					' the condition to the query, even if the returned object is never configured.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SubCategoryId, Parameters.SubCategoryId)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Name() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Ordering() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Ordering, Parameters.Ordering)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsVisible() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsVisible, Parameters.IsVisible)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ParentCategoryId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ParentCategoryId, Parameters.ParentCategoryId)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Updated() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Updated, Parameters.Updated)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Created() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Created, Parameters.Created)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsInherited() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsInherited, Parameters.IsInherited)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read creates and registers the SubCategoryId parameter through TearOff. Later
		''' reads return the same object, so using Where.SubCategoryId in two statements adds only
		''' one condition.
		''' </summary>
		Public ReadOnly Property SubCategoryId() As WhereParameter 
			Get
				If _SubCategoryId_W Is Nothing Then
					_SubCategoryId_W = TearOff.SubCategoryId
				End If
				Return _SubCategoryId_W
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

		Public ReadOnly Property Ordering() As WhereParameter 
			Get
				If _Ordering_W Is Nothing Then
					_Ordering_W = TearOff.Ordering
				End If
				Return _Ordering_W
			End Get
		End Property

		Public ReadOnly Property IsVisible() As WhereParameter 
			Get
				If _IsVisible_W Is Nothing Then
					_IsVisible_W = TearOff.IsVisible
				End If
				Return _IsVisible_W
			End Get
		End Property

		Public ReadOnly Property ParentCategoryId() As WhereParameter 
			Get
				If _ParentCategoryId_W Is Nothing Then
					_ParentCategoryId_W = TearOff.ParentCategoryId
				End If
				Return _ParentCategoryId_W
			End Get
		End Property

		Public ReadOnly Property Updated() As WhereParameter 
			Get
				If _Updated_W Is Nothing Then
					_Updated_W = TearOff.Updated
				End If
				Return _Updated_W
			End Get
		End Property

		Public ReadOnly Property Created() As WhereParameter 
			Get
				If _Created_W Is Nothing Then
					_Created_W = TearOff.Created
				End If
				Return _Created_W
			End Get
		End Property

		Public ReadOnly Property IsInherited() As WhereParameter 
			Get
				If _IsInherited_W Is Nothing Then
					_IsInherited_W = TearOff.IsInherited
				End If
				Return _IsInherited_W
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

		''' <summary>
		''' One cache slot per column; Nothing means no parameter has been registered for that
		''' column through the cached path yet.
		''' </summary>
		Private _SubCategoryId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Ordering_W As WhereParameter = Nothing
		Private _IsVisible_W As WhereParameter = Nothing
		Private _ParentCategoryId_W As WhereParameter = Nothing
		Private _Updated_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _IsInherited_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the caches and then flushes the where parameters from the Query. Both steps are
		''' needed: clearing only the caches would leave the old conditions in the query, and
		''' flushing only the query would leave cached objects that are no longer registered.
		''' </summary>
		Public Sub WhereClauseReset()

			_SubCategoryId_W = Nothing
			_Name_W = Nothing
			_Ordering_W = Nothing
			_IsVisible_W = Nothing
			_ParentCategoryId_W = Nothing
			_Updated_W = Nothing
			_Created_W = Nothing
			_IsInherited_W = Nothing
			_Description_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
	End Class
		
	''' <summary>
	''' Same lazy pattern as Where: one AggregateClause per entity until FlushData clears it.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
			Return _aggregateClause
		End Get
	End Property
	
	''' <summary>
	''' Mirrors WhereClause for aggregates. Its cached per-column properties give one parameter per
	''' column, and TearOff supplies further parameters on the same column. Each parameter is added
	''' through AddAggregateParameter when it is created.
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
		
		#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property SubCategoryId() As AggregateParameter
			Get
				' As with the where tear-off, reading the property is enough to register it, so a
				' second read of the same column adds a second aggregate parameter.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SubCategoryId, Parameters.SubCategoryId)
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
		#End Region	

		''' <summary>
		''' Cached: the first read registers an aggregate on SubCategoryId, and later reads return
		''' that object without adding another.
		''' </summary>
		Public ReadOnly Property SubCategoryId() As AggregateParameter 
			Get
				If _SubCategoryId_W Is Nothing Then
					_SubCategoryId_W = TearOff.SubCategoryId
				End If
				Return _SubCategoryId_W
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

		Private _SubCategoryId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Ordering_W As AggregateParameter = Nothing
		Private _IsVisible_W As AggregateParameter = Nothing
		Private _ParentCategoryId_W As AggregateParameter = Nothing
		Private _Updated_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _IsInherited_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Uses the same two-step reset as WhereClauseReset: it clears the cached aggregate
		''' parameters, then removes all aggregate parameters from the Query.
		''' </summary>
		Public Sub AggregateClauseReset()

		_SubCategoryId_W = Nothing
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
		Private _tearOff As TearOffAggregateParameter
	End Class

		
	''' <summary>
	''' Backing fields for Where and Aggregate. They are Nothing until first read and are set back
	''' to Nothing by FlushData.
	''' </summary>
	Private _whereClause as WhereClause = Nothing
	Private _aggregateClause as AggregateClause = Nothing
#End Region	

#Region "Persistence"
	
	''' <summary>
	''' Builds the insert command with all nine columns bound through SourceColumn to the current
	''' row version. No connection is assigned here.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SubCategoryInsert]" 

		CreateParameters(cmd)
			
		' Indexing by ParameterName reaches the parameter that CreateParameters already added; the
		' new SqlParameter built by the Parameters property is used only for its name. Marking the
		' key as Output lets the procedure return the new key, and its SourceColumn gives the
		' adapter a column to write that value into.
		cmd.Parameters(Parameters.SubCategoryId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
												    
	End Function
	
	''' <summary>
	''' The update passes every column, the key included, as an input taken from the row's current
	''' values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SubCategoryUpdate]"

		CreateParameters(cmd)
			
		Return cmd
												    
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SubCategoryDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SubCategoryId)
		p.SourceColumn = ColumnNames.SubCategoryId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
												    
	End Function
	
	''' <summary>
	''' Adds one new SqlParameter per column and sets its SourceColumn, so each value is taken from
	''' the matching column of the row being saved. SqlClient passes stored-procedure parameters by
	''' name, so each name has to match the procedure's parameter names; the order of the Add calls
	''' does not matter.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SubCategoryId)
		p.SourceColumn = ColumnNames.SubCategoryId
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
