' Maps the rows of a database table named Client onto a dOOdads SqlClientEntity, giving typed and
' string-typed access to its 33 columns. Rows are loaded through stored procedures whose names are
' built from SchemaStoredProcedure. On save, the base class takes the insert, update and delete
' commands built here, and CreateParameters binds their parameters to row columns using the names
' in Parameters and ColumnNames. Query conditions and aggregates are built through the Where and
' Aggregate clause objects, which register parameter objects with the entity's Query and cache
' them per column until reset or until FlushData discards the clause objects. ColumnNames and
' PropertyNames translate between database column spellings and property names.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so only a derived class can be instantiated. All column access goes
''' through the base class helpers keyed by the database column names in ColumnNames, never by
''' property name.
''' </summary>
Public MustInherit Class _Client
	Inherits SqlClientEntity

		''' <summary>
		''' QuerySource and MappingName are both set to "Client". GetMaxClientId queries that same
		''' table name directly, so the dynamic queries and the scalar query read the same table.
		''' </summary>
		Public Sub New() 
			Me.QuerySource = "Client"
			Me.MappingName = "Client"
		End Sub

	''' <summary>
	''' Adds no default column values of its own. A new row's columns stay as the base class leaves
	''' them, so any defaults must be set by a derived class or by the database.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()

	End Sub
	
	''' <summary>
	''' The cached Where and Aggregate clause objects are dropped before the base flush. The next
	''' read of Where or Aggregate then builds a fresh clause with empty per-column caches, instead
	''' of returning parameter objects cached before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	' <summary>
	' Loads all of the records in the database, and sets the currentRow to the first row
	' </summary>
	Public Function LoadAll() As Boolean
	
		' The load-all procedure is called with no arguments, so nothing is passed for LoadFromSql
		' to bind.
		Dim params As ListDictionary = Nothing
		
    	' The schema prefix and the procedure name end up inside a single pair of square brackets.
    	' The Boolean result is passed straight through from LoadFromSql.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientLoadAll]", params, CommandType.StoredProcedure)

	End Function

	' <summary>
	' Loads a single row of data from the database based on the PrimaryKey(s).
	' </summary>
	' <returns>Returns true on success, false on failure or no row found.</returns>
	Public overridable Function LoadByPrimaryKey(ByVal ClientId As Integer) As Boolean

		' The dictionary key is a freshly made @ClientId Int SqlParameter from the Parameters
		' class, and its value is the id to look up. This is the only argument the load-by-key
		' procedure receives.
		Dim params As ListDictionary = New ListDictionary()
		params.Add(_Client.Parameters.ClientId, ClientId)

		
		' The procedure name is built the same way as in LoadAll, with the prefix and name inside
		' one bracket pair.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

#Region "Where Clause"
    ''' <summary>
    ''' One WhereClause exists per entity and is reached through Where. Each named property returns
    ''' a cached WhereParameter for its column. The parameter is created and registered with the
    ''' entity's Query on first read. Later reads return the same object, so repeated reads never
    ''' add a second condition on that column.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Unlike WhereClause's own properties, every read here creates and registers a new
		''' WhereParameter. For example, reading TearOff.ClCity twice adds two separate conditions
		''' on clCity. This is the way to put more than one condition on a single column.
		''' </summary>
		Public class TearOffWhereParameter

	
			''' <summary>
			''' The tear-off keeps only this back-reference. It reaches the entity through the
			''' clause's private _entity field, which a nested class may read in Visual Basic.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Each tear-off property follows one pattern. It passes the database column name from
			''' ColumnNames and a new SqlParameter from Parameters, with the Equal operand as the
			''' starting operator. It then registers the result at once, so the condition is part of
			''' the query even if the caller ignores the returned object.
			''' </summary>
			Public ReadOnly Property ClientId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClName() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClName, Parameters.ClName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			''' <summary>
			''' This condition uses a Bit parameter. The column's typed property, ClSendTextAlerts,
			''' is exposed as a String rather than a Boolean.
			''' </summary>
			Public ReadOnly Property ClSendTextAlerts() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClSendTextAlerts, Parameters.ClSendTextAlerts, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClAddress() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClAddress, Parameters.ClAddress, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClCity() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClCity, Parameters.ClCity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClState() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClState, Parameters.ClState, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClZip() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClZip, Parameters.ClZip, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClPhone() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClPhone, Parameters.ClPhone, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClFax() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClFax, Parameters.ClFax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClEmail() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClEmail, Parameters.ClEmail, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property SameAsClient() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.SameAsClient, Parameters.SameAsClient, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoName() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoName, Parameters.CoName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoAddress() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoAddress, Parameters.CoAddress, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoCity() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoCity, Parameters.CoCity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoState() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoState, Parameters.CoState, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoZip() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoZip, Parameters.CoZip, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoPhone() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoPhone, Parameters.CoPhone, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoFax() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoFax, Parameters.CoFax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoEmail() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoEmail, Parameters.CoEmail, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			''' <summary>
			''' The condition's parameter is VarChar(25), non-Unicode, unlike most text columns
			''' here, which use NVarChar.
			''' </summary>
			Public ReadOnly Property QBId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.QBId, Parameters.QBId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property QBOId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.QBOId, Parameters.QBOId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClMobile() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClMobile, Parameters.ClMobile, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoMobile() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoMobile, Parameters.CoMobile, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			''' <summary>
			''' The condition's parameter is SmallInt, matching the Short typed property
			''' CoCountryCodeId.
			''' </summary>
			Public ReadOnly Property CoCountryCodeId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoCountryCodeId, Parameters.CoCountryCodeId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClCountryCodeId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClCountryCodeId, Parameters.ClCountryCodeId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			''' <summary>
			''' The condition uses the NVarChar(4000) parameter, the widest text parameter in this
			''' class.
			''' </summary>
			Public ReadOnly Property ClNotes() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClNotes, Parameters.ClNotes, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClCountry() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClCountry, Parameters.ClCountry, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoCountry() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoCountry, Parameters.CoCountry, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClContactPerson() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClContactPerson, Parameters.ClContactPerson, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CoContactPerson() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CoContactPerson, Parameters.CoContactPerson, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClShipToID() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClShipToID, Parameters.ClShipToID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property ClCategory() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.ClCategory, Parameters.ClCategory, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property

			Public ReadOnly Property CrmClientId() As WhereParameter
				Get
					Dim wp As WhereParameter = New WhereParameter(ColumnNames.CrmClientId, Parameters.CrmClientId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(wp)
					Return wp
				End Get
			End Property


			''' <summary>
			''' Set only by the constructor. Every tear-off property depends on it to reach the
			''' owning entity's Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Created on first read and reused afterwards. Since it holds only the back-reference to
		''' this clause, one instance serves every column property.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' Lazy cache pattern used by every column property below. The first read goes through
		''' TearOff, which creates and registers the parameter, and stores the result. For example,
		''' reading Where.ClientId three times registers one condition, not three. After
		''' WhereClauseReset clears the field, the next read registers a new one.
		''' </summary>
		Public ReadOnly Property ClientId() As WhereParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
			End Get
		End Property

		''' <summary>
		''' Same caching as ClientId. The registered condition targets the "clName" column spelling.
		''' </summary>
		Public ReadOnly Property ClName() As WhereParameter 
			Get
				If _ClName_W Is Nothing Then
					_ClName_W = TearOff.ClName
				End If
				Return _ClName_W
			End Get
		End Property

		Public ReadOnly Property ClSendTextAlerts() As WhereParameter 
			Get
				If _ClSendTextAlerts_W Is Nothing Then
					_ClSendTextAlerts_W = TearOff.ClSendTextAlerts
				End If
				Return _ClSendTextAlerts_W
			End Get
		End Property

		Public ReadOnly Property ClAddress() As WhereParameter 
			Get
				If _ClAddress_W Is Nothing Then
					_ClAddress_W = TearOff.ClAddress
				End If
				Return _ClAddress_W
			End Get
		End Property

		Public ReadOnly Property ClCity() As WhereParameter 
			Get
				If _ClCity_W Is Nothing Then
					_ClCity_W = TearOff.ClCity
				End If
				Return _ClCity_W
			End Get
		End Property

		Public ReadOnly Property ClState() As WhereParameter 
			Get
				If _ClState_W Is Nothing Then
					_ClState_W = TearOff.ClState
				End If
				Return _ClState_W
			End Get
		End Property

		Public ReadOnly Property ClZip() As WhereParameter 
			Get
				If _ClZip_W Is Nothing Then
					_ClZip_W = TearOff.ClZip
				End If
				Return _ClZip_W
			End Get
		End Property

		Public ReadOnly Property ClPhone() As WhereParameter 
			Get
				If _ClPhone_W Is Nothing Then
					_ClPhone_W = TearOff.ClPhone
				End If
				Return _ClPhone_W
			End Get
		End Property

		Public ReadOnly Property ClFax() As WhereParameter 
			Get
				If _ClFax_W Is Nothing Then
					_ClFax_W = TearOff.ClFax
				End If
				Return _ClFax_W
			End Get
		End Property

		Public ReadOnly Property ClEmail() As WhereParameter 
			Get
				If _ClEmail_W Is Nothing Then
					_ClEmail_W = TearOff.ClEmail
				End If
				Return _ClEmail_W
			End Get
		End Property

		''' <summary>
		''' SameAsClient is a Boolean column. The cached parameter carries a Bit SqlParameter.
		''' </summary>
		Public ReadOnly Property SameAsClient() As WhereParameter 
			Get
				If _SameAsClient_W Is Nothing Then
					_SameAsClient_W = TearOff.SameAsClient
				End If
				Return _SameAsClient_W
			End Get
		End Property

		Public ReadOnly Property CoName() As WhereParameter 
			Get
				If _CoName_W Is Nothing Then
					_CoName_W = TearOff.CoName
				End If
				Return _CoName_W
			End Get
		End Property

		Public ReadOnly Property CoAddress() As WhereParameter 
			Get
				If _CoAddress_W Is Nothing Then
					_CoAddress_W = TearOff.CoAddress
				End If
				Return _CoAddress_W
			End Get
		End Property

		Public ReadOnly Property CoCity() As WhereParameter 
			Get
				If _CoCity_W Is Nothing Then
					_CoCity_W = TearOff.CoCity
				End If
				Return _CoCity_W
			End Get
		End Property

		Public ReadOnly Property CoState() As WhereParameter 
			Get
				If _CoState_W Is Nothing Then
					_CoState_W = TearOff.CoState
				End If
				Return _CoState_W
			End Get
		End Property

		Public ReadOnly Property CoZip() As WhereParameter 
			Get
				If _CoZip_W Is Nothing Then
					_CoZip_W = TearOff.CoZip
				End If
				Return _CoZip_W
			End Get
		End Property

		Public ReadOnly Property CoPhone() As WhereParameter 
			Get
				If _CoPhone_W Is Nothing Then
					_CoPhone_W = TearOff.CoPhone
				End If
				Return _CoPhone_W
			End Get
		End Property

		Public ReadOnly Property CoFax() As WhereParameter 
			Get
				If _CoFax_W Is Nothing Then
					_CoFax_W = TearOff.CoFax
				End If
				Return _CoFax_W
			End Get
		End Property

		Public ReadOnly Property CoEmail() As WhereParameter 
			Get
				If _CoEmail_W Is Nothing Then
					_CoEmail_W = TearOff.CoEmail
				End If
				Return _CoEmail_W
			End Get
		End Property

		''' <summary>
		''' The cached parameter uses the VarChar(25) template, so the value compared is non-Unicode
		''' text.
		''' </summary>
		Public ReadOnly Property QBId() As WhereParameter 
			Get
				If _QBId_W Is Nothing Then
					_QBId_W = TearOff.QBId
				End If
				Return _QBId_W
			End Get
		End Property

		Public ReadOnly Property QBOId() As WhereParameter 
			Get
				If _QBOId_W Is Nothing Then
					_QBOId_W = TearOff.QBOId
				End If
				Return _QBOId_W
			End Get
		End Property

		Public ReadOnly Property ClMobile() As WhereParameter 
			Get
				If _ClMobile_W Is Nothing Then
					_ClMobile_W = TearOff.ClMobile
				End If
				Return _ClMobile_W
			End Get
		End Property

		Public ReadOnly Property CoMobile() As WhereParameter 
			Get
				If _CoMobile_W Is Nothing Then
					_CoMobile_W = TearOff.CoMobile
				End If
				Return _CoMobile_W
			End Get
		End Property

		Public ReadOnly Property CoCountryCodeId() As WhereParameter 
			Get
				If _CoCountryCodeId_W Is Nothing Then
					_CoCountryCodeId_W = TearOff.CoCountryCodeId
				End If
				Return _CoCountryCodeId_W
			End Get
		End Property

		Public ReadOnly Property ClCountryCodeId() As WhereParameter 
			Get
				If _ClCountryCodeId_W Is Nothing Then
					_ClCountryCodeId_W = TearOff.ClCountryCodeId
				End If
				Return _ClCountryCodeId_W
			End Get
		End Property

		Public ReadOnly Property ClNotes() As WhereParameter 
			Get
				If _ClNotes_W Is Nothing Then
					_ClNotes_W = TearOff.ClNotes
				End If
				Return _ClNotes_W
			End Get
		End Property

		Public ReadOnly Property ClCountry() As WhereParameter 
			Get
				If _ClCountry_W Is Nothing Then
					_ClCountry_W = TearOff.ClCountry
				End If
				Return _ClCountry_W
			End Get
		End Property

		Public ReadOnly Property CoCountry() As WhereParameter 
			Get
				If _CoCountry_W Is Nothing Then
					_CoCountry_W = TearOff.CoCountry
				End If
				Return _CoCountry_W
			End Get
		End Property

		Public ReadOnly Property ClContactPerson() As WhereParameter 
			Get
				If _ClContactPerson_W Is Nothing Then
					_ClContactPerson_W = TearOff.ClContactPerson
				End If
				Return _ClContactPerson_W
			End Get
		End Property

		Public ReadOnly Property CoContactPerson() As WhereParameter 
			Get
				If _CoContactPerson_W Is Nothing Then
					_CoContactPerson_W = TearOff.CoContactPerson
				End If
				Return _CoContactPerson_W
			End Get
		End Property

		Public ReadOnly Property ClShipToID() As WhereParameter 
			Get
				If _ClShipToID_W Is Nothing Then
					_ClShipToID_W = TearOff.ClShipToID
				End If
				Return _ClShipToID_W
			End Get
		End Property

		Public ReadOnly Property ClCategory() As WhereParameter 
			Get
				If _ClCategory_W Is Nothing Then
					_ClCategory_W = TearOff.ClCategory
				End If
				Return _ClCategory_W
			End Get
		End Property

		Public ReadOnly Property CrmClientId() As WhereParameter 
			Get
				If _CrmClientId_W Is Nothing Then
					_CrmClientId_W = TearOff.CrmClientId
				End If
				Return _CrmClientId_W
			End Get
		End Property

			''' <summary>
			''' One cache field per column, 33 in all, matching the properties above. Nothing means
			''' the column has not been requested since construction or the last reset.
			''' </summary>
			Private _ClientId_W As WhereParameter = Nothing
			Private _ClName_W As WhereParameter = Nothing
			Private _ClSendTextAlerts_W As WhereParameter = Nothing
			Private _ClAddress_W As WhereParameter = Nothing
			Private _ClCity_W As WhereParameter = Nothing
			Private _ClState_W As WhereParameter = Nothing
			Private _ClZip_W As WhereParameter = Nothing
			Private _ClPhone_W As WhereParameter = Nothing
			Private _ClFax_W As WhereParameter = Nothing
			Private _ClEmail_W As WhereParameter = Nothing
			Private _SameAsClient_W As WhereParameter = Nothing
			Private _CoName_W As WhereParameter = Nothing
			Private _CoAddress_W As WhereParameter = Nothing
			Private _CoCity_W As WhereParameter = Nothing
			Private _CoState_W As WhereParameter = Nothing
			Private _CoZip_W As WhereParameter = Nothing
			Private _CoPhone_W As WhereParameter = Nothing
			Private _CoFax_W As WhereParameter = Nothing
			Private _CoEmail_W As WhereParameter = Nothing
			Private _QBId_W As WhereParameter = Nothing
			Private _QBOId_W As WhereParameter = Nothing
			Private _ClMobile_W As WhereParameter = Nothing
			Private _CoMobile_W As WhereParameter = Nothing
			Private _CoCountryCodeId_W As WhereParameter = Nothing
			Private _ClCountryCodeId_W As WhereParameter = Nothing
			Private _ClNotes_W As WhereParameter = Nothing
			Private _ClCountry_W As WhereParameter = Nothing
			Private _CoCountry_W As WhereParameter = Nothing
			Private _ClContactPerson_W As WhereParameter = Nothing
			Private _CoContactPerson_W As WhereParameter = Nothing
			Private _ClShipToID_W As WhereParameter = Nothing
			Private _ClCategory_W As WhereParameter = Nothing
			Private _CrmClientId_W As WhereParameter = Nothing

			''' <summary>
			''' The per-column caches and the query's registered where parameters are cleared
			''' together. Clearing only the caches would leave the earlier conditions in the query.
			''' Flushing only the query would let the named properties keep returning objects that
			''' were flushed out.
			''' </summary>
			Public Sub WhereClauseReset()

			_ClientId_W = Nothing
			_ClName_W = Nothing
			_ClSendTextAlerts_W = Nothing
			_ClAddress_W = Nothing
			_ClCity_W = Nothing
			_ClState_W = Nothing
			_ClZip_W = Nothing
			_ClPhone_W = Nothing
			_ClFax_W = Nothing
			_ClEmail_W = Nothing
			_SameAsClient_W = Nothing
			_CoName_W = Nothing
			_CoAddress_W = Nothing
			_CoCity_W = Nothing
			_CoState_W = Nothing
			_CoZip_W = Nothing
			_CoPhone_W = Nothing
			_CoFax_W = Nothing
			_CoEmail_W = Nothing
			_QBId_W = Nothing
			_QBOId_W = Nothing
			_ClMobile_W = Nothing
			_CoMobile_W = Nothing
			_CoCountryCodeId_W = Nothing
			_ClCountryCodeId_W = Nothing
			_ClNotes_W = Nothing
			_ClCountry_W = Nothing
			_CoCountry_W = Nothing
			_ClContactPerson_W = Nothing
			_CoContactPerson_W = Nothing
			_ClShipToID_W = Nothing
			_ClCategory_W = Nothing
			_CrmClientId_W = Nothing
				' Runs after every cache field is cleared. The entity's where parameters are then
				' emptied as well, so the next property read starts a new condition.
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		''' <summary>
		''' The entity passed in is the owner whose Query receives every parameter registered
		''' through this clause and its tear-off.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
	
		''' <summary>
		''' _entity is fixed at construction. _tearOff stays Nothing until the TearOff property is
		''' first read.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter = nothing
    End Class	

	''' <summary>
	''' Builds the WhereClause on first read, passing this entity as its owner. The same clause is
	''' returned until FlushData sets the field back to Nothing.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
	
			Return _whereClause
		End get
	End Property
	
	''' <summary>
	''' Backing field for Where. FlushData clears it.
	''' </summary>
	Private _whereClause as WhereClause = nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause, but builds AggregateParameter objects and registers them through
    ''' AddAggregateParameter. Named properties cache one parameter per column, while the tear-off
    ''' creates a new one on every read. No operator is passed when these parameters are created,
    ''' unlike the Equal operand used for where conditions.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
	''' <summary>
	''' Each read of a property here constructs and registers a fresh AggregateParameter. Reading
	''' the same column twice therefore adds two aggregate entries for it.
	''' </summary>
	Public class TearOffAggregateParameter

		''' <summary>
		''' Keeps the owning aggregate clause, from which every property reaches the entity's Query
		''' through the clause's private _entity field.
		''' </summary>
		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub
	
		Public ReadOnly Property ClientId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClName() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClName, Parameters.ClName)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClSendTextAlerts() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClSendTextAlerts, Parameters.ClSendTextAlerts)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClAddress() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClAddress, Parameters.ClAddress)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClCity() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClCity, Parameters.ClCity)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClState() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClState, Parameters.ClState)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClZip() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClZip, Parameters.ClZip)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClPhone() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClPhone, Parameters.ClPhone)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClFax() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClFax, Parameters.ClFax)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClEmail() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClEmail, Parameters.ClEmail)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property SameAsClient() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.SameAsClient, Parameters.SameAsClient)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		''' <summary>
		''' The aggregate targets the "coName" column spelling, with an NVarChar(100) parameter.
		''' </summary>
		Public ReadOnly Property CoName() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoName, Parameters.CoName)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoAddress() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoAddress, Parameters.CoAddress)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoCity() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoCity, Parameters.CoCity)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoState() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoState, Parameters.CoState)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoZip() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoZip, Parameters.CoZip)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoPhone() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoPhone, Parameters.CoPhone)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoFax() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoFax, Parameters.CoFax)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoEmail() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoEmail, Parameters.CoEmail)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property QBId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.QBId, Parameters.QBId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property QBOId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.QBOId, Parameters.QBOId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClMobile() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClMobile, Parameters.ClMobile)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoMobile() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoMobile, Parameters.CoMobile)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoCountryCodeId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoCountryCodeId, Parameters.CoCountryCodeId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClCountryCodeId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClCountryCodeId, Parameters.ClCountryCodeId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClNotes() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClNotes, Parameters.ClNotes)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClCountry() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClCountry, Parameters.ClCountry)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoCountry() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoCountry, Parameters.CoCountry)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClContactPerson() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClContactPerson, Parameters.ClContactPerson)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CoContactPerson() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CoContactPerson, Parameters.CoContactPerson)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClShipToID() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClShipToID, Parameters.ClShipToID)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property ClCategory() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.ClCategory, Parameters.ClCategory)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property

		Public ReadOnly Property CrmClientId() As AggregateParameter
			Get
				Dim ap As AggregateParameter = New AggregateParameter(ColumnNames.CrmClientId, Parameters.CrmClientId)
				Me._clause._entity.Query.AddAggregateParameter(ap)
				Return ap
			End Get
		End Property


		''' <summary>
		''' Assigned once in the constructor and read by every tear-off property.
		''' </summary>
		Private _clause as AggregateClause
	End Class
#End Region	

	''' <summary>
	''' Created lazily, once per AggregateClause, and shared by all the cached column properties
	''' below.
	''' </summary>
	Public ReadOnly Property TearOff() As TearOffAggregateParameter
		Get
			If _tearOff Is Nothing Then
				_tearOff = New TearOffAggregateParameter(Me)
			End If
			Return _tearOff
		End Get
	End Property

	''' <summary>
	''' Caches the first aggregate parameter for the column. Repeated reads of Aggregate.ClientId
	''' return that single registered entry rather than adding more.
	''' </summary>
	Public ReadOnly Property ClientId() As AggregateParameter 
		Get
			If _ClientId_W Is Nothing Then
				_ClientId_W = TearOff.ClientId
			End If
			Return _ClientId_W
		End Get
	End Property

	Public ReadOnly Property ClName() As AggregateParameter 
		Get
			If _ClName_W Is Nothing Then
				_ClName_W = TearOff.ClName
			End If
			Return _ClName_W
		End Get
	End Property

	Public ReadOnly Property ClSendTextAlerts() As AggregateParameter 
		Get
			If _ClSendTextAlerts_W Is Nothing Then
				_ClSendTextAlerts_W = TearOff.ClSendTextAlerts
			End If
			Return _ClSendTextAlerts_W
		End Get
	End Property

	Public ReadOnly Property ClAddress() As AggregateParameter 
		Get
			If _ClAddress_W Is Nothing Then
				_ClAddress_W = TearOff.ClAddress
			End If
			Return _ClAddress_W
		End Get
	End Property

	Public ReadOnly Property ClCity() As AggregateParameter 
		Get
			If _ClCity_W Is Nothing Then
				_ClCity_W = TearOff.ClCity
			End If
			Return _ClCity_W
		End Get
	End Property

	Public ReadOnly Property ClState() As AggregateParameter 
		Get
			If _ClState_W Is Nothing Then
				_ClState_W = TearOff.ClState
			End If
			Return _ClState_W
		End Get
	End Property

	Public ReadOnly Property ClZip() As AggregateParameter 
		Get
			If _ClZip_W Is Nothing Then
				_ClZip_W = TearOff.ClZip
			End If
			Return _ClZip_W
		End Get
	End Property

	Public ReadOnly Property ClPhone() As AggregateParameter 
		Get
			If _ClPhone_W Is Nothing Then
				_ClPhone_W = TearOff.ClPhone
			End If
			Return _ClPhone_W
		End Get
	End Property

	Public ReadOnly Property ClFax() As AggregateParameter 
		Get
			If _ClFax_W Is Nothing Then
				_ClFax_W = TearOff.ClFax
			End If
			Return _ClFax_W
		End Get
	End Property

	Public ReadOnly Property ClEmail() As AggregateParameter 
		Get
			If _ClEmail_W Is Nothing Then
				_ClEmail_W = TearOff.ClEmail
			End If
			Return _ClEmail_W
		End Get
	End Property

	''' <summary>
	''' Cached aggregate parameter for the Boolean SameAsClient column.
	''' </summary>
	Public ReadOnly Property SameAsClient() As AggregateParameter 
		Get
			If _SameAsClient_W Is Nothing Then
				_SameAsClient_W = TearOff.SameAsClient
			End If
			Return _SameAsClient_W
		End Get
	End Property

	Public ReadOnly Property CoName() As AggregateParameter 
		Get
			If _CoName_W Is Nothing Then
				_CoName_W = TearOff.CoName
			End If
			Return _CoName_W
		End Get
	End Property

	Public ReadOnly Property CoAddress() As AggregateParameter 
		Get
			If _CoAddress_W Is Nothing Then
				_CoAddress_W = TearOff.CoAddress
			End If
			Return _CoAddress_W
		End Get
	End Property

	Public ReadOnly Property CoCity() As AggregateParameter 
		Get
			If _CoCity_W Is Nothing Then
				_CoCity_W = TearOff.CoCity
			End If
			Return _CoCity_W
		End Get
	End Property

	Public ReadOnly Property CoState() As AggregateParameter 
		Get
			If _CoState_W Is Nothing Then
				_CoState_W = TearOff.CoState
			End If
			Return _CoState_W
		End Get
	End Property

	Public ReadOnly Property CoZip() As AggregateParameter 
		Get
			If _CoZip_W Is Nothing Then
				_CoZip_W = TearOff.CoZip
			End If
			Return _CoZip_W
		End Get
	End Property

	Public ReadOnly Property CoPhone() As AggregateParameter 
		Get
			If _CoPhone_W Is Nothing Then
				_CoPhone_W = TearOff.CoPhone
			End If
			Return _CoPhone_W
		End Get
	End Property

	Public ReadOnly Property CoFax() As AggregateParameter 
		Get
			If _CoFax_W Is Nothing Then
				_CoFax_W = TearOff.CoFax
			End If
			Return _CoFax_W
		End Get
	End Property

	Public ReadOnly Property CoEmail() As AggregateParameter 
		Get
			If _CoEmail_W Is Nothing Then
				_CoEmail_W = TearOff.CoEmail
			End If
			Return _CoEmail_W
		End Get
	End Property

	Public ReadOnly Property QBId() As AggregateParameter 
		Get
			If _QBId_W Is Nothing Then
				_QBId_W = TearOff.QBId
			End If
			Return _QBId_W
		End Get
	End Property

	Public ReadOnly Property QBOId() As AggregateParameter 
		Get
			If _QBOId_W Is Nothing Then
				_QBOId_W = TearOff.QBOId
			End If
			Return _QBOId_W
		End Get
	End Property

	Public ReadOnly Property ClMobile() As AggregateParameter 
		Get
			If _ClMobile_W Is Nothing Then
				_ClMobile_W = TearOff.ClMobile
			End If
			Return _ClMobile_W
		End Get
	End Property

	Public ReadOnly Property CoMobile() As AggregateParameter 
		Get
			If _CoMobile_W Is Nothing Then
				_CoMobile_W = TearOff.CoMobile
			End If
			Return _CoMobile_W
		End Get
	End Property

	Public ReadOnly Property CoCountryCodeId() As AggregateParameter 
		Get
			If _CoCountryCodeId_W Is Nothing Then
				_CoCountryCodeId_W = TearOff.CoCountryCodeId
			End If
			Return _CoCountryCodeId_W
		End Get
	End Property

	Public ReadOnly Property ClCountryCodeId() As AggregateParameter 
		Get
			If _ClCountryCodeId_W Is Nothing Then
				_ClCountryCodeId_W = TearOff.ClCountryCodeId
			End If
			Return _ClCountryCodeId_W
		End Get
	End Property

	Public ReadOnly Property ClNotes() As AggregateParameter 
		Get
			If _ClNotes_W Is Nothing Then
				_ClNotes_W = TearOff.ClNotes
			End If
			Return _ClNotes_W
		End Get
	End Property

	Public ReadOnly Property ClCountry() As AggregateParameter 
		Get
			If _ClCountry_W Is Nothing Then
				_ClCountry_W = TearOff.ClCountry
			End If
			Return _ClCountry_W
		End Get
	End Property

	Public ReadOnly Property CoCountry() As AggregateParameter 
		Get
			If _CoCountry_W Is Nothing Then
				_CoCountry_W = TearOff.CoCountry
			End If
			Return _CoCountry_W
		End Get
	End Property

	Public ReadOnly Property ClContactPerson() As AggregateParameter 
		Get
			If _ClContactPerson_W Is Nothing Then
				_ClContactPerson_W = TearOff.ClContactPerson
			End If
			Return _ClContactPerson_W
		End Get
	End Property

	Public ReadOnly Property CoContactPerson() As AggregateParameter 
		Get
			If _CoContactPerson_W Is Nothing Then
				_CoContactPerson_W = TearOff.CoContactPerson
			End If
			Return _CoContactPerson_W
		End Get
	End Property

	Public ReadOnly Property ClShipToID() As AggregateParameter 
		Get
			If _ClShipToID_W Is Nothing Then
				_ClShipToID_W = TearOff.ClShipToID
			End If
			Return _ClShipToID_W
		End Get
	End Property

	Public ReadOnly Property ClCategory() As AggregateParameter 
		Get
			If _ClCategory_W Is Nothing Then
				_ClCategory_W = TearOff.ClCategory
			End If
			Return _ClCategory_W
		End Get
	End Property

	Public ReadOnly Property CrmClientId() As AggregateParameter 
		Get
			If _CrmClientId_W Is Nothing Then
				_CrmClientId_W = TearOff.CrmClientId
			End If
			Return _CrmClientId_W
		End Get
	End Property


		''' <summary>
		''' Cache fields for the aggregate properties. They reuse the _W suffix of the where cache
		''' fields but hold AggregateParameter objects.
		''' </summary>
		Private _ClientId_W As AggregateParameter = Nothing
		Private _ClName_W As AggregateParameter = Nothing
		Private _ClSendTextAlerts_W As AggregateParameter = Nothing
		Private _ClAddress_W As AggregateParameter = Nothing
		Private _ClCity_W As AggregateParameter = Nothing
		Private _ClState_W As AggregateParameter = Nothing
		Private _ClZip_W As AggregateParameter = Nothing
		Private _ClPhone_W As AggregateParameter = Nothing
		Private _ClFax_W As AggregateParameter = Nothing
		Private _ClEmail_W As AggregateParameter = Nothing
		Private _SameAsClient_W As AggregateParameter = Nothing
		Private _CoName_W As AggregateParameter = Nothing
		Private _CoAddress_W As AggregateParameter = Nothing
		Private _CoCity_W As AggregateParameter = Nothing
		Private _CoState_W As AggregateParameter = Nothing
		Private _CoZip_W As AggregateParameter = Nothing
		Private _CoPhone_W As AggregateParameter = Nothing
		Private _CoFax_W As AggregateParameter = Nothing
		Private _CoEmail_W As AggregateParameter = Nothing
		Private _QBId_W As AggregateParameter = Nothing
		Private _QBOId_W As AggregateParameter = Nothing
		Private _ClMobile_W As AggregateParameter = Nothing
		Private _CoMobile_W As AggregateParameter = Nothing
		Private _CoCountryCodeId_W As AggregateParameter = Nothing
		Private _ClCountryCodeId_W As AggregateParameter = Nothing
		Private _ClNotes_W As AggregateParameter = Nothing
		Private _ClCountry_W As AggregateParameter = Nothing
		Private _CoCountry_W As AggregateParameter = Nothing
		Private _ClContactPerson_W As AggregateParameter = Nothing
		Private _CoContactPerson_W As AggregateParameter = Nothing
		Private _ClShipToID_W As AggregateParameter = Nothing
		Private _ClCategory_W As AggregateParameter = Nothing
		Private _CrmClientId_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears all 33 aggregate caches and then the query's aggregate parameters. After this,
		''' each named property registers a new aggregate on its next read.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientId_W = Nothing
		_ClName_W = Nothing
		_ClSendTextAlerts_W = Nothing
		_ClAddress_W = Nothing
		_ClCity_W = Nothing
		_ClState_W = Nothing
		_ClZip_W = Nothing
		_ClPhone_W = Nothing
		_ClFax_W = Nothing
		_ClEmail_W = Nothing
		_SameAsClient_W = Nothing
		_CoName_W = Nothing
		_CoAddress_W = Nothing
		_CoCity_W = Nothing
		_CoState_W = Nothing
		_CoZip_W = Nothing
		_CoPhone_W = Nothing
		_CoFax_W = Nothing
		_CoEmail_W = Nothing
		_QBId_W = Nothing
		_QBOId_W = Nothing
		_ClMobile_W = Nothing
		_CoMobile_W = Nothing
		_CoCountryCodeId_W = Nothing
		_ClCountryCodeId_W = Nothing
		_ClNotes_W = Nothing
		_ClCountry_W = Nothing
		_CoCountry_W = Nothing
		_ClContactPerson_W = Nothing
		_CoContactPerson_W = Nothing
		_ClShipToID_W = Nothing
		_ClCategory_W = Nothing
		_CrmClientId_W = Nothing
			' Flushing the query here keeps it consistent with the cleared caches. Otherwise
			' aggregates registered earlier would stay in the query while the properties handed
			' out new objects.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' The entity given here is the one whose Query collects every aggregate registered through
		''' this clause.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' _entity is fixed at construction. _tearOff stays Nothing until TearOff is first read.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter = nothing
    End Class	

	''' <summary>
	''' Builds the AggregateClause on first read. The same instance is returned until FlushData
	''' clears the field.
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
	''' Backing field for Aggregate. FlushData resets it to Nothing.
	''' </summary>
	Private _aggregateClause as AggregateClause = nothing
#End Region	

	''' <summary>
	''' The insert command calls the insert procedure with one parameter per column, bound to the
	''' row's current values. ClientId is then switched to an output parameter, so the value the
	''' procedure sets for it can flow back into the row's ClientId column through its SourceColumn
	''' mapping.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientInsert]" 

		CreateParameters(cmd)
		' This must follow CreateParameters, because the lookup by the name "@ClientId" only
		' succeeds once that parameter has been added. A name missing from a
		' SqlParameterCollection makes the indexer throw.
		cmd.Parameters(_Client.Parameters.ClientId.ParameterName).Direction = ParameterDirection.Output
	
		Return cmd
	
	End Function
	
	''' <summary>
	''' Uses the same full parameter set as the insert command. Here ClientId stays an input
	''' parameter, carrying the row's current key value to the update procedure.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientUpdate]" 
				
		CreateParameters(cmd)
				
		Return cmd
	
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientDelete]" 
				
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function
	
	''' <summary>
	''' Adds one parameter per column, in ColumnNames order. Each parameter gets its SourceColumn
	''' set to the database column name and its SourceVersion set to Current, so every row's current
	''' values are copied in when the command runs. Because the command type is StoredProcedure,
	''' SqlClient passes these by name, so each name must match a parameter of the procedure.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter

		' Each read of Parameters.ClientId yields a new SqlParameter. A SqlParameter already held
		' by one command's collection cannot be added to another's, so the insert and update
		' commands each need their own instances.
		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClName)
		p.SourceColumn = ColumnNames.ClName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClSendTextAlerts)
		p.SourceColumn = ColumnNames.ClSendTextAlerts
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClAddress)
		p.SourceColumn = ColumnNames.ClAddress
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClCity)
		p.SourceColumn = ColumnNames.ClCity
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClState)
		p.SourceColumn = ColumnNames.ClState
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClZip)
		p.SourceColumn = ColumnNames.ClZip
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClPhone)
		p.SourceColumn = ColumnNames.ClPhone
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClFax)
		p.SourceColumn = ColumnNames.ClFax
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClEmail)
		p.SourceColumn = ColumnNames.ClEmail
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SameAsClient)
		p.SourceColumn = ColumnNames.SameAsClient
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoName)
		p.SourceColumn = ColumnNames.CoName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoAddress)
		p.SourceColumn = ColumnNames.CoAddress
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoCity)
		p.SourceColumn = ColumnNames.CoCity
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoState)
		p.SourceColumn = ColumnNames.CoState
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoZip)
		p.SourceColumn = ColumnNames.CoZip
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoPhone)
		p.SourceColumn = ColumnNames.CoPhone
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoFax)
		p.SourceColumn = ColumnNames.CoFax
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoEmail)
		p.SourceColumn = ColumnNames.CoEmail
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBId)
		p.SourceColumn = ColumnNames.QBId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.QBOId)
		p.SourceColumn = ColumnNames.QBOId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClMobile)
		p.SourceColumn = ColumnNames.ClMobile
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoMobile)
		p.SourceColumn = ColumnNames.CoMobile
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoCountryCodeId)
		p.SourceColumn = ColumnNames.CoCountryCodeId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClCountryCodeId)
		p.SourceColumn = ColumnNames.ClCountryCodeId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClNotes)
		p.SourceColumn = ColumnNames.ClNotes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClCountry)
		p.SourceColumn = ColumnNames.ClCountry
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoCountry)
		p.SourceColumn = ColumnNames.CoCountry
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClContactPerson)
		p.SourceColumn = ColumnNames.ClContactPerson
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CoContactPerson)
		p.SourceColumn = ColumnNames.CoContactPerson
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClShipToID)
		p.SourceColumn = ColumnNames.ClShipToID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClCategory)
		p.SourceColumn = ColumnNames.ClCategory
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CrmClientId)
		p.SourceColumn = ColumnNames.CrmClientId
		p.SourceVersion = DataRowVersion.Current


	End Sub	

#Region "String Properties"

		''' <summary>
		''' The string form maps a null column to an empty string and an empty string to a null
		''' column. For example, setting "42" stores 42 via SetIntegerAsString and the typed
		''' ClientId property, while setting "" makes the column null, and reading it back then
		''' gives "" rather than "0".
		''' </summary>
		Public Overridable Property s_ClientId As String
	Get
		If Me.IsColumnNull(ColumnNames.ClientId) Then
			Return String.Empty
		Else
			Return Me.GetIntegerAsString(ColumnNames.ClientId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClientId)
		Else
			' The value converted by SetIntegerAsString is written through the typed ClientId
			' property, which stores it with SetInteger.
			Me.ClientId = Me.SetIntegerAsString(ColumnNames.ClientId, value)
		End If
	End Set
    End Property
		''' <summary>
		''' The typed ClSendTextAlerts property is a String. The Boolean converted here is turned to
		''' text with CStr, and the typed setter turns it back with CBool. Tracing "True":
		''' SetBooleanAsString yields True, CStr gives "True", and CBool stores True.
		''' </summary>
		Public Overridable Property s_ClSendTextAlerts As String
	Get
		If Me.IsColumnNull(ColumnNames.ClSendTextAlerts) Then
			Return String.Empty
		Else
			Return Me.GetBooleanAsString(ColumnNames.ClSendTextAlerts)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClSendTextAlerts)
		Else
			Me.ClSendTextAlerts = CStr(Me.SetBooleanAsString(ColumnNames.ClSendTextAlerts, value))
		End If
	End Set
    End Property
		''' <summary>
		''' Text goes through unchanged except for the empty string, which becomes null, so an empty
		''' name cannot be stored. A single space is not empty and is kept as is.
		''' </summary>
		Public Overridable Property s_ClName As String
	Get
		If Me.IsColumnNull(ColumnNames.ClName) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClName)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClName)
		Else
			Me.ClName = Me.SetStringAsString(ColumnNames.ClName, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClAddress As String
	Get
		If Me.IsColumnNull(ColumnNames.ClAddress) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClAddress)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClAddress)
		Else
			Me.ClAddress = Me.SetStringAsString(ColumnNames.ClAddress, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClCity As String
	Get
		If Me.IsColumnNull(ColumnNames.ClCity) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClCity)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClCity)
		Else
			Me.ClCity = Me.SetStringAsString(ColumnNames.ClCity, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClState As String
	Get
		If Me.IsColumnNull(ColumnNames.ClState) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClState)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClState)
		Else
			Me.ClState = Me.SetStringAsString(ColumnNames.ClState, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClZip As String
	Get
		If Me.IsColumnNull(ColumnNames.ClZip) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClZip)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClZip)
		Else
			Me.ClZip = Me.SetStringAsString(ColumnNames.ClZip, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClPhone As String
	Get
		If Me.IsColumnNull(ColumnNames.ClPhone) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClPhone)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClPhone)
		Else
			Me.ClPhone = Me.SetStringAsString(ColumnNames.ClPhone, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClFax As String
	Get
		If Me.IsColumnNull(ColumnNames.ClFax) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClFax)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClFax)
		Else
			Me.ClFax = Me.SetStringAsString(ColumnNames.ClFax, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClEmail As String
	Get
		If Me.IsColumnNull(ColumnNames.ClEmail) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClEmail)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClEmail)
		Else
			Me.ClEmail = Me.SetStringAsString(ColumnNames.ClEmail, value)
		End If
	End Set
    End Property
		''' <summary>
		''' Unlike s_ClSendTextAlerts, the converted Boolean is assigned directly, because the typed
		''' SameAsClient property is a Boolean.
		''' </summary>
		Public Overridable Property s_SameAsClient As String
	Get
		If Me.IsColumnNull(ColumnNames.SameAsClient) Then
			Return String.Empty
		Else
			Return Me.GetBooleanAsString(ColumnNames.SameAsClient)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.SameAsClient)
		Else
			Me.SameAsClient = Me.SetBooleanAsString(ColumnNames.SameAsClient, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoName As String
	Get
		If Me.IsColumnNull(ColumnNames.CoName) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoName)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoName)
		Else
			Me.CoName = Me.SetStringAsString(ColumnNames.CoName, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoAddress As String
	Get
		If Me.IsColumnNull(ColumnNames.CoAddress) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoAddress)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoAddress)
		Else
			Me.CoAddress = Me.SetStringAsString(ColumnNames.CoAddress, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoCity As String
	Get
		If Me.IsColumnNull(ColumnNames.CoCity) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoCity)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoCity)
		Else
			Me.CoCity = Me.SetStringAsString(ColumnNames.CoCity, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoState As String
	Get
		If Me.IsColumnNull(ColumnNames.CoState) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoState)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoState)
		Else
			Me.CoState = Me.SetStringAsString(ColumnNames.CoState, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoZip As String
	Get
		If Me.IsColumnNull(ColumnNames.CoZip) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoZip)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoZip)
		Else
			Me.CoZip = Me.SetStringAsString(ColumnNames.CoZip, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoPhone As String
	Get
		If Me.IsColumnNull(ColumnNames.CoPhone) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoPhone)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoPhone)
		Else
			Me.CoPhone = Me.SetStringAsString(ColumnNames.CoPhone, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoFax As String
	Get
		If Me.IsColumnNull(ColumnNames.CoFax) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoFax)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoFax)
		Else
			Me.CoFax = Me.SetStringAsString(ColumnNames.CoFax, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoEmail As String
	Get
		If Me.IsColumnNull(ColumnNames.CoEmail) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoEmail)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoEmail)
		Else
			Me.CoEmail = Me.SetStringAsString(ColumnNames.CoEmail, value)
		End If
	End Set
    End Property
		''' <summary>
		''' QBId is stored as text. Only the empty string is special, turning into null.
		''' </summary>
		Public Overridable Property s_QBId As String
	Get
		If Me.IsColumnNull(ColumnNames.QBId) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.QBId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.QBId)
		Else
			Me.QBId = Me.SetStringAsString(ColumnNames.QBId, value)
		End If
	End Set
    End Property
		Public Overridable Property s_QBOId As String
	Get
		If Me.IsColumnNull(ColumnNames.QBOId) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.QBOId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.QBOId)
		Else
			Me.QBOId = Me.SetStringAsString(ColumnNames.QBOId, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClMobile As String
	Get
		If Me.IsColumnNull(ColumnNames.ClMobile) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClMobile)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClMobile)
		Else
			Me.ClMobile = Me.SetStringAsString(ColumnNames.ClMobile, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoMobile As String
	Get
		If Me.IsColumnNull(ColumnNames.CoMobile) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoMobile)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoMobile)
		Else
			Me.CoMobile = Me.SetStringAsString(ColumnNames.CoMobile, value)
		End If
	End Set
    End Property
		''' <summary>
		''' Converted with the Short helpers because the column is a SmallInt. The text must
		''' therefore denote a value in the Short range, -32768 to 32767.
		''' </summary>
		Public Overridable Property s_CoCountryCodeId As String
	Get
		If Me.IsColumnNull(ColumnNames.CoCountryCodeId) Then
			Return String.Empty
		Else
			Return Me.GetShortAsString(ColumnNames.CoCountryCodeId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoCountryCodeId)
		Else
			Me.CoCountryCodeId = Me.SetShortAsString(ColumnNames.CoCountryCodeId, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClCountryCodeId As String
	Get
		If Me.IsColumnNull(ColumnNames.ClCountryCodeId) Then
			Return String.Empty
		Else
			Return Me.GetShortAsString(ColumnNames.ClCountryCodeId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClCountryCodeId)
		Else
			Me.ClCountryCodeId = Me.SetShortAsString(ColumnNames.ClCountryCodeId, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClNotes As String
	Get
		If Me.IsColumnNull(ColumnNames.ClNotes) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClNotes)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClNotes)
		Else
			Me.ClNotes = Me.SetStringAsString(ColumnNames.ClNotes, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClCountry As String
	Get
		If Me.IsColumnNull(ColumnNames.ClCountry) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClCountry)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClCountry)
		Else
			Me.ClCountry = Me.SetStringAsString(ColumnNames.ClCountry, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoCountry As String
	Get
		If Me.IsColumnNull(ColumnNames.CoCountry) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoCountry)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoCountry)
		Else
			Me.CoCountry = Me.SetStringAsString(ColumnNames.CoCountry, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClContactPerson As String
	Get
		If Me.IsColumnNull(ColumnNames.ClContactPerson) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClContactPerson)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClContactPerson)
		Else
			Me.ClContactPerson = Me.SetStringAsString(ColumnNames.ClContactPerson, value)
		End If
	End Set
    End Property
		Public Overridable Property s_CoContactPerson As String
	Get
		If Me.IsColumnNull(ColumnNames.CoContactPerson) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.CoContactPerson)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CoContactPerson)
		Else
			Me.CoContactPerson = Me.SetStringAsString(ColumnNames.CoContactPerson, value)
		End If
	End Set
    End Property
		''' <summary>
		''' Integer conversion is used here, as for ClientId and CrmClientId. A null ClShipToID
		''' reads as "" rather than as a number.
		''' </summary>
		Public Overridable Property s_ClShipToID As String
	Get
		If Me.IsColumnNull(ColumnNames.ClShipToID) Then
			Return String.Empty
		Else
			Return Me.GetIntegerAsString(ColumnNames.ClShipToID)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClShipToID)
		Else
			Me.ClShipToID = Me.SetIntegerAsString(ColumnNames.ClShipToID, value)
		End If
	End Set
    End Property
		Public Overridable Property s_ClCategory As String
	Get
		If Me.IsColumnNull(ColumnNames.ClCategory) Then
			Return String.Empty
		Else
			Return Me.GetStringAsString(ColumnNames.ClCategory)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.ClCategory)
		Else
			Me.ClCategory = Me.SetStringAsString(ColumnNames.ClCategory, value)
		End If
	End Set
    End Property
		''' <summary>
		''' The last string property. As for every s_ property, null and the empty string are
		''' treated as the same value in both directions.
		''' </summary>
		Public Overridable Property s_CrmClientId As String
	Get
		If Me.IsColumnNull(ColumnNames.CrmClientId) Then
			Return String.Empty
		Else
			Return Me.GetIntegerAsString(ColumnNames.CrmClientId)
		End If
	End Get
	Set
		If String.Empty = value Then
			Me.SetColumnNull(ColumnNames.CrmClientId)
		Else
			Me.CrmClientId = Me.SetIntegerAsString(ColumnNames.CrmClientId, value)
		End If
	End Set
    End Property


#End Region	

#Region "Queries"

		''' <summary>
		''' Returns the highest ClientId in the table, or 0 when there is none. For example, with
		''' ids 5, 9 and 14 it returns 14, and with an empty table it returns 0.
		''' </summary>
		Public Overridable Function GetMaxClientId() As Integer

			' Sent as plain text against the unqualified table name Client, without the
			' SchemaStoredProcedure prefix used by the stored procedure calls.
			Dim sql As String = "Select MAX(ClientId) From Client"
			Dim params As ListDictionary = Nothing
		
			Dim result As Object = Me.LoadFromSqlScalar(sql, params, CommandType.Text, -1)
			' MAX over no rows yields a SQL NULL, which arrives as DBNull. That case, and a
			' Nothing result, both map to 0 before any conversion is attempted.
			If result Is Nothing OrElse Convert.IsDBNull(result) Then
				Return 0
			End If
			' Reached only with a non-null scalar, which CType converts to Integer.
			Return CType(result, Integer)
		
		End Function


		
#End Region	

	''' <summary>
	''' Typed access reads and writes through the base helpers keyed by the database column name. A
	''' caller that needs to tell a null ClientId from a value can use s_ClientId, which returns ""
	''' for null.
	''' </summary>
	Public Overridable Property ClientId As Integer
	    Get
	        Return MyBase.GetInteger(ColumnNames.ClientId)
	    End Get
	    Set
	        MyBase.SetInteger(ColumnNames.ClientId, Value)
	    End Set 
	End Property

	''' <summary>
	''' Keyed by "clName", the database spelling, even though the property is named ClName.
	''' </summary>
	Public Overridable Property ClName As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClName)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClName, Value)
	    End Set 
	End Property

	''' <summary>
	''' A Boolean column exposed as text. The getter yields "True" or "False". The setter applies
	''' CBool, which accepts "True" or "False" in any case and numeric text such as "1" (True) or
	''' "0" (False), but throws InvalidCastException for text such as "yes".
	''' </summary>
	Public Overridable Property ClSendTextAlerts As String
	    Get
	        Return CStr(MyBase.GetBoolean(ColumnNames.ClSendTextAlerts))
	    End Get
	    Set
	        MyBase.SetBoolean(ColumnNames.ClSendTextAlerts, CBool(Value))
	    End Set 
	End Property

	Public Overridable Property ClAddress As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClAddress)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClAddress, Value)
	    End Set 
	End Property

	Public Overridable Property ClCity As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClCity)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClCity, Value)
	    End Set 
	End Property

	Public Overridable Property ClState As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClState)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClState, Value)
	    End Set 
	End Property

	Public Overridable Property ClZip As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClZip)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClZip, Value)
	    End Set 
	End Property

	Public Overridable Property ClPhone As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClPhone)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClPhone, Value)
	    End Set 
	End Property

	Public Overridable Property ClFax As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClFax)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClFax, Value)
	    End Set 
	End Property

	Public Overridable Property ClEmail As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClEmail)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClEmail, Value)
	    End Set 
	End Property

	''' <summary>
	''' Boolean column read and written directly through GetBoolean and SetBoolean.
	''' </summary>
	Public Overridable Property SameAsClient As Boolean
	    Get
	        Return MyBase.GetBoolean(ColumnNames.SameAsClient)
	    End Get
	    Set
	        MyBase.SetBoolean(ColumnNames.SameAsClient, Value)
	    End Set 
	End Property

	Public Overridable Property CoName As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoName)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoName, Value)
	    End Set 
	End Property

	Public Overridable Property CoAddress As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoAddress)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoAddress, Value)
	    End Set 
	End Property

	Public Overridable Property CoCity As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoCity)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoCity, Value)
	    End Set 
	End Property

	Public Overridable Property CoState As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoState)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoState, Value)
	    End Set 
	End Property

	Public Overridable Property CoZip As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoZip)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoZip, Value)
	    End Set 
	End Property

	Public Overridable Property CoPhone As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoPhone)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoPhone, Value)
	    End Set 
	End Property

	Public Overridable Property CoFax As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoFax)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoFax, Value)
	    End Set 
	End Property

	Public Overridable Property CoEmail As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoEmail)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoEmail, Value)
	    End Set 
	End Property

	''' <summary>
	''' QBId is kept as a String, and its parameter is VarChar(25), so the stored value is
	''' non-Unicode.
	''' </summary>
	Public Overridable Property QBId As String
	    Get
	        Return MyBase.GetString(ColumnNames.QBId)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.QBId, Value)
	    End Set 
	End Property

	Public Overridable Property QBOId As String
	    Get
	        Return MyBase.GetString(ColumnNames.QBOId)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.QBOId, Value)
	    End Set 
	End Property

	Public Overridable Property ClMobile As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClMobile)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClMobile, Value)
	    End Set 
	End Property

	Public Overridable Property CoMobile As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoMobile)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoMobile, Value)
	    End Set 
	End Property

	''' <summary>
	''' Short matches the SmallInt parameter type, limiting the value to -32768 through 32767.
	''' </summary>
	Public Overridable Property CoCountryCodeId As Short
	    Get
	        Return MyBase.GetShort(ColumnNames.CoCountryCodeId)
	    End Get
	    Set
	        MyBase.SetShort(ColumnNames.CoCountryCodeId, Value)
	    End Set 
	End Property

	Public Overridable Property ClCountryCodeId As Short
	    Get
	        Return MyBase.GetShort(ColumnNames.ClCountryCodeId)
	    End Get
	    Set
	        MyBase.SetShort(ColumnNames.ClCountryCodeId, Value)
	    End Set 
	End Property

	Public Overridable Property ClNotes As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClNotes)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClNotes, Value)
	    End Set 
	End Property

	Public Overridable Property ClCountry As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClCountry)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClCountry, Value)
	    End Set 
	End Property

	Public Overridable Property CoCountry As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoCountry)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoCountry, Value)
	    End Set 
	End Property

	Public Overridable Property ClContactPerson As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClContactPerson)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClContactPerson, Value)
	    End Set 
	End Property

	Public Overridable Property CoContactPerson As String
	    Get
	        Return MyBase.GetString(ColumnNames.CoContactPerson)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.CoContactPerson, Value)
	    End Set 
	End Property

	''' <summary>
	''' Integer property for the clShipToID column, bound to an Int parameter.
	''' </summary>
	Public Overridable Property ClShipToID As Integer
	    Get
	        Return MyBase.GetInteger(ColumnNames.ClShipToID)
	    End Get
	    Set
	        MyBase.SetInteger(ColumnNames.ClShipToID, Value)
	    End Set 
	End Property

	Public Overridable Property ClCategory As String
	    Get
	        Return MyBase.GetString(ColumnNames.ClCategory)
	    End Get
	    Set
	        MyBase.SetString(ColumnNames.ClCategory, Value)
	    End Set 
	End Property

	''' <summary>
	''' Last typed property. CrmClientId is an Integer column whose database name matches the
	''' property name exactly.
	''' </summary>
	Public Overridable Property CrmClientId As Integer
	    Get
	        Return MyBase.GetInteger(ColumnNames.CrmClientId)
	    End Get
	    Set
	        MyBase.SetInteger(ColumnNames.CrmClientId, Value)
	    End Set 
	End Property


	''' <summary>
	''' Each shared property builds a new SqlParameter on every read, so no parameter instance is
	''' shared between commands or dictionaries. The names carry the @ prefix the procedures are
	''' called with. Size is 0 for the fixed-size Int, Bit and SmallInt types. For NVarChar and
	''' VarChar, the size caps how many characters are sent.
	''' </summary>
	Protected Class Parameters
		Public Shared ReadOnly Property ClientId As SqlParameter
			Get
				Return New SqlParameter("@ClientId", SqlDbType.Int, 0)	
			End Get
		End Property
		''' <summary>
		''' Most contact and company text parameters use NVarChar(100). Zip codes use 20 characters,
		''' country names 50 and contact persons 150.
		''' </summary>
		Public Shared ReadOnly Property ClName As SqlParameter
			Get
				Return New SqlParameter("@ClName", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClSendTextAlerts As SqlParameter
			Get
				Return New SqlParameter("@ClSendTextAlerts", SqlDbType.Bit, 0)	
			End Get
		End Property
		Public Shared ReadOnly Property ClAddress As SqlParameter
			Get
				Return New SqlParameter("@ClAddress", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClCity As SqlParameter
			Get
				Return New SqlParameter("@ClCity", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClState As SqlParameter
			Get
				Return New SqlParameter("@ClState", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClZip As SqlParameter
			Get
				Return New SqlParameter("@ClZip", SqlDbType.NVarChar, 20)	
			End Get
		End Property
		Public Shared ReadOnly Property ClPhone As SqlParameter
			Get
				Return New SqlParameter("@ClPhone", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClFax As SqlParameter
			Get
				Return New SqlParameter("@ClFax", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClEmail As SqlParameter
			Get
				Return New SqlParameter("@ClEmail", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property SameAsClient As SqlParameter
			Get
				Return New SqlParameter("@SameAsClient", SqlDbType.Bit, 0)	
			End Get
		End Property
		Public Shared ReadOnly Property CoName As SqlParameter
			Get
				Return New SqlParameter("@CoName", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoAddress As SqlParameter
			Get
				Return New SqlParameter("@CoAddress", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoCity As SqlParameter
			Get
				Return New SqlParameter("@CoCity", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoState As SqlParameter
			Get
				Return New SqlParameter("@CoState", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoZip As SqlParameter
			Get
				Return New SqlParameter("@CoZip", SqlDbType.NVarChar, 20)	
			End Get
		End Property
		Public Shared ReadOnly Property CoPhone As SqlParameter
			Get
				Return New SqlParameter("@CoPhone", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoFax As SqlParameter
			Get
				Return New SqlParameter("@CoFax", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoEmail As SqlParameter
			Get
				Return New SqlParameter("@CoEmail", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		''' <summary>
		''' The only VarChar parameters are QBId, limited to 25 characters, and QBOId, limited to
		''' 100. Both are non-Unicode, unlike the NVarChar text parameters.
		''' </summary>
		Public Shared ReadOnly Property QBId As SqlParameter
			Get
				Return New SqlParameter("@QBId", SqlDbType.VarChar, 25)	
			End Get
		End Property
		Public Shared ReadOnly Property QBOId As SqlParameter
			Get
				Return New SqlParameter("@QBOId", SqlDbType.VarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property ClMobile As SqlParameter
			Get
				Return New SqlParameter("@ClMobile", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoMobile As SqlParameter
			Get
				Return New SqlParameter("@CoMobile", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CoCountryCodeId As SqlParameter
			Get
				Return New SqlParameter("@CoCountryCodeId", SqlDbType.SmallInt, 0)	
			End Get
		End Property
		Public Shared ReadOnly Property ClCountryCodeId As SqlParameter
			Get
				Return New SqlParameter("@ClCountryCodeId", SqlDbType.SmallInt, 0)	
			End Get
		End Property
		''' <summary>
		''' 4000 characters, the widest text parameter declared here.
		''' </summary>
		Public Shared ReadOnly Property ClNotes As SqlParameter
			Get
				Return New SqlParameter("@ClNotes", SqlDbType.NVarChar, 4000)	
			End Get
		End Property
		Public Shared ReadOnly Property ClCountry As SqlParameter
			Get
				Return New SqlParameter("@ClCountry", SqlDbType.NVarChar, 50)	
			End Get
		End Property
		Public Shared ReadOnly Property CoCountry As SqlParameter
			Get
				Return New SqlParameter("@CoCountry", SqlDbType.NVarChar, 50)	
			End Get
		End Property
		Public Shared ReadOnly Property ClContactPerson As SqlParameter
			Get
				Return New SqlParameter("@ClContactPerson", SqlDbType.NVarChar, 150)	
			End Get
		End Property
		Public Shared ReadOnly Property CoContactPerson As SqlParameter
			Get
				Return New SqlParameter("@CoContactPerson", SqlDbType.NVarChar, 150)	
			End Get
		End Property
		Public Shared ReadOnly Property ClShipToID As SqlParameter
			Get
				Return New SqlParameter("@ClShipToID", SqlDbType.Int, 0)	
			End Get
		End Property
		Public Shared ReadOnly Property ClCategory As SqlParameter
			Get
				Return New SqlParameter("@ClCategory", SqlDbType.NVarChar, 100)	
			End Get
		End Property
		Public Shared ReadOnly Property CrmClientId As SqlParameter
			Get
				Return New SqlParameter("@CrmClientId", SqlDbType.Int, 0)	
			End Get
		End Property
	End Class

	''' <summary>
	''' Holds the database spellings of the columns. Most Cl and Co columns start with a lower-case
	''' letter while their property names start with an upper-case one: "clName" against "ClName".
	''' Six names match their property names exactly: ClientId, ClSendTextAlerts, SameAsClient,
	''' QBId, QBOId and CrmClientId.
	''' </summary>
	Public class ColumnNames
		Public Const ClientId As String = "ClientId"
		Public Const ClName As String = "clName"
		Public Const ClSendTextAlerts As String = "ClSendTextAlerts"
		Public Const ClAddress As String = "clAddress"
		Public Const ClCity As String = "clCity"
		Public Const ClState As String = "clState"
		Public Const ClZip As String = "clZip"
		Public Const ClPhone As String = "clPhone"
		Public Const ClFax As String = "clFax"
		Public Const ClEmail As String = "clEmail"
		Public Const SameAsClient As String = "SameAsClient"
		Public Const CoName As String = "coName"
		Public Const CoAddress As String = "coAddress"
		Public Const CoCity As String = "coCity"
		Public Const CoState As String = "coState"
		Public Const CoZip As String = "coZip"
		Public Const CoPhone As String = "coPhone"
		Public Const CoFax As String = "coFax"
		Public Const CoEmail As String = "coEmail"
		Public Const QBId As String = "QBId"
		Public Const QBOId As String = "QBOId"
		Public Const ClMobile As String = "clMobile"
		Public Const CoMobile As String = "coMobile"
		Public Const CoCountryCodeId As String = "coCountryCodeId"
		Public Const ClCountryCodeId As String = "clCountryCodeId"
		Public Const ClNotes As String = "clNotes"
		Public Const ClCountry As String = "clCountry"
		Public Const CoCountry As String = "coCountry"
		Public Const ClContactPerson As String = "clContactPerson"
		Public Const CoContactPerson As String = "coContactPerson"
		Public Const ClShipToID As String = "clShipToID"
		Public Const ClCategory As String = "clCategory"
		Public Const CrmClientId As String = "CrmClientId"

		''' <summary>
		''' Translates a database column spelling to its property name through a shared Hashtable
		''' built on first use. Keys are compared exactly, so ToPropertyName("clName") gives
		''' "ClName", but ToPropertyName("ClName") finds no key and returns Nothing, as does any
		''' unknown name.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The first caller builds the table while later callers wait. Every caller takes this
			' lock before testing ht, so none can see a half-filled table.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(ClientId) = _Client.PropertyNames.ClientId
				ht(ClName) = _Client.PropertyNames.ClName
				ht(ClSendTextAlerts) = _Client.PropertyNames.ClSendTextAlerts
				ht(ClAddress) = _Client.PropertyNames.ClAddress
				ht(ClCity) = _Client.PropertyNames.ClCity
				ht(ClState) = _Client.PropertyNames.ClState
				ht(ClZip) = _Client.PropertyNames.ClZip
				ht(ClPhone) = _Client.PropertyNames.ClPhone
				ht(ClFax) = _Client.PropertyNames.ClFax
				ht(ClEmail) = _Client.PropertyNames.ClEmail
				ht(SameAsClient) = _Client.PropertyNames.SameAsClient
				ht(CoName) = _Client.PropertyNames.CoName
				ht(CoAddress) = _Client.PropertyNames.CoAddress
				ht(CoCity) = _Client.PropertyNames.CoCity
				ht(CoState) = _Client.PropertyNames.CoState
				ht(CoZip) = _Client.PropertyNames.CoZip
				ht(CoPhone) = _Client.PropertyNames.CoPhone
				ht(CoFax) = _Client.PropertyNames.CoFax
				ht(CoEmail) = _Client.PropertyNames.CoEmail
				ht(QBId) = _Client.PropertyNames.QBId
				ht(QBOId) = _Client.PropertyNames.QBOId
				ht(ClMobile) = _Client.PropertyNames.ClMobile
				ht(CoMobile) = _Client.PropertyNames.CoMobile
				ht(CoCountryCodeId) = _Client.PropertyNames.CoCountryCodeId
				ht(ClCountryCodeId) = _Client.PropertyNames.ClCountryCodeId
				ht(ClNotes) = _Client.PropertyNames.ClNotes
				ht(ClCountry) = _Client.PropertyNames.ClCountry
				ht(CoCountry) = _Client.PropertyNames.CoCountry
				ht(ClContactPerson) = _Client.PropertyNames.ClContactPerson
				ht(CoContactPerson) = _Client.PropertyNames.CoContactPerson
				ht(ClShipToID) = _Client.PropertyNames.ClShipToID
				ht(ClCategory) = _Client.PropertyNames.ClCategory
				ht(CrmClientId) = _Client.PropertyNames.CrmClientId

			End If
			End SyncLock
			
			' The lookup runs outside the lock. After it is built, the table is only read, never
			' changed or replaced.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all callers and private to ColumnNames. PropertyNames keeps its own separate
		''' table under the same field name.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	
	''' <summary>
	''' Property names as exposed on the entity. These are the keys ToColumnName accepts and the
	''' values ToPropertyName returns.
	''' </summary>
	Public class PropertyNames
		Public Const ClientId As String = "ClientId"
		Public Const ClName As String = "ClName"
		Public Const ClSendTextAlerts As String = "ClSendTextAlerts"
		Public Const ClAddress As String = "ClAddress"
		Public Const ClCity As String = "ClCity"
		Public Const ClState As String = "ClState"
		Public Const ClZip As String = "ClZip"
		Public Const ClPhone As String = "ClPhone"
		Public Const ClFax As String = "ClFax"
		Public Const ClEmail As String = "ClEmail"
		Public Const SameAsClient As String = "SameAsClient"
		Public Const CoName As String = "CoName"
		Public Const CoAddress As String = "CoAddress"
		Public Const CoCity As String = "CoCity"
		Public Const CoState As String = "CoState"
		Public Const CoZip As String = "CoZip"
		Public Const CoPhone As String = "CoPhone"
		Public Const CoFax As String = "CoFax"
		Public Const CoEmail As String = "CoEmail"
		Public Const QBId As String = "QBId"
		Public Const QBOId As String = "QBOId"
		Public Const ClMobile As String = "ClMobile"
		Public Const CoMobile As String = "CoMobile"
		Public Const CoCountryCodeId As String = "CoCountryCodeId"
		Public Const ClCountryCodeId As String = "ClCountryCodeId"
		Public Const ClNotes As String = "ClNotes"
		Public Const ClCountry As String = "ClCountry"
		Public Const CoCountry As String = "CoCountry"
		Public Const ClContactPerson As String = "ClContactPerson"
		Public Const CoContactPerson As String = "CoContactPerson"
		Public Const ClShipToID As String = "ClShipToID"
		Public Const ClCategory As String = "ClCategory"
		Public Const CrmClientId As String = "CrmClientId"

		''' <summary>
		''' The reverse of ToPropertyName. For example, ToColumnName("CoEmail") gives "coEmail",
		''' while a column spelling such as "coEmail" or any unknown name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Locks on the PropertyNames type, separately from ColumnNames, so building one table
			' never waits on the other.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(ClientId) = ColumnNames.ClientId
				ht(ClName) = ColumnNames.ClName
				ht(ClSendTextAlerts) = ColumnNames.ClSendTextAlerts
				ht(ClAddress) = ColumnNames.ClAddress
				ht(ClCity) = ColumnNames.ClCity
				ht(ClState) = ColumnNames.ClState
				ht(ClZip) = ColumnNames.ClZip
				ht(ClPhone) = ColumnNames.ClPhone
				ht(ClFax) = ColumnNames.ClFax
				ht(ClEmail) = ColumnNames.ClEmail
				ht(SameAsClient) = ColumnNames.SameAsClient
				ht(CoName) = ColumnNames.CoName
				ht(CoAddress) = ColumnNames.CoAddress
				ht(CoCity) = ColumnNames.CoCity
				ht(CoState) = ColumnNames.CoState
				ht(CoZip) = ColumnNames.CoZip
				ht(CoPhone) = ColumnNames.CoPhone
				ht(CoFax) = ColumnNames.CoFax
				ht(CoEmail) = ColumnNames.CoEmail
				ht(QBId) = ColumnNames.QBId
				ht(QBOId) = ColumnNames.QBOId
				ht(ClMobile) = ColumnNames.ClMobile
				ht(CoMobile) = ColumnNames.CoMobile
				ht(CoCountryCodeId) = ColumnNames.CoCountryCodeId
				ht(ClCountryCodeId) = ColumnNames.ClCountryCodeId
				ht(ClNotes) = ColumnNames.ClNotes
				ht(ClCountry) = ColumnNames.ClCountry
				ht(CoCountry) = ColumnNames.CoCountry
				ht(ClContactPerson) = ColumnNames.ClContactPerson
				ht(CoContactPerson) = ColumnNames.CoContactPerson
				ht(ClShipToID) = ColumnNames.ClShipToID
				ht(ClCategory) = ColumnNames.ClCategory
				ht(CrmClientId) = ColumnNames.CrmClientId

			End If
			End SyncLock
			
			' Read outside the lock, which is sound because the table is complete once the lock is
			' released and is not modified afterwards.
			Return CType(ht(propertyName), String)
			
		End Function

		''' <summary>
		''' Lazily built and shared map from property name to database column spelling.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	
	''' <summary>
	''' Names of the s_ string properties. Code that binds to the string forms by name can use them:
	''' StringPropertyNames.ClName is "s_ClName", which reads "" for a null clName.
	''' </summary>
	Public Class StringPropertyNames
		Public Const ClientId As String = "s_ClientId"
		Public Const ClName As String = "s_ClName"
		Public Const ClSendTextAlerts As String = "s_ClSendTextAlerts"
		Public Const ClAddress As String = "s_ClAddress"
		Public Const ClCity As String = "s_ClCity"
		Public Const ClState As String = "s_ClState"
		Public Const ClZip As String = "s_ClZip"
		Public Const ClPhone As String = "s_ClPhone"
		Public Const ClFax As String = "s_ClFax"
		Public Const ClEmail As String = "s_ClEmail"
		Public Const SameAsClient As String = "s_SameAsClient"
		Public Const CoName As String = "s_CoName"
		Public Const CoAddress As String = "s_CoAddress"
		Public Const CoCity As String = "s_CoCity"
		Public Const CoState As String = "s_CoState"
		Public Const CoZip As String = "s_CoZip"
		Public Const CoPhone As String = "s_CoPhone"
		Public Const CoFax As String = "s_CoFax"
		Public Const CoEmail As String = "s_CoEmail"
		Public Const QBId As String = "s_QBId"
		Public Const QBOId As String = "s_QBOId"
		Public Const ClMobile As String = "s_ClMobile"
		Public Const CoMobile As String = "s_CoMobile"
		Public Const CoCountryCodeId As String = "s_CoCountryCodeId"
		Public Const ClCountryCodeId As String = "s_ClCountryCodeId"
		Public Const ClNotes As String = "s_ClNotes"
		Public Const ClCountry As String = "s_ClCountry"
		Public Const CoCountry As String = "s_CoCountry"
		Public Const ClContactPerson As String = "s_ClContactPerson"
		Public Const CoContactPerson As String = "s_CoContactPerson"
		Public Const ClShipToID As String = "s_ClShipToID"
		Public Const ClCategory As String = "s_ClCategory"
		Public Const CrmClientId As String = "s_CrmClientId"
	End Class
	
End Class
End Namespace
