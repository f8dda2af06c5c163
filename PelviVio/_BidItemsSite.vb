' Maps rows of the BidItemsSite source onto a dOOdads SqlClientEntity base, so that a concrete
' subclass can load, edit and save those rows through stored procedures. Loads go through
' LoadFromSql, using a procedure name built from SchemaStoredProcedure. The insert, update and
' delete commands built here bind each SqlParameter to a row column through SourceColumn. Filters
' and aggregates are built through the Where and Aggregate clause objects, which register
' parameters on the entity's Query and cache them until a reset, or until FlushData discards the
' clause. Typed properties read and write columns by the names in ColumnNames, and the s_
' properties wrap them in a text form where an empty string means null.
#Region "Using directives"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

imports MyGeneration.dOOdads
#End Region

''' <summary>
''' MustInherit, so callers work through a derived class. Every column reference below goes through
''' ColumnNames, which keeps the property, parameter and command layers in step.
''' </summary>
Public MustInherit Class _BidItemsSite
	Inherits SqlClientEntity

	''' <summary>
	''' Runs before any load, so QuerySource and MappingName are both set to the same name by the
	''' time the base builds a query.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "BidItemsSite"
		Me.MappingName = "BidItemsSite"
	End Sub

	''' <summary>
	''' Passes no parameters, because params stays Nothing. The Boolean returned is whatever
	''' LoadFromSql reports. With a SchemaStoredProcedure prefix of "x", the command text becomes
	''' "[xproc_BidItemsSiteLoadAll]", with the brackets enclosing the prefix and the name together.
	''' </summary>
	Public Function LoadAll() As Boolean

		Dim params As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemsSiteLoadAll]", params, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal BidItemsSiteId As Integer) As Boolean

		Dim params As ListDictionary = New ListDictionary()
		params.Add(Parameters.BidItemsSiteId, BidItemsSiteId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemsSiteLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

#Region "Where Clause"
    ''' <summary>
    ''' Per-entity builder for equality filters. Each column property hands out one cached
    ''' WhereParameter, creating it through TearOff on first use. That creation is what adds the
    ''' parameter to the entity's Query, so merely reading a property adds a filter. The cached
    ''' instances live until WhereClauseReset runs, or until FlushData drops the whole clause.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Created once and reused. The tear-off holds only a back reference to this clause, so
		''' every caller shares the same instance.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

#Region "TearOff's"
		''' <summary>
		''' Unlike the cached properties of WhereClause, every property here builds and registers a
		''' new WhereParameter on each read. Reading Zip twice therefore adds two filters on the Zip
		''' column, which is how a caller can place more than one condition on the same column.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

	
			Public ReadOnly Property BidItemsSiteId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidItemsSiteId, Parameters.BidItemsSiteId, WhereParameter.Operand.Equal)
					' Reaches the private _entity field of WhereClause, which is allowed because
					' this class is nested inside it.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidItemId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidItemId, Parameters.BidItemId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property Address() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Address, Parameters.Address, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property State() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.State, Parameters.State, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Zip() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Zip, Parameters.Zip, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Phone() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Phone, Parameters.Phone, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Fax() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Fax, Parameters.Fax, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Email() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Email, Parameters.Email, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Mobile() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Mobile, Parameters.Mobile, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Notes() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Notes, Parameters.Notes, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Country() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Country, Parameters.Country, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ContactPerson() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ContactPerson, Parameters.ContactPerson, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Last tear-off, same pattern. The parameter template comes from
			''' Parameters.ShipToText, so its type and size match the command parameters (NVarChar,
			''' 50).
			''' </summary>
			Public ReadOnly Property ShipToText() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ShipToText, Parameters.ShipToText, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back reference set by the constructor. Every property goes through it to reach the
			''' entity's Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Takes the tear-off parameter on first read and returns that same object afterwards.
		''' Where.BidItemsSiteId can therefore be read many times to set value and operator while
		''' adding only one filter.
		''' </summary>
		Public ReadOnly Property BidItemsSiteId() As WhereParameter 
			Get
				If _BidItemsSiteId_W Is Nothing Then
					_BidItemsSiteId_W = TearOff.BidItemsSiteId
				End If
				Return _BidItemsSiteId_W
			End Get
		End Property

		Public ReadOnly Property BidItemId() As WhereParameter 
			Get
				If _BidItemId_W Is Nothing Then
					_BidItemId_W = TearOff.BidItemId
				End If
				Return _BidItemId_W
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

		Public ReadOnly Property Address() As WhereParameter 
			Get
				If _Address_W Is Nothing Then
					_Address_W = TearOff.Address
				End If
				Return _Address_W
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

		Public ReadOnly Property State() As WhereParameter 
			Get
				If _State_W Is Nothing Then
					_State_W = TearOff.State
				End If
				Return _State_W
			End Get
		End Property

		Public ReadOnly Property Zip() As WhereParameter 
			Get
				If _Zip_W Is Nothing Then
					_Zip_W = TearOff.Zip
				End If
				Return _Zip_W
			End Get
		End Property

		Public ReadOnly Property Phone() As WhereParameter 
			Get
				If _Phone_W Is Nothing Then
					_Phone_W = TearOff.Phone
				End If
				Return _Phone_W
			End Get
		End Property

		Public ReadOnly Property Fax() As WhereParameter 
			Get
				If _Fax_W Is Nothing Then
					_Fax_W = TearOff.Fax
				End If
				Return _Fax_W
			End Get
		End Property

		Public ReadOnly Property Email() As WhereParameter 
			Get
				If _Email_W Is Nothing Then
					_Email_W = TearOff.Email
				End If
				Return _Email_W
			End Get
		End Property

		Public ReadOnly Property Mobile() As WhereParameter 
			Get
				If _Mobile_W Is Nothing Then
					_Mobile_W = TearOff.Mobile
				End If
				Return _Mobile_W
			End Get
		End Property

		Public ReadOnly Property Notes() As WhereParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		Public ReadOnly Property Country() As WhereParameter 
			Get
				If _Country_W Is Nothing Then
					_Country_W = TearOff.Country
				End If
				Return _Country_W
			End Get
		End Property

		Public ReadOnly Property ContactPerson() As WhereParameter 
			Get
				If _ContactPerson_W Is Nothing Then
					_ContactPerson_W = TearOff.ContactPerson
				End If
				Return _ContactPerson_W
			End Get
		End Property

		''' <summary>
		''' Same cache rule as the other columns. After WhereClauseReset, the next read creates and
		''' registers a new parameter instead of returning the earlier one.
		''' </summary>
		Public ReadOnly Property ShipToText() As WhereParameter 
			Get
				If _ShipToText_W Is Nothing Then
					_ShipToText_W = TearOff.ShipToText
				End If
				Return _ShipToText_W
			End Get
		End Property

		''' <summary>
		''' One cache slot per column. Nothing means no filter has been created for that column
		''' through these properties since construction or the last reset.
		''' </summary>
		Private _BidItemsSiteId_W As WhereParameter = Nothing
		Private _BidItemId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Address_W As WhereParameter = Nothing
		Private _City_W As WhereParameter = Nothing
		Private _State_W As WhereParameter = Nothing
		Private _Zip_W As WhereParameter = Nothing
		Private _Phone_W As WhereParameter = Nothing
		Private _Fax_W As WhereParameter = Nothing
		Private _Email_W As WhereParameter = Nothing
		Private _Mobile_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing
		Private _Country_W As WhereParameter = Nothing
		Private _ContactPerson_W As WhereParameter = Nothing
		Private _ShipToText_W As WhereParameter = Nothing

			''' <summary>
			''' Clears every cache slot, then flushes the Query's where parameters. Both halves are
			''' needed: clearing the slots alone would leave the earlier filters registered with the
			''' query, and flushing alone would let these properties keep returning the old cached
			''' objects.
			''' </summary>
			Public Sub WhereClauseReset()

			_BidItemsSiteId_W = Nothing
			_BidItemId_W = Nothing
			_Name_W = Nothing
			_Address_W = Nothing
			_City_W = Nothing
			_State_W = Nothing
			_Zip_W = Nothing
			_Phone_W = Nothing
			_Fax_W = Nothing
			_Email_W = Nothing
			_Mobile_W = Nothing
			_Notes_W = Nothing
			_Country_W = Nothing
			_ContactPerson_W = Nothing
			_ShipToText_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		''' <summary>
		''' The entity whose Query receives every parameter. It is typed as BusinessEntity, and the
		''' clause uses only its Query.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Built on first access and kept in _whereClause, so all filter calls on this entity share one
    ''' clause and one set of caches. This lasts until FlushData sets the field back to Nothing.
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
    ''' Mirrors WhereClause for aggregates. Cached per-column properties sit over a tear-off that
    ''' registers each new AggregateParameter with the entity's Query through AddAggregateParameter.
    ''' No operator is given at creation; what gets computed is configured on the returned
    ''' AggregateParameter.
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
		''' Each read registers another AggregateParameter, so reading the same column here twice
		''' asks for two aggregates on that column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property BidItemsSiteId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidItemsSiteId, Parameters.BidItemsSiteId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidItemId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidItemId, Parameters.BidItemId)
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

			Public ReadOnly Property Address() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Address, Parameters.Address)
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

			Public ReadOnly Property State() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.State, Parameters.State)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Zip() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Zip, Parameters.Zip)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Phone() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Phone, Parameters.Phone)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Fax() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Fax, Parameters.Fax)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Email() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Email, Parameters.Email)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Mobile() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Mobile, Parameters.Mobile)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Notes() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Notes, Parameters.Notes)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Country() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Country, Parameters.Country)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ContactPerson() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ContactPerson, Parameters.ContactPerson)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ShipToText() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ShipToText, Parameters.ShipToText)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	
		
		''' <summary>
		''' Cached in the same way as the where properties. The backing fields keep the _W suffix
		''' even though they hold AggregateParameter objects.
		''' </summary>
		Public ReadOnly Property BidItemsSiteId() As AggregateParameter 
			Get
				If _BidItemsSiteId_W Is Nothing Then
					_BidItemsSiteId_W = TearOff.BidItemsSiteId
				End If
				Return _BidItemsSiteId_W
			End Get
		End Property

		Public ReadOnly Property BidItemId() As AggregateParameter 
			Get
				If _BidItemId_W Is Nothing Then
					_BidItemId_W = TearOff.BidItemId
				End If
				Return _BidItemId_W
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

		Public ReadOnly Property Address() As AggregateParameter 
			Get
				If _Address_W Is Nothing Then
					_Address_W = TearOff.Address
				End If
				Return _Address_W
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

		Public ReadOnly Property State() As AggregateParameter 
			Get
				If _State_W Is Nothing Then
					_State_W = TearOff.State
				End If
				Return _State_W
			End Get
		End Property

		Public ReadOnly Property Zip() As AggregateParameter 
			Get
				If _Zip_W Is Nothing Then
					_Zip_W = TearOff.Zip
				End If
				Return _Zip_W
			End Get
		End Property

		Public ReadOnly Property Phone() As AggregateParameter 
			Get
				If _Phone_W Is Nothing Then
					_Phone_W = TearOff.Phone
				End If
				Return _Phone_W
			End Get
		End Property

		Public ReadOnly Property Fax() As AggregateParameter 
			Get
				If _Fax_W Is Nothing Then
					_Fax_W = TearOff.Fax
				End If
				Return _Fax_W
			End Get
		End Property

		Public ReadOnly Property Email() As AggregateParameter 
			Get
				If _Email_W Is Nothing Then
					_Email_W = TearOff.Email
				End If
				Return _Email_W
			End Get
		End Property

		Public ReadOnly Property Mobile() As AggregateParameter 
			Get
				If _Mobile_W Is Nothing Then
					_Mobile_W = TearOff.Mobile
				End If
				Return _Mobile_W
			End Get
		End Property

		Public ReadOnly Property Notes() As AggregateParameter 
			Get
				If _Notes_W Is Nothing Then
					_Notes_W = TearOff.Notes
				End If
				Return _Notes_W
			End Get
		End Property

		Public ReadOnly Property Country() As AggregateParameter 
			Get
				If _Country_W Is Nothing Then
					_Country_W = TearOff.Country
				End If
				Return _Country_W
			End Get
		End Property

		Public ReadOnly Property ContactPerson() As AggregateParameter 
			Get
				If _ContactPerson_W Is Nothing Then
					_ContactPerson_W = TearOff.ContactPerson
				End If
				Return _ContactPerson_W
			End Get
		End Property

		''' <summary>
		''' After AggregateClauseReset, the next read of this property adds a new aggregate to the
		''' query instead of reusing the old one.
		''' </summary>
		Public ReadOnly Property ShipToText() As AggregateParameter 
			Get
				If _ShipToText_W Is Nothing Then
					_ShipToText_W = TearOff.ShipToText
				End If
				Return _ShipToText_W
			End Get
		End Property

		''' <summary>
		''' Each slot stays Nothing until the matching property is first read after construction or
		''' after AggregateClauseReset.
		''' </summary>
		Private _BidItemsSiteId_W As AggregateParameter = Nothing
		Private _BidItemId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Address_W As AggregateParameter = Nothing
		Private _City_W As AggregateParameter = Nothing
		Private _State_W As AggregateParameter = Nothing
		Private _Zip_W As AggregateParameter = Nothing
		Private _Phone_W As AggregateParameter = Nothing
		Private _Fax_W As AggregateParameter = Nothing
		Private _Email_W As AggregateParameter = Nothing
		Private _Mobile_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing
		Private _Country_W As AggregateParameter = Nothing
		Private _ContactPerson_W As AggregateParameter = Nothing
		Private _ShipToText_W As AggregateParameter = Nothing

		''' <summary>
		''' Same order as WhereClauseReset: clear the per-column caches, then flush the aggregate
		''' parameters from the Query, so neither the properties nor the query keep stale
		''' aggregates.
		''' </summary>
		Public Sub AggregateClauseReset()

		_BidItemsSiteId_W = Nothing
		_BidItemId_W = Nothing
		_Name_W = Nothing
		_Address_W = Nothing
		_City_W = Nothing
		_State_W = Nothing
		_Zip_W = Nothing
		_Phone_W = Nothing
		_Fax_W = Nothing
		_Email_W = Nothing
		_Mobile_W = Nothing
		_Notes_W = Nothing
		_Country_W = Nothing
		_ContactPerson_W = Nothing
		_ShipToText_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    ''' <summary>
    ''' Created lazily and reused. FlushData discards it together with the where clause.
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
#End Region	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemsSiteInsert]" 
	
		CreateParameters(cmd) 		
		cmd.Parameters(Parameters.BidItemsSiteId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Sends all columns as inputs, the key included, each taken from the row's Current version.
	''' The procedure therefore receives the key alongside the new values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemsSiteUpdate]"	
		CreateParameters(cmd) 
	
		Return cmd 
	
	End Function	
	
	''' <summary>
	''' Needs only the key, so the parameter is added by hand instead of through CreateParameters.
	''' It is bound to the Current row version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemsSiteDelete]" 

		Dim p As SqlParameter
		' Using the Parameters template gives this command its own SqlParameter instance, separate
		' from those in the insert and update commands.
		p = cmd.Parameters.Add(Parameters.BidItemsSiteId) 
		p.SourceColumn = ColumnNames.BidItemsSiteId
		p.SourceVersion = DataRowVersion.Current
	
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds one parameter per column, in the same order as ColumnNames. Each comes from a fresh
	''' Parameters template, is mapped to its column by SourceColumn, and reads that row's Current
	''' version when the command runs. A new table column needs a matching entry here and in
	''' Parameters, or inserts and updates will not send it.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.BidItemsSiteId) 
		p.SourceColumn = ColumnNames.BidItemsSiteId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidItemId) 
		p.SourceColumn = ColumnNames.BidItemId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name) 
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Address) 
		p.SourceColumn = ColumnNames.Address
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.City) 
		p.SourceColumn = ColumnNames.City
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.State) 
		p.SourceColumn = ColumnNames.State
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Zip) 
		p.SourceColumn = ColumnNames.Zip
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Phone) 
		p.SourceColumn = ColumnNames.Phone
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Fax) 
		p.SourceColumn = ColumnNames.Fax
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Email) 
		p.SourceColumn = ColumnNames.Email
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Mobile) 
		p.SourceColumn = ColumnNames.Mobile
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Notes) 
		p.SourceColumn = ColumnNames.Notes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Country) 
		p.SourceColumn = ColumnNames.Country
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ContactPerson) 
		p.SourceColumn = ColumnNames.ContactPerson
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ShipToText) 
		p.SourceColumn = ColumnNames.ShipToText
		p.SourceVersion = DataRowVersion.Current

	End Sub
	
    ''' <summary>
    ''' Only forwards to the base; no column defaults are set here.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()

    End Sub
	
    ''' <summary>
    ''' Drops both clause objects before flushing the base data. The next Where or Aggregate access
    ''' then builds new clauses with empty caches, rather than returning parameters cached for the
    ''' earlier state.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        MyBase.FlushData()
    End Sub
	
#Region "Parameters"
	''' <summary>
	''' Each shared property builds a new SqlParameter on every read rather than returning a stored
	''' one. ADO.NET lets a SqlParameter belong to only one parameter collection, so each command
	''' and load needs its own. For NVarChar the sizes count characters; the 0 given for Int is not
	''' a length limit.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property BidItemsSiteId() As SqlParameter
			Get
				Return New SqlParameter("@BidItemsSiteId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BidItemId() As SqlParameter
			Get
				Return New SqlParameter("@BidItemId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Name() As SqlParameter
			Get
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Address() As SqlParameter
			Get
				Return New SqlParameter("@Address", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property City() As SqlParameter
			Get
				Return New SqlParameter("@City", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property State() As SqlParameter
			Get
				Return New SqlParameter("@State", SqlDbType.NVarChar, 100)
			End Get
		End Property

		''' <summary>
		''' Zip allows 20 characters, the smallest text size here. Country and ShipToText allow 50,
		''' ContactPerson allows 150, and the remaining text columns allow 100.
		''' </summary>
		Public Shared ReadOnly Property Zip() As SqlParameter
			Get
				Return New SqlParameter("@Zip", SqlDbType.NVarChar, 20)
			End Get
		End Property

		Public Shared ReadOnly Property Phone() As SqlParameter
			Get
				Return New SqlParameter("@Phone", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Fax() As SqlParameter
			Get
				Return New SqlParameter("@Fax", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Email() As SqlParameter
			Get
				Return New SqlParameter("@Email", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Mobile() As SqlParameter
			Get
				Return New SqlParameter("@Mobile", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Notes() As SqlParameter
			Get
				Return New SqlParameter("@Notes", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Country() As SqlParameter
			Get
				Return New SqlParameter("@Country", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property ContactPerson() As SqlParameter
			Get
				Return New SqlParameter("@ContactPerson", SqlDbType.NVarChar, 150)
			End Get
		End Property

		Public Shared ReadOnly Property ShipToText() As SqlParameter
			Get
				Return New SqlParameter("@ShipToText", SqlDbType.NVarChar, 50)
			End Get
		End Property

	End Class
	#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Database column names. Here each one equals its property name, so the lookup table below
	''' maps every name to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const BidItemsSiteId As String = "BidItemsSiteId"
		Public Const BidItemId As String = "BidItemId"
		Public Const Name As String = "Name"
		Public Const Address As String = "Address"
		Public Const City As String = "City"
		Public Const State As String = "State"
		Public Const Zip As String = "Zip"
		Public Const Phone As String = "Phone"
		Public Const Fax As String = "Fax"
		Public Const Email As String = "Email"
		Public Const Mobile As String = "Mobile"
		Public Const Notes As String = "Notes"
		Public Const Country As String = "Country"
		Public Const ContactPerson As String = "ContactPerson"
		Public Const ShipToText As String = "ShipToText"

		''' <summary>
		''' Builds the table on the first call while holding a lock on the ColumnNames type, then
		''' reads it after the lock is released. A name not in the table returns Nothing, since a
		''' Hashtable gives Nothing for a missing key. Lookup is case-sensitive, so "zip" also
		''' returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(BidItemsSiteId) = BidItemsSiteId
				ht(BidItemId) = BidItemId
				ht(Name) = Name
				ht(Address) = Address
				ht(City) = City
				ht(State) = State
				ht(Zip) = Zip
				ht(Phone) = Phone
				ht(Fax) = Fax
				ht(Email) = Email
				ht(Mobile) = Mobile
				ht(Notes) = Notes
				ht(Country) = Country
				ht(ContactPerson) = ContactPerson
				ht(ShipToText) = ShipToText

			End If
			End SyncLock
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Nothing until the first ToPropertyName call, and shared by all instances.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
		
	End Class
	#End Region	

#Region "PropertyNames"
	''' <summary>
	''' Property names used by this class, identical here to the column names.
	''' </summary>
	Public class PropertyNames
		
		Public Const BidItemsSiteId As String = "BidItemsSiteId"
		Public Const BidItemId As String = "BidItemId"
		Public Const Name As String = "Name"
		Public Const Address As String = "Address"
		Public Const City As String = "City"
		Public Const State As String = "State"
		Public Const Zip As String = "Zip"
		Public Const Phone As String = "Phone"
		Public Const Fax As String = "Fax"
		Public Const Email As String = "Email"
		Public Const Mobile As String = "Mobile"
		Public Const Notes As String = "Notes"
		Public Const Country As String = "Country"
		Public Const ContactPerson As String = "ContactPerson"
		Public Const ShipToText As String = "ShipToText"

		''' <summary>
		''' Reverse of ToPropertyName, with its own lazily built table and a lock on PropertyNames.
		''' Because every pair is the identity, ToColumnName("City") returns "City", and an unknown
		''' name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(BidItemsSiteId) = BidItemsSiteId
				ht(BidItemId) = BidItemId
				ht(Name) = Name
				ht(Address) = Address
				ht(City) = City
				ht(State) = State
				ht(Zip) = Zip
				ht(Phone) = Phone
				ht(Fax) = Fax
				ht(Email) = Email
				ht(Mobile) = Mobile
				ht(Notes) = Notes
				ht(Country) = Country
				ht(ContactPerson) = ContactPerson
				ht(ShipToText) = ShipToText

			End If
			End SyncLock
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing				
		
	End Class
	#End Region	
	
#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ text properties, each formed by adding an s_ prefix to the property name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const BidItemsSiteId As String = "s_BidItemsSiteId"
		Public Const BidItemId As String = "s_BidItemId"
		Public Const Name As String = "s_Name"
		Public Const Address As String = "s_Address"
		Public Const City As String = "s_City"
		Public Const State As String = "s_State"
		Public Const Zip As String = "s_Zip"
		Public Const Phone As String = "s_Phone"
		Public Const Fax As String = "s_Fax"
		Public Const Email As String = "s_Email"
		Public Const Mobile As String = "s_Mobile"
		Public Const Notes As String = "s_Notes"
		Public Const Country As String = "s_Country"
		Public Const ContactPerson As String = "s_ContactPerson"
		Public Const ShipToText As String = "s_ShipToText"

	End Class
	#End Region		
	
#Region "Properties" 
	''' <summary>
	''' Typed accessors read and write the current row through the base GetInteger and SetInteger,
	''' by column name. How a null column reads back is decided by the base class, so code that must
	''' tell null apart uses the s_ form or IsColumnNull.
	''' </summary>
	Public Overridable Property BidItemsSiteId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.BidItemsSiteId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.BidItemsSiteId, Value)
		End Set
	End Property

	Public Overridable Property BidItemId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.BidItemId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.BidItemId, Value)
		End Set
	End Property

	''' <summary>
	''' String columns go through GetString and SetString. No length check is made here against the
	''' Parameters sizes.
	''' </summary>
	Public Overridable Property Name As String
		Get
			Return MyBase.GetString(ColumnNames.Name)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Name, Value)
		End Set
	End Property

	Public Overridable Property Address As String
		Get
			Return MyBase.GetString(ColumnNames.Address)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Address, Value)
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

	Public Overridable Property State As String
		Get
			Return MyBase.GetString(ColumnNames.State)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.State, Value)
		End Set
	End Property

	Public Overridable Property Zip As String
		Get
			Return MyBase.GetString(ColumnNames.Zip)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Zip, Value)
		End Set
	End Property

	Public Overridable Property Phone As String
		Get
			Return MyBase.GetString(ColumnNames.Phone)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Phone, Value)
		End Set
	End Property

	Public Overridable Property Fax As String
		Get
			Return MyBase.GetString(ColumnNames.Fax)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Fax, Value)
		End Set
	End Property

	Public Overridable Property Email As String
		Get
			Return MyBase.GetString(ColumnNames.Email)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Email, Value)
		End Set
	End Property

	Public Overridable Property Mobile As String
		Get
			Return MyBase.GetString(ColumnNames.Mobile)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Mobile, Value)
		End Set
	End Property

	Public Overridable Property Notes As String
		Get
			Return MyBase.GetString(ColumnNames.Notes)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Notes, Value)
		End Set
	End Property

	Public Overridable Property Country As String
		Get
			Return MyBase.GetString(ColumnNames.Country)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Country, Value)
		End Set
	End Property

	Public Overridable Property ContactPerson As String
		Get
			Return MyBase.GetString(ColumnNames.ContactPerson)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.ContactPerson, Value)
		End Set
	End Property

	''' <summary>
	''' These setters are also the target of the s_ setters below, so logic added in an override
	''' runs for both typed and text assignment.
	''' </summary>
	Public Overridable Property ShipToText As String
		Get
			Return MyBase.GetString(ColumnNames.ShipToText)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.ShipToText, Value)
		End Set
	End Property


#End Region  

#Region "String Properties" 

	''' <summary>
	''' Text view of the key. A null column reads as String.Empty; otherwise the base formats the
	''' integer. Setting String.Empty, or Nothing, makes the column null, because VB compares
	''' Nothing as equal to an empty string. Any other text is converted by SetIntegerAsString, and
	''' the result is stored through the BidItemsSiteId property; for example, "12" ends up as 12.
	''' </summary>
	Public Overridable Property s_BidItemsSiteId As String
		Get
			If Me.IsColumnNull(ColumnNames.BidItemsSiteId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.BidItemsSiteId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.BidItemsSiteId)
			Else
				Me.BidItemsSiteId = MyBase.SetIntegerAsString(ColumnNames.BidItemsSiteId, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same rule for BidItemId: "" clears the column to null, while "5" is converted and stores 5
	''' through BidItemId.
	''' </summary>
	Public Overridable Property s_BidItemId As String
		Get
			If Me.IsColumnNull(ColumnNames.BidItemId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.BidItemId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.BidItemId)
			Else
				Me.BidItemId = MyBase.SetIntegerAsString(ColumnNames.BidItemId, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' For text columns, this rule means an empty Name cannot be saved as an empty string through
	''' this property; it becomes null. A single space is not equal to String.Empty, so it is passed
	''' on to SetStringAsString.
	''' </summary>
	Public Overridable Property s_Name As String
		Get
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
				Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Address As String
		Get
			If Me.IsColumnNull(ColumnNames.Address) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Address)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Address)
			Else
				Me.Address = MyBase.SetStringAsString(ColumnNames.Address, Value)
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
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.City)
			Else
				Me.City = MyBase.SetStringAsString(ColumnNames.City, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_State As String
		Get
			If Me.IsColumnNull(ColumnNames.State) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.State)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.State)
			Else
				Me.State = MyBase.SetStringAsString(ColumnNames.State, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Round-trips cleanly: reading a null Zip gives String.Empty, and writing that result back
	''' leaves the column null.
	''' </summary>
	Public Overridable Property s_Zip As String
		Get
			If Me.IsColumnNull(ColumnNames.Zip) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Zip)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Zip)
			Else
				Me.Zip = MyBase.SetStringAsString(ColumnNames.Zip, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Phone As String
		Get
			If Me.IsColumnNull(ColumnNames.Phone) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Phone)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Phone)
			Else
				Me.Phone = MyBase.SetStringAsString(ColumnNames.Phone, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Fax As String
		Get
			If Me.IsColumnNull(ColumnNames.Fax) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Fax)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Fax)
			Else
				Me.Fax = MyBase.SetStringAsString(ColumnNames.Fax, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Email As String
		Get
			If Me.IsColumnNull(ColumnNames.Email) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Email)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Email)
			Else
				Me.Email = MyBase.SetStringAsString(ColumnNames.Email, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Mobile As String
		Get
			If Me.IsColumnNull(ColumnNames.Mobile) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Mobile)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Mobile)
			Else
				Me.Mobile = MyBase.SetStringAsString(ColumnNames.Mobile, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Notes As String
		Get
			If Me.IsColumnNull(ColumnNames.Notes) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Notes)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Notes)
			Else
				Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Country As String
		Get
			If Me.IsColumnNull(ColumnNames.Country) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Country)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.Country)
			Else
				Me.Country = MyBase.SetStringAsString(ColumnNames.Country, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_ContactPerson As String
		Get
			If Me.IsColumnNull(ColumnNames.ContactPerson) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.ContactPerson)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.ContactPerson)
			Else
				Me.ContactPerson = MyBase.SetStringAsString(ColumnNames.ContactPerson, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Last of the text properties. Like the others, it routes non-empty input through the typed
	''' ShipToText property, and setting s_ShipToText = "" marks the column null instead of storing
	''' an empty string.
	''' </summary>
	Public Overridable Property s_ShipToText As String
		Get
			If Me.IsColumnNull(ColumnNames.ShipToText) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.ShipToText)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				Me.SetColumnNull(ColumnNames.ShipToText)
			Else
				Me.ShipToText = MyBase.SetStringAsString(ColumnNames.ShipToText, Value)
			End If
		End Set
	End Property


#End Region  

End Class
