' Maps the Country table to a typed entity over SQL Server. The constructor names the table as
' both query source and mapping, the load methods call stored procedures, and the typed and string
' properties read and write columns through the base class. Nested Where and Aggregate clause
' objects add column parameters to the entity's Query when they are first touched, and FlushData
' drops both clauses so the next query starts fresh. The insert, update and delete command
' builders bind each stored-procedure parameter to a column of the current row version, and on
' insert CountryId is returned as an output. Lookup tables convert between column names and
' property names, which have the same text here.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region

Namespace Data

	''' <summary>
	''' _Country Entity Base Class Object.
	''' </summary>
	Public MustInherit Class _Country
		Inherits SqlClientEntity
	
		#Region "Where Clause"
		''' <summary>
		''' Created lazily by Where and discarded by FlushData. It holds the per-column parameters
		''' already added to this entity's Query.
		''' </summary>
		Private _whereClause As WhereClause = Nothing

		Public ReadOnly Property Where() As WhereClause
		Get
			' The first access builds the clause around this entity, so later reads of Where
			' return the same object and its cached parameters.
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
			Return _whereClause
		End Get
		End Property	
		#End Region	

		#Region "Aggregate Clause"
		''' <summary>
		''' Created lazily by Aggregate and cleared by FlushData, following the same pattern as the
		''' where clause.
		''' </summary>
		Private _aggregateClause As AggregateClause = Nothing

		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				If _aggregateClause Is Nothing Then
					_aggregateClause = New AggregateClause(Me)
				End If
				Return _aggregateClause
			End Get
		End Property	
		#End Region	

		#Region "Constructors"
		Public Sub New()
			MyBase.New()
			' QuerySource and MappingName both name the Country table. The stored procedure names
			' used below are built from literal text, not from these values.
			Me.QuerySource = "Country"
			Me.MappingName = "Country"
		End Sub
		#End Region	

		#Region "Methods - IsColumnNull, SetColumnNull"
		''' <summary>
		''' Only calls the base AddNew and sets no column defaults of its own.
		''' </summary>
		Public Overloads Overrides Sub AddNew()
			MyBase.AddNew()
			
		End Sub

		''' <summary>
		''' Clearing both clause fields before the base flush makes the next Where or Aggregate
		''' access build a new clause. Otherwise the old clause would be returned with the
		''' parameters it cached for the previous query.
		''' </summary>
		Public Overrides Sub FlushData()
			Me._whereClause = Nothing
			Me._aggregateClause = Nothing
			MyBase.FlushData()
		End Sub


 		#End Region	

		#Region "Query Methods"
		#Region "LoadAll"
		Public Function LoadAll() As Boolean

			' No parameters are passed to the load-all procedure.
			Dim parameters As ListDictionary = Nothing
					
			' The procedure name is SchemaStoredProcedure followed by the fixed procedure text,
			' wrapped in square brackets. The Boolean result comes straight from LoadFromSql.
			Return Me.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CountryLoadAll]", parameters)

		End Function

		#End Region

		#Region "LoadByPrimaryKey"

		Public Overridable Function LoadByPrimaryKey(ByVal CountryId As Integer) As Boolean

			Dim parameters As ListDictionary = New ListDictionary()
			' The dictionary key is a new @CountryId Int parameter object from Parameters, and its
			' value is the requested id.
			parameters.Add(_Country.Parameters.CountryId, CountryId)

			Return Me.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_CountryLoadByPrimaryKey]", parameters)

		End Function

		#End Region

		#End Region	
		
		#Region "Properties"
		''' <summary>
		''' These typed accessors read and write the current row by column name through the base
		''' getters and setters. The s_ properties below wrap the same columns as text and map a
		''' null column to an empty string.
		''' </summary>
		Public Overridable Property CountryId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CountryId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.CountryId, value)
			End Set
		End Property

		Public Overridable Property Name As String
			Get
				Return MyBase.GetString(ColumnNames.Name)
			End Get
			Set
				MyBase.SetString(ColumnNames.Name, value)
			End Set
		End Property

		Public Overridable Property Ordering As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.Ordering)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.Ordering, value)
			End Set
		End Property

		Public Overridable Property Visible As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.Visible)
			End Get
			Set
				MyBase.SetBoolean(ColumnNames.Visible, value)
			End Set
		End Property

		Public Overridable Property Code As String
			Get
				Return MyBase.GetString(ColumnNames.Code)
			End Get
			Set
				MyBase.SetString(ColumnNames.Code, value)
			End Set
		End Property


		#End Region  
		
		#Region "String Properties"

		#Region "s_CountryId"
		''' <summary>
		''' This is the string form of CountryId. A null column reads as an empty string, and
		''' assigning an empty string writes null instead of parsing. Any other text goes through
		''' SetIntegerAsString, and the result is stored through the typed CountryId setter.
		''' </summary>
		Public Overridable Property s_CountryId As String
			Get
				If Me.IsColumnNull(ColumnNames.CountryId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CountryId)
				End If
			End Get
			Set(ByVal value As String)
				' VB string equality treats Nothing as equal to an empty string, so assigning
				' Nothing also stores null rather than trying to parse it.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CountryId)
				Else
					Me.CountryId = MyBase.SetIntegerAsString(ColumnNames.CountryId, value)
				End If
			End Set
		End Property
		#End Region	

		#Region "s_Name"
		''' <summary>
		''' Same null and empty-string rules as s_CountryId. Non-empty text is passed through
		''' SetStringAsString before it is stored through Name.
		''' </summary>
		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, value)
				End If
			End Set
		End Property
		#End Region	

		#Region "s_Ordering"
		''' <summary>
		''' Same rules as s_CountryId, using the integer conversion for Ordering.
		''' </summary>
		Public Overridable Property s_Ordering As String
			Get
				If Me.IsColumnNull(ColumnNames.Ordering) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.Ordering)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Ordering)
				Else
					Me.Ordering = MyBase.SetIntegerAsString(ColumnNames.Ordering, value)
				End If
			End Set
		End Property
		#End Region	

		#Region "s_Visible"
		''' <summary>
		''' Null reads as an empty string and an empty string writes null. Other text is converted
		''' by SetBooleanAsString and stored through Visible.
		''' </summary>
		Public Overridable Property s_Visible As String
			Get
				If Me.IsColumnNull(ColumnNames.Visible) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.Visible)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Visible)
				Else
					Me.Visible = MyBase.SetBooleanAsString(ColumnNames.Visible, value)
				End If
			End Set
		End Property
		#End Region	

		#Region "s_Code"
		''' <summary>
		''' Same rules as s_Name, applied to the Code column.
		''' </summary>
		Public Overridable Property s_Code As String
			Get
				If Me.IsColumnNull(ColumnNames.Code) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Code)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Code)
				Else
					Me.Code = MyBase.SetStringAsString(ColumnNames.Code, value)
				End If
			End Set
		End Property
		#End Region	


		#End Region  	

		#Region "Where Clause"
    ''' <summary>
    ''' Gives each column a cached WhereParameter tied to the owning entity's Query. The first read
    ''' of a column property builds it through TearOff, which also adds it to the Query, and later
    ''' reads return the same object without adding another condition.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				' One tear-off object per clause, created on first use.
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

		#Region "WhereParameter TearOff's"
		''' <summary>
		''' Each property read here creates a new Equal parameter and adds it to the Query, so
		''' reading the same property twice adds two conditions. Use this directly when one column
		''' needs more than one condition, for example both ends of a range.
		''' </summary>
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		

			Public ReadOnly Property CountryId() As WhereParameter
				Get
					' Pairs the column name with a new @CountryId parameter and uses Equal as the
					' starting operand. The returned object can still be changed by the caller
					' after it is added.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CountryId, Parameters.CountryId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property Ordering() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Ordering, Parameters.Ordering, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Visible() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Visible, Parameters.Visible, WhereParameter.Operand.Equal)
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
		#End Region	

		''' <summary>
		''' Cached: only the first read goes through TearOff and adds a condition, and every later
		''' read returns that same parameter.
		''' </summary>
		Public ReadOnly Property CountryId() As WhereParameter 
			Get
				If _CountryId_W Is Nothing Then
					_CountryId_W = TearOff.CountryId
				End If
				Return _CountryId_W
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

		Public ReadOnly Property Visible() As WhereParameter 
			Get
				If _Visible_W Is Nothing Then
					_Visible_W = TearOff.Visible
				End If
				Return _Visible_W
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

		''' <summary>
		''' One cache slot per column, filled on first access and cleared only by WhereClauseReset.
		''' </summary>
		Private _CountryId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Ordering_W As WhereParameter = Nothing
		Private _Visible_W As WhereParameter = Nothing
		Private _Code_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the five cached parameters and flushes the Query's where list so both stay in
		''' step. Clearing only the fields would leave old conditions in the query. Flushing only
		''' the query would leave the properties returning parameters that are no longer part of it.
		''' </summary>
		Public Sub WhereClauseReset()

			_CountryId_W = Nothing
			_Name_W = Nothing
			_Ordering_W = Nothing
			_Visible_W = Nothing
			_Code_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
		End Class		

		#End Region	

		#Region "Aggregate Clause"
		''' <summary>
		''' Mirrors WhereClause for aggregates: the cached per-column AggregateParameter objects are
		''' added to the owning entity's Query on first access.
		''' </summary>
		Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffAggregateParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read creates a new AggregateParameter for the column and adds it to the Query. No
		''' function or operand is set here, so the caller configures the returned object.
		''' </summary>
		Public Class TearOffAggregateParameter


			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property CountryId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CountryId, Parameters.CountryId)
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

			Public ReadOnly Property Visible() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Visible, Parameters.Visible)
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
		#End Region	

		''' <summary>
		''' Cached like the where-clause properties, so repeated reads add only one aggregate for
		''' the column.
		''' </summary>
		Public ReadOnly Property CountryId() As AggregateParameter 
			Get
				If _CountryId_W Is Nothing Then
					_CountryId_W = TearOff.CountryId
				End If
				Return _CountryId_W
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

		Public ReadOnly Property Visible() As AggregateParameter 
			Get
				If _Visible_W Is Nothing Then
					_Visible_W = TearOff.Visible
				End If
				Return _Visible_W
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

		Private _CountryId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Ordering_W As AggregateParameter = Nothing
		Private _Visible_W As AggregateParameter = Nothing
		Private _Code_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached aggregate parameters and flushes the Query's aggregate list together,
		''' for the same reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CountryId_W = Nothing
		_Name_W = Nothing
		_Ordering_W = Nothing
		_Visible_W = Nothing
		_Code_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
		End Class	

		#End Region	

		#Region "Parameters"		
    ''' <summary>
    ''' Each property returns a new SqlParameter on every read. A SqlParameter can belong to only
    ''' one command's collection, so every command gets its own. Sizes follow the column types: Name
    ''' is NVarChar 100 and Code is NVarChar 3, while size 0 is used for the fixed-width Int and Bit
    ''' columns.
    ''' </summary>
    Protected class Parameters 
		
			Public Shared ReadOnly Property CountryId As SqlParameter
				Get
					Return New SqlParameter("@CountryId", SqlDbType.Int, 0)
				End Get
			End Property

			Public Shared ReadOnly Property Name As SqlParameter
				Get
					Return New SqlParameter("@Name", SqlDbType.NVarChar, 100)
				End Get
			End Property

			Public Shared ReadOnly Property Ordering As SqlParameter
				Get
					Return New SqlParameter("@Ordering", SqlDbType.Int, 0)
				End Get
			End Property

			Public Shared ReadOnly Property Visible As SqlParameter
				Get
					Return New SqlParameter("@Visible", SqlDbType.Bit, 0)
				End Get
			End Property

			Public Shared ReadOnly Property Code As SqlParameter
				Get
					Return New SqlParameter("@Code", SqlDbType.NVarChar, 3)
				End Get
			End Property

		End Class	
		#End Region	
	
		#Region "ColumnNames"
		''' <summary>
		''' Column names as they appear in the table, used as SourceColumn values and as keys for
		''' the base class getters and setters.
		''' </summary>
		Public class ColumnNames
		
			Public Const CountryId As String = "CountryId"
			Public Const Name As String = "Name"
			Public Const Ordering As String = "Ordering"
			Public Const Visible As String = "Visible"
			Public Const Code As String = "Code"

			''' <summary>
			''' Builds the column-to-property table once, under a lock on the ColumnNames type, so
			''' two threads cannot both fill it. The lookup itself runs after the lock is released,
			''' and an unknown column name returns Nothing because Hashtable gives Nothing for a
			''' missing key.
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String

				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then
					
					ht = new Hashtable
									
					ht(CountryId) = _Country.PropertyNames.CountryId
					ht(Name) = _Country.PropertyNames.Name
					ht(Ordering) = _Country.PropertyNames.Ordering
					ht(Visible) = _Country.PropertyNames.Visible
					ht(Code) = _Country.PropertyNames.Code

				End If
				End SyncLock
				
				Return CType(ht(columnName),String)

			End Function
			
			Shared Private ht As Hashtable = Nothing			
		End Class	
		#End Region	
		
		#Region "StringPropertyNames"
		''' <summary>
		''' Names of the s_ string properties, one for each column.
		''' </summary>
		Public class StringPropertyNames
		
			Public Const CountryId As String = "s_CountryId"
			Public Const Name As String = "s_Name"
			Public Const Ordering As String = "s_Ordering"
			Public Const Visible As String = "s_Visible"
			Public Const Code As String = "s_Code"

		End Class	
		#End Region		
		
		#Region "PropertyNames"
		Public Class PropertyNames
		
			Public Const CountryId As String = "CountryId"
			Public Const Name As String = "Name"
			Public Const Ordering As String = "Ordering"
			Public Const Visible As String = "Visible"
			Public Const Code As String = "Code"

			''' <summary>
			''' Inverse of ColumnNames.ToPropertyName, with the same one-time locked build and the
			''' same Nothing result for an unknown name.
			''' </summary>
			Shared Public Function ToColumnName(ByVal propertyName As String) As String

				SyncLock GetType(PropertyNames)
				If ht Is Nothing Then
					
					ht = new Hashtable
									
					ht(CountryId) = _Country.ColumnNames.CountryId
					ht(Name) = _Country.ColumnNames.Name
					ht(Ordering) = _Country.ColumnNames.Ordering
					ht(Visible) = _Country.ColumnNames.Visible
					ht(Code) = _Country.ColumnNames.Code

				End If
				End SyncLock
				
				Return CType(ht(propertyName),String)

			End Function
			
			Shared Private ht As Hashtable = Nothing

		End Class
		#End Region	
		
		#Region "SqlParameterCollection Methods"
		#Region "GetInsertCommand Method"
        Protected Overrides Function GetInsertCommand() As IDbCommand
        
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryInsert]"
        
		
            CreateParameters(cmd)
        
			' This lookup by name depends on CreateParameters having already added @CountryId. The
			' Parameters.CountryId read here creates a separate instance only to get the name.
			cmd.Parameters(Parameters.CountryId.ParameterName).Direction = ParameterDirection.Output

            Return cmd
        
        End Function
		#End Region	
		
		#Region "GetUpdateCommand Method"
		''' <summary>
		''' Sends all five columns as input parameters, including CountryId, so the procedure
		''' receives the key along with the new values.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryUpdate]"
   	
				
			CreateParameters(cmd) 			
				
			Return cmd
		   
		End Function	
		#End Region	
		
		#Region "GetDeleteCommand Method"
		''' <summary>
		''' Only the key is bound, taken from the row's Current version.
		''' </summary>
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_CountryDelete]"

			Dim p As SqlParameter
			p = cmd.Parameters.Add(Parameters.CountryId)
			p.SourceColumn = ColumnNames.CountryId
			p.SourceVersion = DataRowVersion.Current

			Return cmd
		
		End Function	
		#End Region	
	
		#Region "CreateParameters Helper Method"
		''' <summary>
		''' Adds one parameter per column in a fixed order. Each is mapped to its column and reads
		''' the Current row version, so the values come from the row being saved. Insert and update
		''' both depend on this, and insert then changes only the key's direction.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd As SqlCommand)
		
			Dim p As SqlParameter
			p = cmd.Parameters.Add(Parameters.CountryId)
			p.SourceColumn = ColumnNames.CountryId
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.Name)
			p.SourceColumn = ColumnNames.Name
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.Ordering)
			p.SourceColumn = ColumnNames.Ordering
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.Visible)
			p.SourceColumn = ColumnNames.Visible
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.Code)
			p.SourceColumn = ColumnNames.Code
			p.SourceVersion = DataRowVersion.Current


		End Sub	
		#End Region	
		
		#End Region	
		
	End Class
	
End Namespace
