' Wraps the "Address" table as a typed entity on top of SqlClientEntity. Typed and string-form
' properties read and write row columns through base getters and setters keyed by the ColumnNames
' constants. Loads run stored procedures, and inserts, updates and deletes use procedure commands
' whose parameters come from the shared Parameters templates and are bound to the row's current
' values. The Where and Aggregate builders are created lazily and held until FlushData; each
' per-column property hands a new parameter to the entity's Query. The ColumnNames and
' PropertyNames lookup tables are shared, built once under a lock, and map names in both
' directions.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' MustInherit, so it is only used through a subclass; every column access goes through inherited
''' SqlClientEntity members called with a ColumnNames string.
''' </summary>
Public MustInherit Class _Address
	Inherits SqlClientEntity

	Public Sub New()
		' QuerySource and MappingName are both set to the same name in the constructor, so they
		' are in place before any load, query or save can run on the new instance.
		Me.QuerySource = "Address"
		Me.MappingName = "Address"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality conditions per column against one entity; it keeps a back-reference to that
    ''' entity and a cache of at most one WhereParameter per column, and is created on first read of
    ''' the entity's Where property.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' The entity passed here is the one whose Query receives every condition built by this
        ''' clause and its TearOff.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' One TearOff per clause, created on first use and then reused; unlike the cached
		''' properties further down, each property read on TearOff builds a new condition, so
		''' reading TearOff.City twice adds two City conditions.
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
	''' <summary>
	''' Each property creates a WhereParameter from the column name, a new SqlParameter template and
	''' the Equal operand, hands it to the entity's Query, and returns it so the caller can set its
	''' value or change the operand. It reaches the entity through the WhereClause's private _entity
	''' field, which is visible here because the class is nested.
	''' </summary>
	Public Class TearOffWhereParameter

		Public Sub New(ByVal clause As WhereClause)
			Me._clause = clause
		End Sub
	
		Public ReadOnly Property AddressId() As WhereParameter
			Get
				' Parameters.AddressId returns a new SqlParameter on every read, so no two
				' conditions share a parameter object.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.AddressId, Parameters.AddressId, WhereParameter.Operand.Equal)
				' The condition goes to the query as soon as the property is read, before the
				' caller has set any value; reading the property is therefore enough to add it.
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property FirstName() As WhereParameter
			Get
				' Same pattern as AddressId, with the NVarChar(100) template; the other string
				' columns differ only in the column name and template length.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.FirstName, Parameters.FirstName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property LastName() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.LastName, Parameters.LastName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property MiddleName() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.MiddleName, Parameters.MiddleName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PhoneNumber() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.PhoneNumber, Parameters.PhoneNumber, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property FaxNumber() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.FaxNumber, Parameters.FaxNumber, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Company() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.Company, Parameters.Company, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Address1() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.Address1, Parameters.Address1, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Address2() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.Address2, Parameters.Address2, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property City() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.City, Parameters.City, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property StateProvince() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.StateProvince, Parameters.StateProvince, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ZipPostalCode() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.ZipPostalCode, Parameters.ZipPostalCode, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CountryId() As WhereParameter
			Get
				' The second Int column; its template has the same type and size as AddressId's.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.CountryId, Parameters.CountryId, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property


		''' <summary>
		''' Set once by the constructor; a TearOff built through WhereClause.TearOff always has it.
		''' </summary>
		Private _clause as WhereClause
	End Class
	
		''' <summary>
		''' Cached form of the TearOff property: the first read builds and adds the condition
		''' through TearOff and keeps it in _AddressId_W, and later reads return that same object.
		''' One column thus gives at most one condition until WhereClauseReset; for example, reading
		''' Where.AddressId, setting its value, and reading it again returns the same parameter
		''' rather than adding a second one.
		''' </summary>
		Public ReadOnly Property AddressId() As WhereParameter 
			Get
				If _AddressId_W Is Nothing Then
					_AddressId_W = TearOff.AddressId
				End If
				Return _AddressId_W
			End Get
		End Property

		''' <summary>
		''' Same cache pattern as AddressId, one field per column; the remaining cached properties
		''' follow it exactly.
		''' </summary>
		Public ReadOnly Property FirstName() As WhereParameter 
			Get
				If _FirstName_W Is Nothing Then
					_FirstName_W = TearOff.FirstName
				End If
				Return _FirstName_W
			End Get
		End Property

		Public ReadOnly Property LastName() As WhereParameter 
			Get
				If _LastName_W Is Nothing Then
					_LastName_W = TearOff.LastName
				End If
				Return _LastName_W
			End Get
		End Property

		Public ReadOnly Property MiddleName() As WhereParameter 
			Get
				If _MiddleName_W Is Nothing Then
					_MiddleName_W = TearOff.MiddleName
				End If
				Return _MiddleName_W
			End Get
		End Property

		Public ReadOnly Property PhoneNumber() As WhereParameter 
			Get
				If _PhoneNumber_W Is Nothing Then
					_PhoneNumber_W = TearOff.PhoneNumber
				End If
				Return _PhoneNumber_W
			End Get
		End Property

		Public ReadOnly Property FaxNumber() As WhereParameter 
			Get
				If _FaxNumber_W Is Nothing Then
					_FaxNumber_W = TearOff.FaxNumber
				End If
				Return _FaxNumber_W
			End Get
		End Property

		Public ReadOnly Property Company() As WhereParameter 
			Get
				If _Company_W Is Nothing Then
					_Company_W = TearOff.Company
				End If
				Return _Company_W
			End Get
		End Property

		Public ReadOnly Property Address1() As WhereParameter 
			Get
				If _Address1_W Is Nothing Then
					_Address1_W = TearOff.Address1
				End If
				Return _Address1_W
			End Get
		End Property

		Public ReadOnly Property Address2() As WhereParameter 
			Get
				If _Address2_W Is Nothing Then
					_Address2_W = TearOff.Address2
				End If
				Return _Address2_W
			End Get
		End Property

		Public ReadOnly Property City() As WhereParameter 
			Get
				If _City_W Is Nothing Then
					_City_W = TearOff.City
				End If
				Return _City_W
			End Get
		End Property

		Public ReadOnly Property StateProvince() As WhereParameter 
			Get
				If _StateProvince_W Is Nothing Then
					_StateProvince_W = TearOff.StateProvince
				End If
				Return _StateProvince_W
			End Get
		End Property

		Public ReadOnly Property ZipPostalCode() As WhereParameter 
			Get
				If _ZipPostalCode_W Is Nothing Then
					_ZipPostalCode_W = TearOff.ZipPostalCode
				End If
				Return _ZipPostalCode_W
			End Get
		End Property

		Public ReadOnly Property CountryId() As WhereParameter 
			Get
				If _CountryId_W Is Nothing Then
					_CountryId_W = TearOff.CountryId
				End If
				Return _CountryId_W
			End Get
		End Property

		''' <summary>
		''' A field that is not Nothing means that column's condition has already been handed to the
		''' query through this clause.
		''' </summary>
		Private _AddressId_W As WhereParameter = Nothing
		Private _FirstName_W As WhereParameter = Nothing
		Private _LastName_W As WhereParameter = Nothing
		Private _MiddleName_W As WhereParameter = Nothing
		Private _PhoneNumber_W As WhereParameter = Nothing
		Private _FaxNumber_W As WhereParameter = Nothing
		Private _Company_W As WhereParameter = Nothing
		Private _Address1_W As WhereParameter = Nothing
		Private _Address2_W As WhereParameter = Nothing
		Private _City_W As WhereParameter = Nothing
		Private _StateProvince_W As WhereParameter = Nothing
		Private _ZipPostalCode_W As WhereParameter = Nothing
		Private _CountryId_W As WhereParameter = Nothing

		''' <summary>
		''' Clears all 13 cache fields and then flushes the query's where parameters. Both steps are
		''' needed: if the caches were left set, the next property read would return a parameter the
		''' query no longer holds, and that condition would be silently missing.
		''' </summary>
		Public Sub WhereClauseReset()

		_AddressId_W = Nothing
		_FirstName_W = Nothing
		_LastName_W = Nothing
		_MiddleName_W = Nothing
		_PhoneNumber_W = Nothing
		_FaxNumber_W = Nothing
		_Company_W = Nothing
		_Address1_W = Nothing
		_Address2_W = Nothing
		_City_W = Nothing
		_StateProvince_W = Nothing
		_ZipPostalCode_W = Nothing
		_CountryId_W = Nothing
				' Runs after the caches are cleared; conditions taken straight from TearOff exist
				' only in the query, so this call is what affects them.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The only link from the clause back to the query; set by the constructor.
		''' </summary>
		Private _entity As BusinessEntity
    End Class

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregate parameters: lazy TearOff, one cached parameter per column,
    ''' and a reset. It calls AddAggregateParameter and FlushAggregateParameters instead, and its
    ''' parameters carry no operand.
    ''' </summary>
    Public class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Shared TearOff as in WhereClause; each property read on it adds a new aggregate
		''' parameter, with no caching.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffAggregateParameter
	''' <summary>
	''' Each property builds an AggregateParameter from the column name and a new SqlParameter
	''' template, adds it to the entity's Query, and returns it so the caller can configure it.
	''' </summary>
	Public Class TearOffAggregateParameter

		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub
	
		Public ReadOnly Property AddressId() As AggregateParameter
			Get
				' Unlike the where form, no operand is passed; the local is named where but holds
				' an aggregate parameter.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AddressId, Parameters.AddressId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property FirstName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FirstName, Parameters.FirstName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property LastName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LastName, Parameters.LastName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property MiddleName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MiddleName, Parameters.MiddleName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PhoneNumber() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PhoneNumber, Parameters.PhoneNumber)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property FaxNumber() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FaxNumber, Parameters.FaxNumber)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Company() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Company, Parameters.Company)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Address1() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Address1, Parameters.Address1)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Address2() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Address2, Parameters.Address2)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property City() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.City, Parameters.City)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property StateProvince() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.StateProvince, Parameters.StateProvince)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ZipPostalCode() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ZipPostalCode, Parameters.ZipPostalCode)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property CountryId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CountryId, Parameters.CountryId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


		''' <summary>
		''' Set once by the constructor; the path to the entity runs through
		''' AggregateClause._entity.
		''' </summary>
		Private _clause as AggregateClause
	End Class
	
		''' <summary>
		''' The first read adds the aggregate through TearOff and caches it, and later reads return
		''' the cached object until AggregateClauseReset. The other columns below follow the same
		''' pattern.
		''' </summary>
		Public ReadOnly Property AddressId() As AggregateParameter 
			Get
				If _AddressId_W Is Nothing Then
					_AddressId_W = TearOff.AddressId
				End If
				Return _AddressId_W
			End Get
		End Property

		Public ReadOnly Property FirstName() As AggregateParameter 
			Get
				If _FirstName_W Is Nothing Then
					_FirstName_W = TearOff.FirstName
				End If
				Return _FirstName_W
			End Get
		End Property

		Public ReadOnly Property LastName() As AggregateParameter 
			Get
				If _LastName_W Is Nothing Then
					_LastName_W = TearOff.LastName
				End If
				Return _LastName_W
			End Get
		End Property

		Public ReadOnly Property MiddleName() As AggregateParameter 
			Get
				If _MiddleName_W Is Nothing Then
					_MiddleName_W = TearOff.MiddleName
				End If
				Return _MiddleName_W
			End Get
		End Property

		Public ReadOnly Property PhoneNumber() As AggregateParameter 
			Get
				If _PhoneNumber_W Is Nothing Then
					_PhoneNumber_W = TearOff.PhoneNumber
				End If
				Return _PhoneNumber_W
			End Get
		End Property

		Public ReadOnly Property FaxNumber() As AggregateParameter 
			Get
				If _FaxNumber_W Is Nothing Then
					_FaxNumber_W = TearOff.FaxNumber
				End If
				Return _FaxNumber_W
			End Get
		End Property

		Public ReadOnly Property Company() As AggregateParameter 
			Get
				If _Company_W Is Nothing Then
					_Company_W = TearOff.Company
				End If
				Return _Company_W
			End Get
		End Property

		Public ReadOnly Property Address1() As AggregateParameter 
			Get
				If _Address1_W Is Nothing Then
					_Address1_W = TearOff.Address1
				End If
				Return _Address1_W
			End Get
		End Property

		Public ReadOnly Property Address2() As AggregateParameter 
			Get
				If _Address2_W Is Nothing Then
					_Address2_W = TearOff.Address2
				End If
				Return _Address2_W
			End Get
		End Property

		Public ReadOnly Property City() As AggregateParameter 
			Get
				If _City_W Is Nothing Then
					_City_W = TearOff.City
				End If
				Return _City_W
			End Get
		End Property

		Public ReadOnly Property StateProvince() As AggregateParameter 
			Get
				If _StateProvince_W Is Nothing Then
					_StateProvince_W = TearOff.StateProvince
				End If
				Return _StateProvince_W
			End Get
		End Property

		Public ReadOnly Property ZipPostalCode() As AggregateParameter 
			Get
				If _ZipPostalCode_W Is Nothing Then
					_ZipPostalCode_W = TearOff.ZipPostalCode
				End If
				Return _ZipPostalCode_W
			End Get
		End Property

		Public ReadOnly Property CountryId() As AggregateParameter 
			Get
				If _CountryId_W Is Nothing Then
					_CountryId_W = TearOff.CountryId
				End If
				Return _CountryId_W
			End Get
		End Property

		''' <summary>
		''' These cache fields hold AggregateParameter and are separate from the WhereClause fields
		''' that share their names.
		''' </summary>
		Private _AddressId_W As AggregateParameter = Nothing
		Private _FirstName_W As AggregateParameter = Nothing
		Private _LastName_W As AggregateParameter = Nothing
		Private _MiddleName_W As AggregateParameter = Nothing
		Private _PhoneNumber_W As AggregateParameter = Nothing
		Private _FaxNumber_W As AggregateParameter = Nothing
		Private _Company_W As AggregateParameter = Nothing
		Private _Address1_W As AggregateParameter = Nothing
		Private _Address2_W As AggregateParameter = Nothing
		Private _City_W As AggregateParameter = Nothing
		Private _StateProvince_W As AggregateParameter = Nothing
		Private _ZipPostalCode_W As AggregateParameter = Nothing
		Private _CountryId_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears all 13 cached aggregates and then flushes the query's aggregate parameters,
		''' keeping the cache and the query in step, as in WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_AddressId_W = Nothing
		_FirstName_W = Nothing
		_LastName_W = Nothing
		_MiddleName_W = Nothing
		_PhoneNumber_W = Nothing
		_FaxNumber_W = Nothing
		_Company_W = Nothing
		_Address1_W = Nothing
		_Address2_W = Nothing
		_City_W = Nothing
		_StateProvince_W = Nothing
		_ZipPostalCode_W = Nothing
		_CountryId_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' Set by the constructor from the entity that owns the Aggregate property.
		''' </summary>
		Private _entity As BusinessEntity
    End Class

#End Region	

	''' <summary>
	''' Only defers to the base AddNew; as an Overrides member it stays open for further overriding
	''' in subclasses.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
    ''' <summary>
    ''' Drops both cached builders before the base flush, so the next Where or Aggregate read
    ''' creates a new builder with empty caches. Without this, the old builder would keep returning
    ''' parameters cached before the flush.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        MyBase.FlushData()
    End Sub
		
	''' <summary>
	''' Runs the load-all procedure with no arguments and returns the base LoadFromSql result. The
	''' procedure name is the SchemaStoredProcedure value followed by proc_AddressLoadAll, all
	''' inside one pair of square brackets.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parms As ListDictionary = Nothing
		' The parameter collection is Nothing rather than an empty ListDictionary.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_AddressLoadAll]", parms, CommandType.StoredProcedure)
		
	End Function

	''' <summary>
	''' Loads by key through the load-by-primary-key procedure; it is Overridable, so a subclass may
	''' replace the lookup.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal AddressId As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		' The key is a new @AddressId Int SqlParameter and the value is the integer passed in; for
		' example, LoadByPrimaryKey(42) sends @AddressId = 42.
		parms.Add(_Address.Parameters.AddressId, AddressId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_AddressLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
    ''' <summary>
    ''' Parameter templates: every property returns a new SqlParameter with the procedure argument's
    ''' name, SQL type and size, so a caller can change direction or value without affecting anyone
    ''' else. The string lengths are 100 for names, company and address lines, 50 for phone, fax,
    ''' city and state, and 10 for the zip code. Protected, so only this class, its nested classes
    ''' and subclasses use it.
    ''' </summary>
    Protected class Parameters 
		
		Public Shared ReadOnly Property AddressId As SqlParameter
			Get
				' Int is a fixed-width type, so the size argument of 0 gives no length here.
				Return New SqlParameter("@AddressId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property FirstName As SqlParameter
			Get
				Return New SqlParameter("@FirstName", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property LastName As SqlParameter
			Get
				Return New SqlParameter("@LastName", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property MiddleName As SqlParameter
			Get
				Return New SqlParameter("@MiddleName", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property PhoneNumber As SqlParameter
			Get
				Return New SqlParameter("@PhoneNumber", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property FaxNumber As SqlParameter
			Get
				Return New SqlParameter("@FaxNumber", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Company As SqlParameter
			Get
				Return New SqlParameter("@Company", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Address1 As SqlParameter
			Get
				Return New SqlParameter("@Address1", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Address2 As SqlParameter
			Get
				Return New SqlParameter("@Address2", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property City As SqlParameter
			Get
				Return New SqlParameter("@City", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property StateProvince As SqlParameter
			Get
				Return New SqlParameter("@StateProvince", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property ZipPostalCode As SqlParameter
			Get
				' ZipPostalCode has the shortest string template at 10 characters.
				Return New SqlParameter("@ZipPostalCode", SqlDbType.NVarChar, 10)
			End Get
		End Property
		
		Public Shared ReadOnly Property CountryId As SqlParameter
			Get
				Return New SqlParameter("@CountryId", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
    ''' <summary>
    ''' Column-name constants used as keys for every base getter and setter, for SourceColumn
    ''' bindings and for query parameters. Each value equals the matching PropertyNames value, so
    ''' both lookup tables map each of the 13 names to itself.
    ''' </summary>
    Public Class ColumnNames
		
        Public Const AddressId As String = "AddressId"
        Public Const FirstName As String = "FirstName"
        Public Const LastName As String = "LastName"
        Public Const MiddleName As String = "MiddleName"
        Public Const PhoneNumber As String = "PhoneNumber"
        Public Const FaxNumber As String = "FaxNumber"
        Public Const Company As String = "Company"
        Public Const Address1 As String = "Address1"
        Public Const Address2 As String = "Address2"
        Public Const City As String = "City"
        Public Const StateProvince As String = "StateProvince"
        Public Const ZipPostalCode As String = "ZipPostalCode"
        Public Const CountryId As String = "CountryId"

		''' <summary>
		''' Builds the shared table on the first call while holding a lock on the ColumnNames type,
		''' then looks the name up. Hashtable string keys are case-sensitive, and a missing key
		''' returns Nothing, which CStr passes through as Nothing; for example, "addressid" yields
		''' Nothing, while "AddressId" yields "AddressId".
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The check and the fill happen under the same lock, so a second thread waits until
			' the table is complete. The lookup after End SyncLock only reads the table.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				ht = new Hashtable
				
				ht(AddressId) = _Address.PropertyNames.AddressId
				ht(FirstName) = _Address.PropertyNames.FirstName
				ht(LastName) = _Address.PropertyNames.LastName
				ht(MiddleName) = _Address.PropertyNames.MiddleName
				ht(PhoneNumber) = _Address.PropertyNames.PhoneNumber
				ht(FaxNumber) = _Address.PropertyNames.FaxNumber
				ht(Company) = _Address.PropertyNames.Company
				ht(Address1) = _Address.PropertyNames.Address1
				ht(Address2) = _Address.PropertyNames.Address2
				ht(City) = _Address.PropertyNames.City
				ht(StateProvince) = _Address.PropertyNames.StateProvince
				ht(ZipPostalCode) = _Address.PropertyNames.ZipPostalCode
				ht(CountryId) = _Address.PropertyNames.CountryId

			End If
			End SyncLock
			
			Return CStr(ht(columnName))

		End Function
		
		''' <summary>
		''' Shared by all instances and threads; Nothing until the first ToPropertyName call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
    Public Class PropertyNames
		
        Public Const AddressId As String = "AddressId"
        Public Const FirstName As String = "FirstName"
        Public Const LastName As String = "LastName"
        Public Const MiddleName As String = "MiddleName"
        Public Const PhoneNumber As String = "PhoneNumber"
        Public Const FaxNumber As String = "FaxNumber"
        Public Const Company As String = "Company"
        Public Const Address1 As String = "Address1"
        Public Const Address2 As String = "Address2"
        Public Const City As String = "City"
        Public Const StateProvince As String = "StateProvince"
        Public Const ZipPostalCode As String = "ZipPostalCode"
        Public Const CountryId As String = "CountryId"

		''' <summary>
		''' Reverse of ToPropertyName, with the same lazy locked build and the same Nothing result
		''' for an unknown or differently cased name.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable
				
				ht(AddressId) = _Address.ColumnNames.AddressId
				ht(FirstName) = _Address.ColumnNames.FirstName
				ht(LastName) = _Address.ColumnNames.LastName
				ht(MiddleName) = _Address.ColumnNames.MiddleName
				ht(PhoneNumber) = _Address.ColumnNames.PhoneNumber
				ht(FaxNumber) = _Address.ColumnNames.FaxNumber
				ht(Company) = _Address.ColumnNames.Company
				ht(Address1) = _Address.ColumnNames.Address1
				ht(Address2) = _Address.ColumnNames.Address2
				ht(City) = _Address.ColumnNames.City
				ht(StateProvince) = _Address.ColumnNames.StateProvince
				ht(ZipPostalCode) = _Address.ColumnNames.ZipPostalCode
				ht(CountryId) = _Address.ColumnNames.CountryId

			End If
			End SyncLock
			
			Return CStr(ht(propertyName))

		End Function
		
		''' <summary>
		''' A separate shared table from the one in ColumnNames, built on the first ToColumnName
		''' call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the string-form properties below: each property name with the "s_" prefix.
    ''' </summary>
    Public Class StringPropertyNames
		
        Public Const AddressId As String = "s_AddressId"
        Public Const FirstName As String = "s_FirstName"
        Public Const LastName As String = "s_LastName"
        Public Const MiddleName As String = "s_MiddleName"
        Public Const PhoneNumber As String = "s_PhoneNumber"
        Public Const FaxNumber As String = "s_FaxNumber"
        Public Const Company As String = "s_Company"
        Public Const Address1 As String = "s_Address1"
        Public Const Address2 As String = "s_Address2"
        Public Const City As String = "s_City"
        Public Const StateProvince As String = "s_StateProvince"
        Public Const ZipPostalCode As String = "s_ZipPostalCode"
        Public Const CountryId As String = "s_CountryId"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed properties read and write the column named by ColumnNames through the base integer
		''' and string accessors. They are Overridable, and the s_ setters assign through them, so
		''' an override also runs on string-form writes.
		''' </summary>
		Public Overridable Property AddressId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.AddressId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.AddressId, Value)
			End Set
		End Property

		''' <summary>
		''' String columns use the base GetString and SetString with the same column-name key.
		''' </summary>
		Public Overridable Property FirstName As String
			Get
				Return MyBase.GetString(ColumnNames.FirstName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FirstName, Value)
			End Set
		End Property

		Public Overridable Property LastName As String
			Get
				Return MyBase.GetString(ColumnNames.LastName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.LastName, Value)
			End Set
		End Property

		Public Overridable Property MiddleName As String
			Get
				Return MyBase.GetString(ColumnNames.MiddleName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.MiddleName, Value)
			End Set
		End Property

		Public Overridable Property PhoneNumber As String
			Get
				Return MyBase.GetString(ColumnNames.PhoneNumber)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.PhoneNumber, Value)
			End Set
		End Property

		Public Overridable Property FaxNumber As String
			Get
				Return MyBase.GetString(ColumnNames.FaxNumber)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FaxNumber, Value)
			End Set
		End Property

		Public Overridable Property Company As String
			Get
				Return MyBase.GetString(ColumnNames.Company)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Company, Value)
			End Set
		End Property

		Public Overridable Property Address1 As String
			Get
				Return MyBase.GetString(ColumnNames.Address1)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Address1, Value)
			End Set
		End Property

		Public Overridable Property Address2 As String
			Get
				Return MyBase.GetString(ColumnNames.Address2)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Address2, Value)
			End Set
		End Property

		Public Overridable Property City As String
			Get
				Return MyBase.GetString(ColumnNames.City)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.City, Value)
			End Set
		End Property

		Public Overridable Property StateProvince As String
			Get
				Return MyBase.GetString(ColumnNames.StateProvince)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.StateProvince, Value)
			End Set
		End Property

		Public Overridable Property ZipPostalCode As String
			Get
				Return MyBase.GetString(ColumnNames.ZipPostalCode)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.ZipPostalCode, Value)
			End Set
		End Property

		Public Overridable Property CountryId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CountryId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.CountryId, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 


		''' <summary>
		''' String view of the integer key. A null column reads as String.Empty; any other value
		''' reads through GetIntegerAsString. Writing "" makes the column null. Other text is
		''' converted by SetIntegerAsString, and that result is then assigned through the typed
		''' AddressId property; for example, s_AddressId = "15" ends in the AddressId setter with
		''' the converted value.
		''' </summary>
		Public Overridable Property s_AddressId As String
			Get
				If Me.IsColumnNull(ColumnNames.AddressId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.AddressId)
				End If
			End Get
			Set(ByVal Value As String)
				' VB's = operator treats Nothing as equal to String.Empty, so assigning Nothing
				' also makes the column null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AddressId)
				Else
					Me.AddressId = MyBase.SetIntegerAsString(ColumnNames.AddressId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For string columns, the s_ setter cannot store an empty string: "" or Nothing becomes a
		''' null column. Other text passes through SetStringAsString and then the typed FirstName
		''' setter. The remaining string columns repeat this exactly.
		''' </summary>
		Public Overridable Property s_FirstName As String
			Get
				If Me.IsColumnNull(ColumnNames.FirstName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FirstName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FirstName)
				Else
					Me.FirstName = MyBase.SetStringAsString(ColumnNames.FirstName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_LastName As String
			Get
				If Me.IsColumnNull(ColumnNames.LastName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.LastName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.LastName)
				Else
					Me.LastName = MyBase.SetStringAsString(ColumnNames.LastName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MiddleName As String
			Get
				If Me.IsColumnNull(ColumnNames.MiddleName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MiddleName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MiddleName)
				Else
					Me.MiddleName = MyBase.SetStringAsString(ColumnNames.MiddleName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_PhoneNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.PhoneNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.PhoneNumber)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.PhoneNumber)
				Else
					Me.PhoneNumber = MyBase.SetStringAsString(ColumnNames.PhoneNumber, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_FaxNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.FaxNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FaxNumber)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FaxNumber)
				Else
					Me.FaxNumber = MyBase.SetStringAsString(ColumnNames.FaxNumber, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Company As String
			Get
				If Me.IsColumnNull(ColumnNames.Company) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Company)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Company)
				Else
					Me.Company = MyBase.SetStringAsString(ColumnNames.Company, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Address1 As String
			Get
				If Me.IsColumnNull(ColumnNames.Address1) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Address1)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Address1)
				Else
					Me.Address1 = MyBase.SetStringAsString(ColumnNames.Address1, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Address2 As String
			Get
				If Me.IsColumnNull(ColumnNames.Address2) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Address2)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Address2)
				Else
					Me.Address2 = MyBase.SetStringAsString(ColumnNames.Address2, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_City As String
			Get
				If Me.IsColumnNull(ColumnNames.City) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.City)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.City)
				Else
					Me.City = MyBase.SetStringAsString(ColumnNames.City, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_StateProvince As String
			Get
				If Me.IsColumnNull(ColumnNames.StateProvince) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.StateProvince)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.StateProvince)
				Else
					Me.StateProvince = MyBase.SetStringAsString(ColumnNames.StateProvince, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ZipPostalCode As String
			Get
				If Me.IsColumnNull(ColumnNames.ZipPostalCode) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ZipPostalCode)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ZipPostalCode)
				Else
					Me.ZipPostalCode = MyBase.SetStringAsString(ColumnNames.ZipPostalCode, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same integer handling as s_AddressId: "" or Nothing gives null, and other text is
		''' converted by SetIntegerAsString and then stored through the CountryId setter.
		''' </summary>
		Public Overridable Property s_CountryId As String
			Get
				If Me.IsColumnNull(ColumnNames.CountryId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CountryId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CountryId)
				Else
					Me.CountryId = MyBase.SetIntegerAsString(ColumnNames.CountryId, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Created on first read and kept until FlushData clears it; every read in between returns the
    ''' same builder, and so the same cached conditions.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
           If _whereClause Is Nothing Then
               _whereClause = New WhereClause(Me)
           End If
           Return _whereClause
        End Get
    End Property
	
	#End Region	
	
	#Region "Aggregate Clause"
	''' <summary>
	''' Lazy like Where, with its own cache, and cleared by FlushData as well.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If

			Return _aggregateClause
		End Get
	End Property
	
	#End Region	

	''' <summary>
	''' Builds the insert procedure command with all 13 column parameters bound to the row's current
	''' values. AddressId is then switched to Output, so the procedure hands back the key through it
	''' instead of receiving it as an ordinary input.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AddressInsert]" 
    
		CreateParameters(cmd)
		
		' Parameters.AddressId creates a new object here only to read its name, "@AddressId". The
		' object actually changed is the one CreateParameters added, so this line must come after
		' that call.
		cmd.Parameters(Parameters.AddressId.ParameterName).Direction = ParameterDirection.Output

		Return cmd

	End Function
	
	''' <summary>
	''' Same 13 bound parameters as the insert, but all keep the default Input direction, so
	''' AddressId is sent to the update procedure as an input.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
    	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AddressUpdate]" 

		CreateParameters(cmd) 
	
		Return cmd
		
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_AddressDelete]" 

		Dim p As SqlParameter 
		p = cmd.Parameters.Add(Parameters.AddressId) 
		p.SourceColumn = ColumnNames.AddressId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	
	
	''' <summary>
	''' Adds one parameter per column in column order. Each takes its name, type and size from
	''' Parameters, its SourceColumn from ColumnNames, and the Current row version, so values come
	''' from each row's current data when the command runs against it. A new column must appear here
	''' and in Parameters, ColumnNames, PropertyNames, both lookup tables and the property regions.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		' Parameters.Add returns the parameter it was given, so p is the object now held by cmd
		' and the binding settings apply to it.
		p = cmd.Parameters.Add(Parameters.AddressId)
		p.SourceColumn = ColumnNames.AddressId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FirstName)
		p.SourceColumn = ColumnNames.FirstName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LastName)
		p.SourceColumn = ColumnNames.LastName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MiddleName)
		p.SourceColumn = ColumnNames.MiddleName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PhoneNumber)
		p.SourceColumn = ColumnNames.PhoneNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FaxNumber)
		p.SourceColumn = ColumnNames.FaxNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Company)
		p.SourceColumn = ColumnNames.Company
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Address1)
		p.SourceColumn = ColumnNames.Address1
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Address2)
		p.SourceColumn = ColumnNames.Address2
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.City)
		p.SourceColumn = ColumnNames.City
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.StateProvince)
		p.SourceColumn = ColumnNames.StateProvince
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ZipPostalCode)
		p.SourceColumn = ColumnNames.ZipPostalCode
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CountryId)
		p.SourceColumn = ColumnNames.CountryId
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	''' <summary>
	''' The lazily created builders behind Where and Aggregate; each is Nothing until its first read
	''' and again after FlushData.
	''' </summary>
	Private _whereClause As WhereClause = nothing
	Private _aggregateClause As AggregateClause = nothing
End Class
End Namespace
