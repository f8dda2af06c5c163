' Maps the ClientSite table onto a dOOdads SqlClientEntity. Typed and string-form properties read
' and write the entity's current row, and two fluent clause objects queue filter and aggregate
' parameters on the entity's Query. Stored-procedure helpers load rows and build the insert,
' update and delete commands. Every nested helper is keyed by the same seventeen column names in
' ColumnNames, and every SqlParameter here comes fresh from the Parameters class. Where and
' Aggregate are built on first access and cache one parameter per column; FlushData discards both,
' and each clause's reset method clears its cache and the query's queued parameters together.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Entity-wide state lives on the inherited base rather than here: the row storage behind the Get
''' and Set helpers, the Query object both clauses write into, and the SchemaStoredProcedure prefix
''' used in every procedure name. Being MustInherit, this class is used only through a concrete
''' subclass.
''' </summary>
Public MustInherit Class _ClientSite
	Inherits SqlClientEntity

	Public Sub New()
		' Both names are assigned in the constructor so they are in place before any load or query
		' runs on a new instance. Renaming the table means changing both strings here and the
		' proc_ClientSite procedure names further down.
		Me.QuerySource = "ClientSite"
		Me.MappingName = "ClientSite"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Fluent filter builder bound to one entity. Each column property returns a WhereParameter
    ''' that is already registered on the entity's Query, so the caller works on an object the query
    ''' already holds.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			' The entity arrives as a BusinessEntity because the Where property passes Me. Every
			' condition built through this clause ends up in that entity's Query.
			Me._entity = entity
		End Sub

		''' <summary>
		''' Built once per clause and then reused. Its properties reach the entity through the
		''' back-reference to this clause.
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
		''' Uncached counterpart of the WhereClause properties: every read builds and registers a
		''' new WhereParameter. Reading TearOff.Zip twice therefore queues two Zip conditions, which
		''' allows, for example, two bounds on the same column.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
	
			Public ReadOnly Property ClientSiteId() As WhereParameter
				Get
					' Each condition pairs the column name, a fresh SqlParameter carrying the
					' name, type and size from Parameters, and Operand.Equal as its starting
					' operand.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientSiteId, Parameters.ClientSiteId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter, so merely reading the property
					' changes the query. A read made only to inspect the object still adds a
					' condition.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ClientId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property CountryCodeId() As WhereParameter
				Get
					' The parameter built here is SmallInt, matching the Short CountryCodeId
					' property, unlike the Int identifiers around it.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CountryCodeId, Parameters.CountryCodeId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property ShipToID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ShipToID, Parameters.ShipToID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ShipToText() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ShipToText, Parameters.ShipToText, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference to the owning clause, used only to reach that clause's private
			''' _entity from this nested class.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	' TearOff's
		
		''' <summary>
		''' The first read delegates to TearOff, which queues one condition; later reads return the
		''' same cached object. Reading Where.City three times therefore queues one City condition,
		''' whereas TearOff.City read three times queues three.
		''' </summary>
		Public ReadOnly Property ClientSiteId() As WhereParameter 
			Get
				If _ClientSiteId_W Is Nothing Then
					_ClientSiteId_W = TearOff.ClientSiteId
				End If
				Return _ClientSiteId_W
			End Get
		End Property

		Public ReadOnly Property ClientId() As WhereParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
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

		Public ReadOnly Property CountryCodeId() As WhereParameter 
			Get
				If _CountryCodeId_W Is Nothing Then
					_CountryCodeId_W = TearOff.CountryCodeId
				End If
				Return _CountryCodeId_W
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

		Public ReadOnly Property ShipToID() As WhereParameter 
			Get
				If _ShipToID_W Is Nothing Then
					_ShipToID_W = TearOff.ShipToID
				End If
				Return _ShipToID_W
			End Get
		End Property

		Public ReadOnly Property ShipToText() As WhereParameter 
			Get
				If _ShipToText_W Is Nothing Then
					_ShipToText_W = TearOff.ShipToText
				End If
				Return _ShipToText_W
			End Get
		End Property

		''' <summary>
		''' A field holding Nothing means no condition for that column has been queued through the
		''' cached property since the last reset.
		''' </summary>
		Private _ClientSiteId_W As WhereParameter = Nothing
		Private _ClientId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Address_W As WhereParameter = Nothing
		Private _City_W As WhereParameter = Nothing
		Private _State_W As WhereParameter = Nothing
		Private _Zip_W As WhereParameter = Nothing
		Private _Phone_W As WhereParameter = Nothing
		Private _Fax_W As WhereParameter = Nothing
		Private _Email_W As WhereParameter = Nothing
		Private _Mobile_W As WhereParameter = Nothing
		Private _CountryCodeId_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing
		Private _Country_W As WhereParameter = Nothing
		Private _ContactPerson_W As WhereParameter = Nothing
		Private _ShipToID_W As WhereParameter = Nothing
		Private _ShipToText_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and the query's queued where parameters together. Clearing
		''' only the caches would leave old conditions queued, and a new read would add a second one
		''' beside them. Flushing only the query would leave the cached properties returning objects
		''' queued before the flush.
		''' </summary>
		Public Sub WhereClauseReset()

		_ClientSiteId_W = Nothing
		_ClientId_W = Nothing
		_Name_W = Nothing
		_Address_W = Nothing
		_City_W = Nothing
		_State_W = Nothing
		_Zip_W = Nothing
		_Phone_W = Nothing
		_Fax_W = Nothing
		_Email_W = Nothing
		_Mobile_W = Nothing
		_CountryCodeId_W = Nothing
		_Notes_W = Nothing
		_Country_W = Nothing
		_ContactPerson_W = Nothing
		_ShipToID_W = Nothing
		_ShipToText_W = Nothing
			' Conditions added through TearOff are never cached in this clause, so this query-side
			' flush is the only step in the reset that can touch them.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The entity whose Query receives every condition built by this clause and its tear-off.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' One WhereClause per entity, created lazily with Me. It keeps its caches until FlushData
    ''' drops it or WhereClauseReset empties it.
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
    ''' Stays Nothing until Where is first read. FlushData sets it back to Nothing.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Same pattern as WhereClause, but for aggregate parameters. Each AggregateParameter is built
    ''' from the column name and a fresh SqlParameter only, with no operand.
    ''' </summary>
    Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			' The entity is passed in by the Aggregate property as Me. Its Query collects every
			' aggregate parameter built here.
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
		''' Uncached: every read of one of its properties builds and queues another
		''' AggregateParameter, so the same column can be aggregated more than once.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property ClientSiteId() As AggregateParameter
			Get
				' The parameter definition comes from Parameters, so it has the same name, type
				' and size as the one used for where conditions and commands.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientSiteId, Parameters.ClientSiteId)
				' As with the where tear-off, reading the property is enough to add the aggregate
				' to the query.
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ClientId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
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

		Public ReadOnly Property CountryCodeId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CountryCodeId, Parameters.CountryCodeId)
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

		Public ReadOnly Property ShipToID() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ShipToID, Parameters.ShipToID)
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
		#End Region	'	AggregateParameter TearOff's

		''' <summary>
		''' The first read queues one aggregate for the column through TearOff, and later reads
		''' return that same object. Repeated reads of Aggregate.ClientSiteId therefore never queue
		''' duplicates.
		''' </summary>
		Public ReadOnly Property ClientSiteId() As AggregateParameter 
			Get
				If _ClientSiteId_W Is Nothing Then
					_ClientSiteId_W = TearOff.ClientSiteId
				End If
				Return _ClientSiteId_W
			End Get
		End Property

		Public ReadOnly Property ClientId() As AggregateParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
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

		Public ReadOnly Property CountryCodeId() As AggregateParameter 
			Get
				If _CountryCodeId_W Is Nothing Then
					_CountryCodeId_W = TearOff.CountryCodeId
				End If
				Return _CountryCodeId_W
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

		Public ReadOnly Property ShipToID() As AggregateParameter 
			Get
				If _ShipToID_W Is Nothing Then
					_ShipToID_W = TearOff.ShipToID
				End If
				Return _ShipToID_W
			End Get
		End Property

		Public ReadOnly Property ShipToText() As AggregateParameter 
			Get
				If _ShipToText_W Is Nothing Then
					_ShipToText_W = TearOff.ShipToText
				End If
				Return _ShipToText_W
			End Get
		End Property

		''' <summary>
		''' Nothing means no aggregate for that column has been queued through the cached property
		''' since the last reset.
		''' </summary>
		Private _ClientSiteId_W As AggregateParameter = Nothing
		Private _ClientId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Address_W As AggregateParameter = Nothing
		Private _City_W As AggregateParameter = Nothing
		Private _State_W As AggregateParameter = Nothing
		Private _Zip_W As AggregateParameter = Nothing
		Private _Phone_W As AggregateParameter = Nothing
		Private _Fax_W As AggregateParameter = Nothing
		Private _Email_W As AggregateParameter = Nothing
		Private _Mobile_W As AggregateParameter = Nothing
		Private _CountryCodeId_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing
		Private _Country_W As AggregateParameter = Nothing
		Private _ContactPerson_W As AggregateParameter = Nothing
		Private _ShipToID_W As AggregateParameter = Nothing
		Private _ShipToText_W As AggregateParameter = Nothing

		''' <summary>
		''' Resets the aggregate caches and the query's aggregate list together, for the same reason
		''' as WhereClauseReset. The where conditions are left untouched.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientSiteId_W = Nothing
		_ClientId_W = Nothing
		_Name_W = Nothing
		_Address_W = Nothing
		_City_W = Nothing
		_State_W = Nothing
		_Zip_W = Nothing
		_Phone_W = Nothing
		_Fax_W = Nothing
		_Email_W = Nothing
		_Mobile_W = Nothing
		_CountryCodeId_W = Nothing
		_Notes_W = Nothing
		_Country_W = Nothing
		_ContactPerson_W = Nothing
		_ShipToID_W = Nothing
		_ShipToText_W = Nothing
			' Aggregates added through TearOff are not cached here, so only this query-side flush
			' can affect them.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    ''' <summary>
    ''' Lazily creates one AggregateClause bound to this entity. It is discarded by FlushData.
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

	''' <summary>
	''' Adds no behaviour of its own and forwards to the base, so a subclass override that calls
	''' MyBase still reaches the library's AddNew.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	''' <summary>
	''' Both clause objects are dropped before the base flush. The next read of Where or Aggregate
	''' then builds a clause with empty caches instead of handing back parameters cached before the
	''' flush. WhereClauseReset and AggregateClauseReset are not called here.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Loads every row through a stored procedure with no parameters, and returns the Boolean from
	''' LoadFromSql unchanged.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing		
		
    	
    	' The brackets enclose the schema prefix and the procedure name together. LoadByPrimaryKey
    	' and the three command builders build their names the same way, so a change to
    	' SchemaStoredProcedure affects all five.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientSiteLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	''' <summary>
	''' 	Loads a single row of via the primary key
	''' </summary>
	''' <param name="ClientSiteId"></param>
	''' <returns>Returns true on success, false on failure</returns>
	Public Overridable Function LoadByPrimaryKey(ByVal ClientSiteId As Integer) As Boolean

		' The ListDictionary is keyed by a fresh SqlParameter definition and maps it to the value
		' to send.
		Dim parameters As ListDictionary = New ListDictionary()
		' For example, LoadByPrimaryKey(42) yields one entry mapping the Int parameter
		' @ClientSiteId to 42. The result of LoadFromSql is then returned as is.
		parameters.Add(_ClientSite.Parameters.ClientSiteId, ClientSiteId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientSiteLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every call. In ADO.NET a SqlParameter can belong
	''' to only one SqlParameterCollection, so fresh objects let one definition be added to the
	''' insert, update and delete commands and to where and aggregate parameters without conflict.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ClientSiteId As SqlParameter
			Get
				' Int and SmallInt are fixed-size types, so their size is passed as 0.
				Return New SqlParameter("@ClientSiteId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ClientId As SqlParameter
			Get
				Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' For NVarChar the size is a length in characters. If the width of a column
				' changes in the database, its size here must change with it.
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Address As SqlParameter
			Get
				Return New SqlParameter("@Address", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property City As SqlParameter
			Get
				Return New SqlParameter("@City", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property State As SqlParameter
			Get
				Return New SqlParameter("@State", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Zip As SqlParameter
			Get
				' Zip is the narrowest text column, at 20 characters.
				Return New SqlParameter("@Zip", SqlDbType.NVarChar, 20)
			End Get
		End Property
		
		Public Shared ReadOnly Property Phone As SqlParameter
			Get
				Return New SqlParameter("@Phone", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fax As SqlParameter
			Get
				Return New SqlParameter("@Fax", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Email As SqlParameter
			Get
				Return New SqlParameter("@Email", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Mobile As SqlParameter
			Get
				Return New SqlParameter("@Mobile", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property CountryCodeId As SqlParameter
			Get
				Return New SqlParameter("@CountryCodeId", SqlDbType.SmallInt, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Notes As SqlParameter
			Get
				Return New SqlParameter("@Notes", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property Country As SqlParameter
			Get
				Return New SqlParameter("@Country", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property ContactPerson As SqlParameter
			Get
				' ContactPerson is the widest text column, at 150 characters. Country and
				' ShipToText are 50.
				Return New SqlParameter("@ContactPerson", SqlDbType.NVarChar, 150)
			End Get
		End Property
		
		Public Shared ReadOnly Property ShipToID As SqlParameter
			Get
				Return New SqlParameter("@ShipToID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ShipToText As SqlParameter
			Get
				Return New SqlParameter("@ShipToText", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
	End Class
	#End Region	
	
#Region "ColumnNames"
	''' <summary>
	''' Database column names. They are used as the keys for the row Get and Set helpers, the column
	''' of each where and aggregate parameter, and the SourceColumn of every command parameter.
	''' </summary>
	Public class ColumnNames
		
		Public Const ClientSiteId As String = "ClientSiteId"
		Public Const ClientId As String = "ClientId"
		Public Const Name As String = "Name"
		Public Const Address As String = "Address"
		Public Const City As String = "City"
		Public Const State As String = "State"
		Public Const Zip As String = "Zip"
		Public Const Phone As String = "Phone"
		Public Const Fax As String = "Fax"
		Public Const Email As String = "Email"
		Public Const Mobile As String = "Mobile"
		Public Const CountryCodeId As String = "CountryCodeId"
		Public Const Notes As String = "Notes"
		Public Const Country As String = "Country"
		Public Const ContactPerson As String = "ContactPerson"
		Public Const ShipToID As String = "ShipToID"
		Public Const ShipToText As String = "ShipToText"

		''' <summary>
		''' Builds its lookup table once and then only reads it. Keys and values are both
		''' ColumnNames constants, so each of the seventeen known names maps to the same string, for
		''' example "City" to "City". An unknown name, or one in different case such as "city",
		''' finds no entry in the case-sensitive Hashtable and returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Every caller enters this lock before reading the table. A thread that arrives while
			' another is filling it waits, so no caller sees a half-filled table.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				
				' Inside ColumnNames the unqualified ClientSiteId resolves to this class's own
				' constant, so the key and the value are the same string.
				ht(ClientSiteId) = _ClientSite.ColumnNames.ClientSiteId
				ht(ClientId) = _ClientSite.ColumnNames.ClientId
				ht(Name) = _ClientSite.ColumnNames.Name
				ht(Address) = _ClientSite.ColumnNames.Address
				ht(City) = _ClientSite.ColumnNames.City
				ht(State) = _ClientSite.ColumnNames.State
				ht(Zip) = _ClientSite.ColumnNames.Zip
				ht(Phone) = _ClientSite.ColumnNames.Phone
				ht(Fax) = _ClientSite.ColumnNames.Fax
				ht(Email) = _ClientSite.ColumnNames.Email
				ht(Mobile) = _ClientSite.ColumnNames.Mobile
				ht(CountryCodeId) = _ClientSite.ColumnNames.CountryCodeId
				ht(Notes) = _ClientSite.ColumnNames.Notes
				ht(Country) = _ClientSite.ColumnNames.Country
				ht(ContactPerson) = _ClientSite.ColumnNames.ContactPerson
				ht(ShipToID) = _ClientSite.ColumnNames.ShipToID
				ht(ShipToText) = _ClientSite.ColumnNames.ShipToText

			End If
			End SyncLock
			
			' The read happens after the lock is released, which works because nothing writes the
			' table once it is filled.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by all instances. It is filled on the first call and never cleared.
		''' </summary>
		Shared Private ht As Hashtable = Nothing
					
	End Class
#End Region	

#Region "PropertyNames"
	''' <summary>
	''' Names of the typed properties. Each one is spelled exactly like its column in ColumnNames.
	''' </summary>
	Public class PropertyNames
		
		Public Const ClientSiteId As String = "ClientSiteId"
		Public Const ClientId As String = "ClientId"
		Public Const Name As String = "Name"
		Public Const Address As String = "Address"
		Public Const City As String = "City"
		Public Const State As String = "State"
		Public Const Zip As String = "Zip"
		Public Const Phone As String = "Phone"
		Public Const Fax As String = "Fax"
		Public Const Email As String = "Email"
		Public Const Mobile As String = "Mobile"
		Public Const CountryCodeId As String = "CountryCodeId"
		Public Const Notes As String = "Notes"
		Public Const Country As String = "Country"
		Public Const ContactPerson As String = "ContactPerson"
		Public Const ShipToID As String = "ShipToID"
		Public Const ShipToText As String = "ShipToText"

		''' <summary>
		''' Keys and values are both PropertyNames constants, so a known name comes back unchanged,
		''' and an unknown one comes back as Nothing. The result matches the column name only
		''' because each property is spelled like its column.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				
				ht(ClientSiteId) = _ClientSite.PropertyNames.ClientSiteId
				ht(ClientId) = _ClientSite.PropertyNames.ClientId
				ht(Name) = _ClientSite.PropertyNames.Name
				ht(Address) = _ClientSite.PropertyNames.Address
				ht(City) = _ClientSite.PropertyNames.City
				ht(State) = _ClientSite.PropertyNames.State
				ht(Zip) = _ClientSite.PropertyNames.Zip
				ht(Phone) = _ClientSite.PropertyNames.Phone
				ht(Fax) = _ClientSite.PropertyNames.Fax
				ht(Email) = _ClientSite.PropertyNames.Email
				ht(Mobile) = _ClientSite.PropertyNames.Mobile
				ht(CountryCodeId) = _ClientSite.PropertyNames.CountryCodeId
				ht(Notes) = _ClientSite.PropertyNames.Notes
				ht(Country) = _ClientSite.PropertyNames.Country
				ht(ContactPerson) = _ClientSite.PropertyNames.ContactPerson
				ht(ShipToID) = _ClientSite.PropertyNames.ShipToID
				ht(ShipToText) = _ClientSite.PropertyNames.ShipToText

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		''' <summary>
		''' This table is separate from the one in ColumnNames, and it is built under a lock on this
		''' class's own type.
		''' </summary>
		Shared Private ht As Hashtable = Nothing
					
	End Class	
#End Region	

#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-form properties, each formed as "s_" plus the typed property name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ClientSiteId As String = "s_ClientSiteId"
		Public Const ClientId As String = "s_ClientId"
		Public Const Name As String = "s_Name"
		Public Const Address As String = "s_Address"
		Public Const City As String = "s_City"
		Public Const State As String = "s_State"
		Public Const Zip As String = "s_Zip"
		Public Const Phone As String = "s_Phone"
		Public Const Fax As String = "s_Fax"
		Public Const Email As String = "s_Email"
		Public Const Mobile As String = "s_Mobile"
		Public Const CountryCodeId As String = "s_CountryCodeId"
		Public Const Notes As String = "s_Notes"
		Public Const Country As String = "s_Country"
		Public Const ContactPerson As String = "s_ContactPerson"
		Public Const ShipToID As String = "s_ShipToID"
		Public Const ShipToText As String = "s_ShipToText"

	End Class	
#End Region		
	
#Region "Properties" 
		''' <summary>
		''' The typed accessors read and write the current row through base helpers keyed by column
		''' name. They are Overridable, and the string-form setters assign through them, so a
		''' subclass override also sees values that arrive as text.
		''' </summary>
		Public Overridable Property ClientSiteId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ClientSiteId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ClientSiteId, Value)
			End Set
		End Property

		Public Overridable Property ClientId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ClientId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ClientId, Value)
			End Set
		End Property

		Public Overridable Property Name As String
			Get
				Return MyBase.GetString(ColumnNames.Name)
			End Get
			Set
				MyBase.SetString(ColumnNames.Name, Value)
			End Set
		End Property

		Public Overridable Property Address As String
			Get
				Return MyBase.GetString(ColumnNames.Address)
			End Get
			Set
				MyBase.SetString(ColumnNames.Address, Value)
			End Set
		End Property

		Public Overridable Property City As String
			Get
				Return MyBase.GetString(ColumnNames.City)
			End Get
			Set
				MyBase.SetString(ColumnNames.City, Value)
			End Set
		End Property

		Public Overridable Property State As String
			Get
				Return MyBase.GetString(ColumnNames.State)
			End Get
			Set
				MyBase.SetString(ColumnNames.State, Value)
			End Set
		End Property

		Public Overridable Property Zip As String
			Get
				Return MyBase.GetString(ColumnNames.Zip)
			End Get
			Set
				MyBase.SetString(ColumnNames.Zip, Value)
			End Set
		End Property

		Public Overridable Property Phone As String
			Get
				Return MyBase.GetString(ColumnNames.Phone)
			End Get
			Set
				MyBase.SetString(ColumnNames.Phone, Value)
			End Set
		End Property

		Public Overridable Property Fax As String
			Get
				Return MyBase.GetString(ColumnNames.Fax)
			End Get
			Set
				MyBase.SetString(ColumnNames.Fax, Value)
			End Set
		End Property

		Public Overridable Property Email As String
			Get
				Return MyBase.GetString(ColumnNames.Email)
			End Get
			Set
				MyBase.SetString(ColumnNames.Email, Value)
			End Set
		End Property

		Public Overridable Property Mobile As String
			Get
				Return MyBase.GetString(ColumnNames.Mobile)
			End Get
			Set
				MyBase.SetString(ColumnNames.Mobile, Value)
			End Set
		End Property

		''' <summary>
		''' Short matches the SmallInt parameter defined for this column. Widening one of them
		''' without the other would make the property and the command disagree.
		''' </summary>
		Public Overridable Property CountryCodeId As Short
			Get
				Return MyBase.GetShort(ColumnNames.CountryCodeId)
			End Get
			Set
				MyBase.SetShort(ColumnNames.CountryCodeId, Value)
			End Set
		End Property

		Public Overridable Property Notes As String
			Get
				Return MyBase.GetString(ColumnNames.Notes)
			End Get
			Set
				MyBase.SetString(ColumnNames.Notes, Value)
			End Set
		End Property

		Public Overridable Property Country As String
			Get
				Return MyBase.GetString(ColumnNames.Country)
			End Get
			Set
				MyBase.SetString(ColumnNames.Country, Value)
			End Set
		End Property

		Public Overridable Property ContactPerson As String
			Get
				Return MyBase.GetString(ColumnNames.ContactPerson)
			End Get
			Set
				MyBase.SetString(ColumnNames.ContactPerson, Value)
			End Set
		End Property

		''' <summary>
		''' ShipToID is an Int column like the two identifiers at the top, and it uses the same
		''' integer helpers.
		''' </summary>
		Public Overridable Property ShipToID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ShipToID)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.ShipToID, Value)
			End Set
		End Property

		Public Overridable Property ShipToText As String
			Get
				Return MyBase.GetString(ColumnNames.ShipToText)
			End Get
			Set
				MyBase.SetString(ColumnNames.ShipToText, Value)
			End Set
		End Property


#End Region  
	
#Region "String Properties" 

		''' <summary>
		''' Lets a caller treat the column as text. A null column reads as String.Empty, and any
		''' other value as the base helper's string form.
		''' </summary>
		Public Overridable Property s_ClientSiteId As String
			Get
				If Me.IsColumnNull(ColumnNames.ClientSiteId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ClientSiteId)
				End If
			End Get
			Set
				' With VB's = operator, Nothing and String.Empty compare as equal, so assigning
				' either one stores NULL in the column. The round trip is stable: a null column
				' reads as "", and writing "" back leaves it null.
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ClientSiteId)
				Else
					' Non-empty text goes to SetIntegerAsString, and its result is assigned
					' through the Overridable ClientSiteId property rather than written to the row
					' directly.
					Me.ClientSiteId = MyBase.SetIntegerAsString(ColumnNames.ClientSiteId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ClientId As String
			Get
				If Me.IsColumnNull(ColumnNames.ClientId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ClientId)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ClientId)
				Else
					Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Because empty text is turned into NULL, this property can never store an empty string in
		''' a text column. The typed Name property is the only path for that here.
		''' </summary>
		Public Overridable Property s_Name As String
			Get
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					' The result of SetStringAsString is routed through the Overridable Name
					' property, like every other string-form setter in this region.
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.State)
				Else
					Me.State = MyBase.SetStringAsString(ColumnNames.State, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Zip As String
			Get
				If Me.IsColumnNull(ColumnNames.Zip) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Zip)
				End If
			End Get
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.Mobile)
				Else
					Me.Mobile = MyBase.SetStringAsString(ColumnNames.Mobile, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Uses the Short helpers so that text such as "44" ends up in the Short CountryCodeId
		''' property.
		''' </summary>
		Public Overridable Property s_CountryCodeId As String
			Get
				If Me.IsColumnNull(ColumnNames.CountryCodeId) Then
					Return String.Empty
				Else
					Return MyBase.GetShortAsString(ColumnNames.CountryCodeId)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.CountryCodeId)
				Else
					Me.CountryCodeId = MyBase.SetShortAsString(ColumnNames.CountryCodeId, Value)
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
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
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ContactPerson)
				Else
					Me.ContactPerson = MyBase.SetStringAsString(ColumnNames.ContactPerson, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same handling as the other integer identifiers: empty text nulls the column, and
		''' anything else passes through SetIntegerAsString into ShipToID.
		''' </summary>
		Public Overridable Property s_ShipToID As String
			Get
				If Me.IsColumnNull(ColumnNames.ShipToID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ShipToID)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ShipToID)
				Else
					Me.ShipToID = MyBase.SetIntegerAsString(ColumnNames.ShipToID, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The last string-form property. Its empty-text and null rules are the same as for every
		''' other column in this region.
		''' </summary>
		Public Overridable Property s_ShipToText As String
			Get
				If Me.IsColumnNull(ColumnNames.ShipToText) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ShipToText)
				End If
			End Get
			Set
				If value = String.Empty Then
					Me.SetColumnNull(ColumnNames.ShipToText)
				Else
					Me.ShipToText = MyBase.SetStringAsString(ColumnNames.ShipToText, Value)
				End If
			End Set
		End Property


#End Region  		

#Region "IDataParameter"
	''' <summary>
	''' Each call builds a new command around the insert procedure, loads it with the same full
	''' parameter list as the update command, and then changes only the key's direction.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As System.Data.IDbCommand

		Dim cmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientSiteInsert]" 
		
		Me.CreateParameters(cmd)
		
		' This lookup by parameter name must come after CreateParameters, because the name indexer
		' of SqlParameterCollection throws when the name is absent. Marking the key as Output lets
		' whatever the procedure writes to @ClientSiteId be copied back to the row's ClientSiteId
		' column through its SourceColumn.
		cmd.Parameters(Parameters.ClientSiteId.ParameterName).Direction = ParameterDirection.Output		
		
		Return cmd
		
	End Function

	Protected Overrides Function GetUpdateCommand() As System.Data.IDbCommand

		Dim cmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientSiteUpdate]" 
		
		Me.CreateParameters(cmd)
		
		
		Return cmd
		
	End Function	
	
	''' <summary>
	''' The delete command carries only the key parameter, bound to the ClientSiteId column and its
	''' Current row version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As System.Data.IDbCommand

		Dim cmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientSiteDelete]" 
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientSiteId)
		p.SourceColumn = ColumnNames.ClientSiteId
		p.SourceVersion = DataRowVersion.Current

		
		Return cmd
		
	End Function	
	
	''' <summary>
	''' Adds one parameter per column, seventeen in all, for the insert and update commands.
	''' SourceColumn ties each parameter to the row column of the same name, and
	''' DataRowVersion.Current reads the edited values rather than the originals. Adding a column
	''' means extending this list along with Parameters, ColumnNames and the two property regions.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		' The key is added like any other input here. GetInsertCommand later flips only this
		' parameter to Output.
		p = cmd.Parameters.Add(Parameters.ClientSiteId)
		p.SourceColumn = ColumnNames.ClientSiteId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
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

		' CountryCodeId is the only SmallInt parameter in the list. It is filled from the column
		' read by the Short CountryCodeId property.
		p = cmd.Parameters.Add(Parameters.CountryCodeId)
		p.SourceColumn = ColumnNames.CountryCodeId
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

		p = cmd.Parameters.Add(Parameters.ShipToID)
		p.SourceColumn = ColumnNames.ShipToID
		p.SourceVersion = DataRowVersion.Current

		' ShipToText is the last parameter added, matching the last entry in ColumnNames.
		p = cmd.Parameters.Add(Parameters.ShipToText)
		p.SourceColumn = ColumnNames.ShipToText
		p.SourceVersion = DataRowVersion.Current


	End Sub	
#End Region	
	
End Class
End Namespace
