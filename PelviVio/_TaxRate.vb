' Maps the TaxRate table onto a data-access entity built on the dOOdads SqlClientEntity base. It
' loads rows through stored procedures, exposes each of the sixteen columns as a typed property
' and as a string property, and builds the insert, update and delete commands the base class runs
' when saving. Nested classes hold the column names, property names and SqlParameter definitions,
' so each column's name, database type and size are defined once. Query filters and aggregates are
' built through the Where and Aggregate properties, whose clause objects add parameters to the
' entity's Query the first time each column is touched. FlushData throws both cached clause
' objects away.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Abstract base for the TaxRate entity, so callers use a derived class that can override the
''' Overridable loaders and properties. Every typed, string, where and aggregate member is keyed by
''' a constant from ColumnNames, so renaming a column means changing that one constant.
''' </summary>
Public MustInherit Class _TaxRate
	Inherits SqlClientEntity
	
		Public Sub New() 
			' Both names are set to the same table name. The stored procedure names used below are
			' built from string literals and do not read either value.
			Me.QuerySource = "TaxRate"
			Me.MappingName = "TaxRate"
		End Sub

	'=================================================================
	'  	Public Overrides Sub AddNew()
	'=================================================================
	Public Overrides Sub AddNew()
		' No column defaults are assigned here, so a new row holds whatever the base AddNew gives
		' it until properties are set.
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' The Where and Aggregate getters only add a parameter to the Query when they first create
		' it. If these cached clause objects survived a flush, they would hand back old parameter
		' objects without adding them again, so they are dropped before the base flush.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		' The base flush runs last, after both clause references are cleared. The next read of
		' Where or Aggregate then builds a fresh clause with empty caches.
		MyBase.FlushData()
	End Sub
		
	
	Public Function LoadAll() As Boolean
	
		' No arguments are sent; the load-all procedure is called with a null parameter list.
		Dim parameters As ListDictionary = Nothing
		
	
		' The brackets wrap the schema prefix and the procedure name together. For example, a
		' prefix of "sales." gives "[sales.proc_TaxRateLoadAll]". The Boolean result comes
		' straight from the base LoadFromSql.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxRateLoadAll]", parameters)
		
	End Function

	''' <summary>
	''' Loads the single row whose key matches, through the primary-key procedure. Overridable, so a
	''' derived class can change how the lookup is done.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal TaxRateID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The dictionary key is a new SqlParameter named @TaxRateID, and the value is the integer
		' to bind. Each read of Parameters.TaxRateID builds a new object, so this key is not
		' shared with any command.
		parameters.Add(_TaxRate.Parameters.TaxRateID, TaxRateID)

		' Uses the same bracketed schema-prefix naming as LoadAll, with the key parameter
		' attached.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxRateLoadByPrimaryKey]", parameters)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Parameter factory. Every getter returns a new SqlParameter on each call rather than a shared
	''' instance. ADO.NET lets a SqlParameter belong to only one parameter collection at a time, so
	''' the load, where, aggregate, insert, update and delete paths each need their own copy. Size 0
	''' is passed for Int and Decimal, whose size follows from the type.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property TaxRateID As SqlParameter
			Get
				' The key column. Its name "@TaxRateID" is also used to find the insert command's
				' output parameter.
				Return New SqlParameter("@TaxRateID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxRate As SqlParameter
			Get
				Return New SqlParameter("@TaxRate", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				' VarChar 250 matches TaxDescA through TaxDescD. The name and group columns below
				' use 150.
				Return New SqlParameter("@Description", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxGroup As SqlParameter
			Get
				Return New SqlParameter("@TaxGroup", SqlDbType.VarChar, 150)
			End Get
		End Property
		
		''' <summary>
		''' Columns A, B, C and D each repeat the same three fields: a Decimal rate, a 250-character
		''' VarChar description and a 150-character VarChar name.
		''' </summary>
		Public Shared ReadOnly Property TaxRateA As SqlParameter
			Get
				Return New SqlParameter("@TaxRateA", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxDescA As SqlParameter
			Get
				Return New SqlParameter("@TaxDescA", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property QBfullNameA As SqlParameter
			Get
				Return New SqlParameter("@QBfullNameA", SqlDbType.VarChar, 150)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxRateB As SqlParameter
			Get
				Return New SqlParameter("@TaxRateB", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxDescB As SqlParameter
			Get
				Return New SqlParameter("@TaxDescB", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property QBfullNameB As SqlParameter
			Get
				Return New SqlParameter("@QBfullNameB", SqlDbType.VarChar, 150)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxRateC As SqlParameter
			Get
				Return New SqlParameter("@TaxRateC", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxDescC As SqlParameter
			Get
				Return New SqlParameter("@TaxDescC", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property QBfullNameC As SqlParameter
			Get
				Return New SqlParameter("@QBfullNameC", SqlDbType.VarChar, 150)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxRateD As SqlParameter
			Get
				Return New SqlParameter("@TaxRateD", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property TaxDescD As SqlParameter
			Get
				Return New SqlParameter("@TaxDescD", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property QBfullNameD As SqlParameter
			Get
				Return New SqlParameter("@QBfullNameD", SqlDbType.VarChar, 150)
			End Get
		End Property
		
	End Class
	#End Region	

	
	#Region "ColumnNames"
	''' <summary>
	''' Database column names as constants. Here each one has the same text as its PropertyNames
	''' counterpart, so the two lookups below map every known name to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const TaxRateID As String = "TaxRateID"
		Public Const TaxRate As String = "TaxRate"
		Public Const Description As String = "Description"
		Public Const TaxGroup As String = "TaxGroup"
		Public Const TaxRateA As String = "TaxRateA"
		Public Const TaxDescA As String = "TaxDescA"
		Public Const QBfullNameA As String = "QBfullNameA"
		Public Const TaxRateB As String = "TaxRateB"
		Public Const TaxDescB As String = "TaxDescB"
		Public Const QBfullNameB As String = "QBfullNameB"
		Public Const TaxRateC As String = "TaxRateC"
		Public Const TaxDescC As String = "TaxDescC"
		Public Const QBfullNameC As String = "QBfullNameC"
		Public Const TaxRateD As String = "TaxRateD"
		Public Const TaxDescD As String = "TaxDescD"
		Public Const QBfullNameD As String = "QBfullNameD"

		''' <summary>
		''' Turns a column name into a property name through a shared Hashtable built on first use.
		''' The lookup is case-sensitive, so "taxrateid" finds nothing and returns Nothing. A
		''' Nothing argument makes the Hashtable indexer throw.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locking on the type object makes sure only one thread builds the table. A second
			' caller waits here and then sees the filled table.
			SyncLock GetType(ColumnNames)
			' The table is built once and never reset. Later calls skip straight to the lookup.
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(TaxRateID) = _TaxRate.PropertyNames.TaxRateID
				ht(TaxRate) = _TaxRate.PropertyNames.TaxRate
				ht(Description) = _TaxRate.PropertyNames.Description
				ht(TaxGroup) = _TaxRate.PropertyNames.TaxGroup
				ht(TaxRateA) = _TaxRate.PropertyNames.TaxRateA
				ht(TaxDescA) = _TaxRate.PropertyNames.TaxDescA
				ht(QBfullNameA) = _TaxRate.PropertyNames.QBfullNameA
				ht(TaxRateB) = _TaxRate.PropertyNames.TaxRateB
				ht(TaxDescB) = _TaxRate.PropertyNames.TaxDescB
				ht(QBfullNameB) = _TaxRate.PropertyNames.QBfullNameB
				ht(TaxRateC) = _TaxRate.PropertyNames.TaxRateC
				ht(TaxDescC) = _TaxRate.PropertyNames.TaxDescC
				ht(QBfullNameC) = _TaxRate.PropertyNames.QBfullNameC
				ht(TaxRateD) = _TaxRate.PropertyNames.TaxRateD
				ht(TaxDescD) = _TaxRate.PropertyNames.TaxDescD
				ht(QBfullNameD) = _TaxRate.PropertyNames.QBfullNameD

			End If
			End SyncLock
			
			' The read happens after the lock is released. This works because ht is only assigned
			' inside the lock and is never changed again. A missing key gives Nothing, and CType
			' passes that through as a Nothing string.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared across all instances, so the table is built once per application domain, not once
		''' per entity.
		''' </summary>
		Shared Private ht As Hashtable = nothing		
	End Class	
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property names as constants, used to translate back to columns. They have the same text as
	''' ColumnNames, so the mapping is the identity for all sixteen entries.
	''' </summary>
	Public class PropertyNames
		
		Public Const TaxRateID As String = "TaxRateID"
		Public Const TaxRate As String = "TaxRate"
		Public Const Description As String = "Description"
		Public Const TaxGroup As String = "TaxGroup"
		Public Const TaxRateA As String = "TaxRateA"
		Public Const TaxDescA As String = "TaxDescA"
		Public Const QBfullNameA As String = "QBfullNameA"
		Public Const TaxRateB As String = "TaxRateB"
		Public Const TaxDescB As String = "TaxDescB"
		Public Const QBfullNameB As String = "QBfullNameB"
		Public Const TaxRateC As String = "TaxRateC"
		Public Const TaxDescC As String = "TaxDescC"
		Public Const QBfullNameC As String = "QBfullNameC"
		Public Const TaxRateD As String = "TaxRateD"
		Public Const TaxDescD As String = "TaxDescD"
		Public Const QBfullNameD As String = "QBfullNameD"

		''' <summary>
		''' Mirror of ToPropertyName with its own Hashtable and its own lock on PropertyNames. It
		''' has the same rules: built once, case-sensitive, and Nothing for an unknown name.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(TaxRateID) = _TaxRate.ColumnNames.TaxRateID
				ht(TaxRate) = _TaxRate.ColumnNames.TaxRate
				ht(Description) = _TaxRate.ColumnNames.Description
				ht(TaxGroup) = _TaxRate.ColumnNames.TaxGroup
				ht(TaxRateA) = _TaxRate.ColumnNames.TaxRateA
				ht(TaxDescA) = _TaxRate.ColumnNames.TaxDescA
				ht(QBfullNameA) = _TaxRate.ColumnNames.QBfullNameA
				ht(TaxRateB) = _TaxRate.ColumnNames.TaxRateB
				ht(TaxDescB) = _TaxRate.ColumnNames.TaxDescB
				ht(QBfullNameB) = _TaxRate.ColumnNames.QBfullNameB
				ht(TaxRateC) = _TaxRate.ColumnNames.TaxRateC
				ht(TaxDescC) = _TaxRate.ColumnNames.TaxDescC
				ht(QBfullNameC) = _TaxRate.ColumnNames.QBfullNameC
				ht(TaxRateD) = _TaxRate.ColumnNames.TaxRateD
				ht(TaxDescD) = _TaxRate.ColumnNames.TaxDescD
				ht(QBfullNameD) = _TaxRate.ColumnNames.QBfullNameD

			End If
			End SyncLock

			Return CType(ht(propertyName), String)

		End Function
		
		''' <summary>
		''' Separate from the ColumnNames table. Each direction is filled independently the first
		''' time it is used.
		''' </summary>
		Shared Private ht As Hashtable = nothing			
		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed properties below. Each is the property name with an "s_" prefix,
	''' so code that binds by name can reach the null-aware text form of a column.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const TaxRateID As String = "s_TaxRateID"
		Public Const TaxRate As String = "s_TaxRate"
		Public Const Description As String = "s_Description"
		Public Const TaxGroup As String = "s_TaxGroup"
		Public Const TaxRateA As String = "s_TaxRateA"
		Public Const TaxDescA As String = "s_TaxDescA"
		Public Const QBfullNameA As String = "s_QBfullNameA"
		Public Const TaxRateB As String = "s_TaxRateB"
		Public Const TaxDescB As String = "s_TaxDescB"
		Public Const QBfullNameB As String = "s_QBfullNameB"
		Public Const TaxRateC As String = "s_TaxRateC"
		Public Const TaxDescC As String = "s_TaxDescC"
		Public Const QBfullNameC As String = "s_QBfullNameC"
		Public Const TaxRateD As String = "s_TaxRateD"
		Public Const TaxDescD As String = "s_TaxDescD"
		Public Const QBfullNameD As String = "s_QBfullNameD"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed access goes straight to the base getter with no null check. Reads that must handle
		''' a null column should go through s_TaxRateID, which tests IsColumnNull first.
		''' </summary>
		Public Overridable Property TaxRateID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.TaxRateID)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.TaxRateID, Value)
			End Set
		End Property

		''' <summary>
		''' Decimal columns use GetDecimal and SetDecimal. The parameter definitions set no
		''' precision or scale.
		''' </summary>
		Public Overridable Property TaxRate As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.TaxRate)
			End Get
			Set
				MyBase.SetDecimal(ColumnNames.TaxRate, Value)
			End Set
		End Property

		''' <summary>
		''' String columns read and write the row value directly. Only the s_ form turns null into
		''' an empty string.
		''' </summary>
		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property

		Public Overridable Property TaxGroup As String
			Get
				Return MyBase.GetString(ColumnNames.TaxGroup)
			End Get
			Set
				MyBase.SetString(ColumnNames.TaxGroup, Value)
			End Set
		End Property

		Public Overridable Property TaxRateA As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.TaxRateA)
			End Get
			Set
				MyBase.SetDecimal(ColumnNames.TaxRateA, Value)
			End Set
		End Property

		Public Overridable Property TaxDescA As String
			Get
				Return MyBase.GetString(ColumnNames.TaxDescA)
			End Get
			Set
				MyBase.SetString(ColumnNames.TaxDescA, Value)
			End Set
		End Property

		Public Overridable Property QBfullNameA As String
			Get
				Return MyBase.GetString(ColumnNames.QBfullNameA)
			End Get
			Set
				MyBase.SetString(ColumnNames.QBfullNameA, Value)
			End Set
		End Property

		Public Overridable Property TaxRateB As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.TaxRateB)
			End Get
			Set
				MyBase.SetDecimal(ColumnNames.TaxRateB, Value)
			End Set
		End Property

		Public Overridable Property TaxDescB As String
			Get
				Return MyBase.GetString(ColumnNames.TaxDescB)
			End Get
			Set
				MyBase.SetString(ColumnNames.TaxDescB, Value)
			End Set
		End Property

		Public Overridable Property QBfullNameB As String
			Get
				Return MyBase.GetString(ColumnNames.QBfullNameB)
			End Get
			Set
				MyBase.SetString(ColumnNames.QBfullNameB, Value)
			End Set
		End Property

		Public Overridable Property TaxRateC As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.TaxRateC)
			End Get
			Set
				MyBase.SetDecimal(ColumnNames.TaxRateC, Value)
			End Set
		End Property

		Public Overridable Property TaxDescC As String
			Get
				Return MyBase.GetString(ColumnNames.TaxDescC)
			End Get
			Set
				MyBase.SetString(ColumnNames.TaxDescC, Value)
			End Set
		End Property

		Public Overridable Property QBfullNameC As String
			Get
				Return MyBase.GetString(ColumnNames.QBfullNameC)
			End Get
			Set
				MyBase.SetString(ColumnNames.QBfullNameC, Value)
			End Set
		End Property

		Public Overridable Property TaxRateD As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.TaxRateD)
			End Get
			Set
				MyBase.SetDecimal(ColumnNames.TaxRateD, Value)
			End Set
		End Property

		Public Overridable Property TaxDescD As String
			Get
				Return MyBase.GetString(ColumnNames.TaxDescD)
			End Get
			Set
				MyBase.SetString(ColumnNames.TaxDescD, Value)
			End Set
		End Property

		Public Overridable Property QBfullNameD As String
			Get
				Return MyBase.GetString(ColumnNames.QBfullNameD)
			End Get
			Set
				MyBase.SetString(ColumnNames.QBfullNameD, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Text view of an integer column. Null reads as String.Empty, and String.Empty writes
		''' null, so a blank text box can clear the column. Any other text goes through the base
		''' string converter.
		''' </summary>
		Public Overridable Property s_TaxRateID As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRateID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.TaxRateID)
				End If
			End Get
			Set
				' VB's = operator treats Nothing and "" as equal strings, so assigning Nothing
				' also sets the column to null instead of trying to parse it.
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRateID)
				Else
					' SetIntegerAsString returns the converted value, and that value is stored
					' through the Overridable TaxRateID property. A derived class that overrides
					' TaxRateID therefore sees writes made through the string form too.
					Me.TaxRateID = MyBase.SetIntegerAsString(ColumnNames.TaxRateID, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The decimal version of the same pattern. For example, "" sets TaxRate to null, while a
		''' numeric string is converted by SetDecimalAsString and assigned through TaxRate.
		''' </summary>
		Public Overridable Property s_TaxRate As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRate) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TaxRate)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRate)
				Else
					Me.TaxRate = MyBase.SetDecimalAsString(ColumnNames.TaxRate, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For text columns this pattern means an empty string can never be stored. Writing ""
		''' stores null, and reading null gives "", so through this property an empty description
		''' and a missing one look the same.
		''' </summary>
		Public Overridable Property s_Description As String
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
					' The converted text is written through the Overridable Description property,
					' not straight to the row, so overrides of the typed setter still run.
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxGroup As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxGroup) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TaxGroup)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxGroup)
				Else
					Me.TaxGroup = MyBase.SetStringAsString(ColumnNames.TaxGroup, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The rate columns A through D follow the same text pattern as TaxRate, using the decimal
		''' converters.
		''' </summary>
		Public Overridable Property s_TaxRateA As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRateA) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TaxRateA)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRateA)
				Else
					Me.TaxRateA = MyBase.SetDecimalAsString(ColumnNames.TaxRateA, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxDescA As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxDescA) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TaxDescA)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxDescA)
				Else
					Me.TaxDescA = MyBase.SetStringAsString(ColumnNames.TaxDescA, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The name columns A through D follow the Description pattern: empty and Nothing both
		''' store null.
		''' </summary>
		Public Overridable Property s_QBfullNameA As String
			Get
				If Me.IsColumnNull(ColumnNames.QBfullNameA) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBfullNameA)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.QBfullNameA)
				Else
					Me.QBfullNameA = MyBase.SetStringAsString(ColumnNames.QBfullNameA, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxRateB As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRateB) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TaxRateB)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRateB)
				Else
					Me.TaxRateB = MyBase.SetDecimalAsString(ColumnNames.TaxRateB, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxDescB As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxDescB) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TaxDescB)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxDescB)
				Else
					Me.TaxDescB = MyBase.SetStringAsString(ColumnNames.TaxDescB, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_QBfullNameB As String
			Get
				If Me.IsColumnNull(ColumnNames.QBfullNameB) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBfullNameB)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.QBfullNameB)
				Else
					Me.QBfullNameB = MyBase.SetStringAsString(ColumnNames.QBfullNameB, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxRateC As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRateC) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TaxRateC)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRateC)
				Else
					Me.TaxRateC = MyBase.SetDecimalAsString(ColumnNames.TaxRateC, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxDescC As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxDescC) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TaxDescC)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxDescC)
				Else
					Me.TaxDescC = MyBase.SetStringAsString(ColumnNames.TaxDescC, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_QBfullNameC As String
			Get
				If Me.IsColumnNull(ColumnNames.QBfullNameC) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBfullNameC)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.QBfullNameC)
				Else
					Me.QBfullNameC = MyBase.SetStringAsString(ColumnNames.QBfullNameC, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxRateD As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxRateD) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.TaxRateD)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxRateD)
				Else
					Me.TaxRateD = MyBase.SetDecimalAsString(ColumnNames.TaxRateD, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_TaxDescD As String
			Get
				If Me.IsColumnNull(ColumnNames.TaxDescD) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.TaxDescD)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.TaxDescD)
				Else
					Me.TaxDescD = MyBase.SetStringAsString(ColumnNames.TaxDescD, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' This is the last of the sixteen string properties. Each of them converts only through
		''' the base AsString helpers matching its column's type.
		''' </summary>
		Public Overridable Property s_QBfullNameD As String
			Get
				If Me.IsColumnNull(ColumnNames.QBfullNameD) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.QBfullNameD)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.QBfullNameD)
				Else
					Me.QBfullNameD = MyBase.SetStringAsString(ColumnNames.QBfullNameD, Value)
				End If
			End Set
		End Property


	#End Region  	
	
	#Region "Where Clause"
    ''' <summary>
    ''' Created on first read and kept until FlushData clears it. Repeated reads return the same
    ''' clause, so the cached column parameters inside it persist between calls.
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
	''' Set to Nothing by FlushData. That is the only place it is reset besides its own lazy
	''' creation.
	''' </summary>
	Private _whereClause As WhereClause = nothing
	
	''' <summary>
	''' Builds filter conditions for the owning entity. Each per-column property adds a
	''' WhereParameter to the entity's Query, and WhereClauseReset undoes both the caching and the
	''' registration.
	''' </summary>
	Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' The tear-off helper is built once per clause. WhereClauseReset does not clear it, and it
		''' needs no clearing because it keeps no per-column state.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffWhereParameter = Nothing

		''' <summary>
		''' Each getter here creates a new WhereParameter and adds it to the Query on every read.
		''' Reading TearOff.TaxRate twice therefore adds two separate conditions on the same column,
		''' which the cached properties of WhereClause cannot do.
		''' </summary>
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property TaxRateID() As WhereParameter
				Get
					' Pairs the column name with a new typed SqlParameter, so the condition's
					' value is bound with the column's database type and size.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRateID, Parameters.TaxRateID)
					' The parameter is added as soon as the property is read, before any value is
					' set. Even a read that is never finished leaves a condition in the Query.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRate, Parameters.TaxRate)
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

			Public ReadOnly Property TaxGroup() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxGroup, Parameters.TaxGroup)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateA() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRateA, Parameters.TaxRateA)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescA() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxDescA, Parameters.TaxDescA)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameA() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBfullNameA, Parameters.QBfullNameA)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateB() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRateB, Parameters.TaxRateB)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescB() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxDescB, Parameters.TaxDescB)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameB() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBfullNameB, Parameters.QBfullNameB)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateC() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRateC, Parameters.TaxRateC)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescC() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxDescC, Parameters.TaxDescC)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameC() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBfullNameC, Parameters.QBfullNameC)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateD() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRateD, Parameters.TaxRateD)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescD() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxDescD, Parameters.TaxDescD)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameD() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.QBfullNameD, Parameters.QBfullNameD)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference used to reach the clause's Private _entity field. Nested classes are
			''' allowed that access in VB.
			''' </summary>
			Private _clause as WhereClause
		End Class
	
		''' <summary>
		''' The first read builds the parameter through TearOff, which adds it to the Query. Later
		''' reads return the same object and add nothing. The other fifteen column properties below
		''' follow the same pattern.
		''' </summary>
		Public ReadOnly Property TaxRateID() As WhereParameter 
			Get
				If _TaxRateID_W Is Nothing Then
					_TaxRateID_W = TearOff.TaxRateID
				End If
				Return _TaxRateID_W
			End Get
		End Property

		Public ReadOnly Property TaxRate() As WhereParameter 
			Get
				If _TaxRate_W Is Nothing Then
					_TaxRate_W = TearOff.TaxRate
				End If
				Return _TaxRate_W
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

		Public ReadOnly Property TaxGroup() As WhereParameter 
			Get
				If _TaxGroup_W Is Nothing Then
					_TaxGroup_W = TearOff.TaxGroup
				End If
				Return _TaxGroup_W
			End Get
		End Property

		Public ReadOnly Property TaxRateA() As WhereParameter 
			Get
				If _TaxRateA_W Is Nothing Then
					_TaxRateA_W = TearOff.TaxRateA
				End If
				Return _TaxRateA_W
			End Get
		End Property

		Public ReadOnly Property TaxDescA() As WhereParameter 
			Get
				If _TaxDescA_W Is Nothing Then
					_TaxDescA_W = TearOff.TaxDescA
				End If
				Return _TaxDescA_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameA() As WhereParameter 
			Get
				If _QBfullNameA_W Is Nothing Then
					_QBfullNameA_W = TearOff.QBfullNameA
				End If
				Return _QBfullNameA_W
			End Get
		End Property

		Public ReadOnly Property TaxRateB() As WhereParameter 
			Get
				If _TaxRateB_W Is Nothing Then
					_TaxRateB_W = TearOff.TaxRateB
				End If
				Return _TaxRateB_W
			End Get
		End Property

		Public ReadOnly Property TaxDescB() As WhereParameter 
			Get
				If _TaxDescB_W Is Nothing Then
					_TaxDescB_W = TearOff.TaxDescB
				End If
				Return _TaxDescB_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameB() As WhereParameter 
			Get
				If _QBfullNameB_W Is Nothing Then
					_QBfullNameB_W = TearOff.QBfullNameB
				End If
				Return _QBfullNameB_W
			End Get
		End Property

		Public ReadOnly Property TaxRateC() As WhereParameter 
			Get
				If _TaxRateC_W Is Nothing Then
					_TaxRateC_W = TearOff.TaxRateC
				End If
				Return _TaxRateC_W
			End Get
		End Property

		Public ReadOnly Property TaxDescC() As WhereParameter 
			Get
				If _TaxDescC_W Is Nothing Then
					_TaxDescC_W = TearOff.TaxDescC
				End If
				Return _TaxDescC_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameC() As WhereParameter 
			Get
				If _QBfullNameC_W Is Nothing Then
					_QBfullNameC_W = TearOff.QBfullNameC
				End If
				Return _QBfullNameC_W
			End Get
		End Property

		Public ReadOnly Property TaxRateD() As WhereParameter 
			Get
				If _TaxRateD_W Is Nothing Then
					_TaxRateD_W = TearOff.TaxRateD
				End If
				Return _TaxRateD_W
			End Get
		End Property

		Public ReadOnly Property TaxDescD() As WhereParameter 
			Get
				If _TaxDescD_W Is Nothing Then
					_TaxDescD_W = TearOff.TaxDescD
				End If
				Return _TaxDescD_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameD() As WhereParameter 
			Get
				If _QBfullNameD_W Is Nothing Then
					_QBfullNameD_W = TearOff.QBfullNameD
				End If
				Return _QBfullNameD_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column. A non-Nothing value means that column's condition is already
		''' in the Query.
		''' </summary>
		Private _TaxRateID_W As WhereParameter = Nothing
		Private _TaxRate_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing
		Private _TaxGroup_W As WhereParameter = Nothing
		Private _TaxRateA_W As WhereParameter = Nothing
		Private _TaxDescA_W As WhereParameter = Nothing
		Private _QBfullNameA_W As WhereParameter = Nothing
		Private _TaxRateB_W As WhereParameter = Nothing
		Private _TaxDescB_W As WhereParameter = Nothing
		Private _QBfullNameB_W As WhereParameter = Nothing
		Private _TaxRateC_W As WhereParameter = Nothing
		Private _TaxDescC_W As WhereParameter = Nothing
		Private _QBfullNameC_W As WhereParameter = Nothing
		Private _TaxRateD_W As WhereParameter = Nothing
		Private _TaxDescD_W As WhereParameter = Nothing
		Private _QBfullNameD_W As WhereParameter = Nothing

		''' <summary>
		''' Both halves are needed. Flushing the Query alone would leave cached parameters that the
		''' getters return without adding them again. Clearing the caches alone would leave the old
		''' conditions in the Query.
		''' </summary>
		Public Sub WhereClauseReset()

			_TaxRateID_W = Nothing
			_TaxRate_W = Nothing
			_Description_W = Nothing
			_TaxGroup_W = Nothing
			_TaxRateA_W = Nothing
			_TaxDescA_W = Nothing
			_QBfullNameA_W = Nothing
			_TaxRateB_W = Nothing
			_TaxDescB_W = Nothing
			_QBfullNameB_W = Nothing
			_TaxRateC_W = Nothing
			_TaxDescC_W = Nothing
			_QBfullNameC_W = Nothing
			_TaxRateD_W = Nothing
			_TaxDescD_W = Nothing
			_QBfullNameD_W = Nothing
				' Runs after the caches are cleared, so the clause and the Query both end up empty
				' together.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' Held as the base BusinessEntity type. Only its Query is used here.
		''' </summary>
		Private _entity As BusinessEntity
	End Class	

#End Region	

	#Region "Aggregate Clause"
    ''' <summary>
    ''' Same lifetime as Where: built on first read, reused afterwards, and dropped by FlushData.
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
	''' Cleared by FlushData alongside _whereClause.
	''' </summary>
	Private _aggregateClause As AggregateClause = nothing
	
	''' <summary>
	''' Builds aggregate selections for the owning entity. It is laid out like WhereClause, but it
	''' adds AggregateParameter objects through AddAggregateParameter.
	''' </summary>
	Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Built once per clause and not cleared by AggregateClauseReset. It keeps no per-column
		''' state.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffAggregateParameter = Nothing

		''' <summary>
		''' Each read creates and adds a new AggregateParameter. Two reads of the same column add
		''' two aggregate entries.
		''' </summary>
		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property TaxRateID() As AggregateParameter
				Get
					' The local is named where but holds an aggregate parameter. It is typed with
					' the column's SqlParameter in the same way as the where path.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRateID, Parameters.TaxRateID)
					' Added to the Query as soon as it is read, even if the caller then sets
					' nothing on it.
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRate() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRate, Parameters.TaxRate)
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

			Public ReadOnly Property TaxGroup() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxGroup, Parameters.TaxGroup)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateA() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRateA, Parameters.TaxRateA)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescA() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxDescA, Parameters.TaxDescA)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameA() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBfullNameA, Parameters.QBfullNameA)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateB() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRateB, Parameters.TaxRateB)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescB() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxDescB, Parameters.TaxDescB)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameB() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBfullNameB, Parameters.QBfullNameB)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateC() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRateC, Parameters.TaxRateC)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescC() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxDescC, Parameters.TaxDescC)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameC() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBfullNameC, Parameters.QBfullNameC)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxRateD() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRateD, Parameters.TaxRateD)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property TaxDescD() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxDescD, Parameters.TaxDescD)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property QBfullNameD() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QBfullNameD, Parameters.QBfullNameD)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
	
		''' <summary>
		''' Cached form: the first read adds the parameter through TearOff, and later reads return
		''' that same entry. This holds for all sixteen columns below.
		''' </summary>
		Public ReadOnly Property TaxRateID() As AggregateParameter 
			Get
				If _TaxRateID_W Is Nothing Then
					_TaxRateID_W = TearOff.TaxRateID
				End If
				Return _TaxRateID_W
			End Get
		End Property

		Public ReadOnly Property TaxRate() As AggregateParameter 
			Get
				If _TaxRate_W Is Nothing Then
					_TaxRate_W = TearOff.TaxRate
				End If
				Return _TaxRate_W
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

		Public ReadOnly Property TaxGroup() As AggregateParameter 
			Get
				If _TaxGroup_W Is Nothing Then
					_TaxGroup_W = TearOff.TaxGroup
				End If
				Return _TaxGroup_W
			End Get
		End Property

		Public ReadOnly Property TaxRateA() As AggregateParameter 
			Get
				If _TaxRateA_W Is Nothing Then
					_TaxRateA_W = TearOff.TaxRateA
				End If
				Return _TaxRateA_W
			End Get
		End Property

		Public ReadOnly Property TaxDescA() As AggregateParameter 
			Get
				If _TaxDescA_W Is Nothing Then
					_TaxDescA_W = TearOff.TaxDescA
				End If
				Return _TaxDescA_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameA() As AggregateParameter 
			Get
				If _QBfullNameA_W Is Nothing Then
					_QBfullNameA_W = TearOff.QBfullNameA
				End If
				Return _QBfullNameA_W
			End Get
		End Property

		Public ReadOnly Property TaxRateB() As AggregateParameter 
			Get
				If _TaxRateB_W Is Nothing Then
					_TaxRateB_W = TearOff.TaxRateB
				End If
				Return _TaxRateB_W
			End Get
		End Property

		Public ReadOnly Property TaxDescB() As AggregateParameter 
			Get
				If _TaxDescB_W Is Nothing Then
					_TaxDescB_W = TearOff.TaxDescB
				End If
				Return _TaxDescB_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameB() As AggregateParameter 
			Get
				If _QBfullNameB_W Is Nothing Then
					_QBfullNameB_W = TearOff.QBfullNameB
				End If
				Return _QBfullNameB_W
			End Get
		End Property

		Public ReadOnly Property TaxRateC() As AggregateParameter 
			Get
				If _TaxRateC_W Is Nothing Then
					_TaxRateC_W = TearOff.TaxRateC
				End If
				Return _TaxRateC_W
			End Get
		End Property

		Public ReadOnly Property TaxDescC() As AggregateParameter 
			Get
				If _TaxDescC_W Is Nothing Then
					_TaxDescC_W = TearOff.TaxDescC
				End If
				Return _TaxDescC_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameC() As AggregateParameter 
			Get
				If _QBfullNameC_W Is Nothing Then
					_QBfullNameC_W = TearOff.QBfullNameC
				End If
				Return _QBfullNameC_W
			End Get
		End Property

		Public ReadOnly Property TaxRateD() As AggregateParameter 
			Get
				If _TaxRateD_W Is Nothing Then
					_TaxRateD_W = TearOff.TaxRateD
				End If
				Return _TaxRateD_W
			End Get
		End Property

		Public ReadOnly Property TaxDescD() As AggregateParameter 
			Get
				If _TaxDescD_W Is Nothing Then
					_TaxDescD_W = TearOff.TaxDescD
				End If
				Return _TaxDescD_W
			End Get
		End Property

		Public ReadOnly Property QBfullNameD() As AggregateParameter 
			Get
				If _QBfullNameD_W Is Nothing Then
					_QBfullNameD_W = TearOff.QBfullNameD
				End If
				Return _QBfullNameD_W
			End Get
		End Property

		''' <summary>
		''' A non-Nothing slot means that column's aggregate is already in the Query.
		''' </summary>
		Private _TaxRateID_W As AggregateParameter = Nothing
		Private _TaxRate_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing
		Private _TaxGroup_W As AggregateParameter = Nothing
		Private _TaxRateA_W As AggregateParameter = Nothing
		Private _TaxDescA_W As AggregateParameter = Nothing
		Private _QBfullNameA_W As AggregateParameter = Nothing
		Private _TaxRateB_W As AggregateParameter = Nothing
		Private _TaxDescB_W As AggregateParameter = Nothing
		Private _QBfullNameB_W As AggregateParameter = Nothing
		Private _TaxRateC_W As AggregateParameter = Nothing
		Private _TaxDescC_W As AggregateParameter = Nothing
		Private _QBfullNameC_W As AggregateParameter = Nothing
		Private _TaxRateD_W As AggregateParameter = Nothing
		Private _TaxDescD_W As AggregateParameter = Nothing
		Private _QBfullNameD_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears every cached aggregate parameter and then flushes the Query's aggregate list. As
		''' with WhereClauseReset, both steps keep the cache and the Query in step.
		''' </summary>
		Public Sub AggregateClauseReset()

		_TaxRateID_W = Nothing
		_TaxRate_W = Nothing
		_Description_W = Nothing
		_TaxGroup_W = Nothing
		_TaxRateA_W = Nothing
		_TaxDescA_W = Nothing
		_QBfullNameA_W = Nothing
		_TaxRateB_W = Nothing
		_TaxDescB_W = Nothing
		_QBfullNameB_W = Nothing
		_TaxRateC_W = Nothing
		_TaxDescC_W = Nothing
		_QBfullNameC_W = Nothing
		_TaxRateD_W = Nothing
		_TaxDescD_W = Nothing
		_QBfullNameD_W = Nothing
			' Runs after the cache is cleared, so a later read of any aggregate property adds a
			' fresh parameter.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' Back-reference to the owning entity. Only its Query is used.
		''' </summary>
		Private _entity As BusinessEntity
	End Class	

#End Region	

#Region "Insert & Update & Delete & Get"
	 	
 	#Region "Insert, Update & Mapping"
 	
		''' <summary>
		''' Called by the base class when saving new rows. The command carries all sixteen column
		''' parameters, mapped to the row's current values.
		''' </summary>
		Protected Overrides Function GetInsertCommand() As IDbCommand
				
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			' Same bracketed schema-prefix naming as the load procedures.
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRateInsert]"
			' Must run before the next line, because the output flag is set on the parameter this
			' call adds.
			Me.CreateParameters(cmd)
			' The added @TaxRateID is found by name, using the name from a freshly built
			' SqlParameter, and switched to Output. With SourceColumn set, a value the procedure
			' puts in @TaxRateID can be written back into the row's TaxRateID column.
			cmd.Parameters(Parameters.TaxRateID.ParameterName).Direction = ParameterDirection.Output
	
			Return cmd
				
		End Function
		
		Protected Overrides Function GetUpdateCommand() As IDbCommand
				
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRateUpdate]"
			Me.CreateParameters(cmd)

			Return cmd
		
		End Function	
		
		''' <summary>
		''' Shared by insert and update so both commands send the same parameters in the same order.
		''' Each Parameters read gives a new SqlParameter, so the two commands never share an
		''' instance.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd As SqlCommand)
		
			Dim p As SqlParameter 
			' Add returns the parameter it added. Its mapping is then set on that returned
			' instance.
			p = cmd.Parameters.Add(Parameters.TaxRateID)
			' SourceColumn tells the data adapter which DataTable column fills this parameter for
			' each row.
			p.SourceColumn = ColumnNames.TaxRateID
			' Current sends the row's edited values, not the values it was loaded with. Every
			' parameter in this method uses the same setting.
			p.SourceVersion = DataRowVersion.Current


			' The remaining fifteen columns repeat the same three steps. A new column needs a
			' Parameters entry, a ColumnNames constant and a block here.
			p = cmd.Parameters.Add(Parameters.TaxRate)
			p.SourceColumn = ColumnNames.TaxRate
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.Description)
			p.SourceColumn = ColumnNames.Description
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxGroup)
			p.SourceColumn = ColumnNames.TaxGroup
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxRateA)
			p.SourceColumn = ColumnNames.TaxRateA
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxDescA)
			p.SourceColumn = ColumnNames.TaxDescA
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.QBfullNameA)
			p.SourceColumn = ColumnNames.QBfullNameA
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxRateB)
			p.SourceColumn = ColumnNames.TaxRateB
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxDescB)
			p.SourceColumn = ColumnNames.TaxDescB
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.QBfullNameB)
			p.SourceColumn = ColumnNames.QBfullNameB
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxRateC)
			p.SourceColumn = ColumnNames.TaxRateC
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxDescC)
			p.SourceColumn = ColumnNames.TaxDescC
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.QBfullNameC)
			p.SourceColumn = ColumnNames.QBfullNameC
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxRateD)
			p.SourceColumn = ColumnNames.TaxRateD
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.TaxDescD)
			p.SourceColumn = ColumnNames.TaxDescD
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.QBfullNameD)
			p.SourceColumn = ColumnNames.QBfullNameD
			p.SourceVersion = DataRowVersion.Current


		End Sub	
		
	#End Region	

	#Region "Delete Methods"
	
		''' <summary>
		''' Called by the base class for deleted rows. Only the key is sent, so the delete procedure
		''' matches rows on TaxRateID alone.
		''' </summary>
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		    
		    Dim cmd As SqlCommand = New SqlCommand
		    cmd.CommandType = CommandType.StoredProcedure
		    cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRateDelete]"
		
		    Dim p As SqlParameter
		    ' Another new @TaxRateID parameter, separate from the insert and update ones, mapped
		    ' to the key column with the same Current version as those commands.
		    p = cmd.Parameters.Add(Parameters.TaxRateID)
		    p.SourceColumn = ColumnNames.TaxRateID
		    p.SourceVersion = DataRowVersion.Current
		
		    Return cmd
		  
		End Function	
	
	
	#End Region	

#End Region
	
End Class
