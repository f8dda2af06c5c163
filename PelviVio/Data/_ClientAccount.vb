' Maps the ClientAccount table onto an entity base class that subclasses complete, with column
' values read and written on the entity's current row through the base class's typed getters and
' setters. Loads and saves run through stored procedures whose names are the entity's
' SchemaStoredProcedure prefix followed by a fixed procedure name, all wrapped in one pair of
' square brackets. The nested WhereClause and AggregateClause objects build query criteria by
' adding parameter objects to the entity's Query, one per column. The Parameters, ColumnNames and
' PropertyNames classes supply the SqlParameter shapes and the name lookups that the clauses,
' loaders and command builders share. FlushData discards both clause objects so that cached
' criteria do not outlive a flush.
#Region "Namespaces"

Imports System.Collections.Specialized
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

#End Region

Namespace Data
Public MustInherit Class _ClientAccount
	Inherits SqlClientEntity

	''' <summary>
	''' The constructor sets QuerySource and MappingName to the same table name, so they are in
	''' place before any load or save method runs.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "ClientAccount"
		Me.MappingName = "ClientAccount"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Each column property adds an Equal filter to the owning entity's Query on first access and
    ''' caches it. Reading Where.Email twice therefore returns the same parameter and adds only one
    ''' Email filter until WhereClauseReset runs.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' The tear-off object is created once per clause and reused. Its properties do not cache,
		''' so each read through it adds another filter.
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
		''' Each getter builds a new WhereParameter from the column name, a fresh SqlParameter and
		''' the Equal operand, adds it to the query, and returns it so the caller can set its value
		''' or change its operand. Two reads of TearOff.CreatedDate add two CreatedDate filters,
		''' which lets one column be filtered twice.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property ClientId() As WhereParameter
				Get
					' Parameters.ClientId returns a new SqlParameter on every call, so no two
					' filters share a parameter object.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property CreatedDate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CreatedDate, Parameters.CreatedDate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property LastEditDate() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.LastEditDate, Parameters.LastEditDate, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property WorkAddressId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.WorkAddressId, Parameters.WorkAddressId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BillingAddressId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BillingAddressId, Parameters.BillingAddressId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Contact() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Contact, Parameters.Contact, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Nested classes may read the containing class's private members, which is how the
			''' getters reach _clause._entity.Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' On the first access this delegates to TearOff.ClientId, which adds the filter to the
		''' query. Later accesses return the cached parameter without adding it again.
		''' </summary>
		Public ReadOnly Property ClientId() As WhereParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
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

		Public ReadOnly Property CreatedDate() As WhereParameter 
			Get
				If _CreatedDate_W Is Nothing Then
					_CreatedDate_W = TearOff.CreatedDate
				End If
				Return _CreatedDate_W
			End Get
		End Property

		Public ReadOnly Property LastEditDate() As WhereParameter 
			Get
				If _LastEditDate_W Is Nothing Then
					_LastEditDate_W = TearOff.LastEditDate
				End If
				Return _LastEditDate_W
			End Get
		End Property

		Public ReadOnly Property WorkAddressId() As WhereParameter 
			Get
				If _WorkAddressId_W Is Nothing Then
					_WorkAddressId_W = TearOff.WorkAddressId
				End If
				Return _WorkAddressId_W
			End Get
		End Property

		Public ReadOnly Property BillingAddressId() As WhereParameter 
			Get
				If _BillingAddressId_W Is Nothing Then
					_BillingAddressId_W = TearOff.BillingAddressId
				End If
				Return _BillingAddressId_W
			End Get
		End Property

		Public ReadOnly Property Contact() As WhereParameter 
			Get
				If _Contact_W Is Nothing Then
					_Contact_W = TearOff.Contact
				End If
				Return _Contact_W
			End Get
		End Property

		''' <summary>
		''' A field holding Nothing means the filter for that column has not been added since
		''' creation or the last reset.
		''' </summary>
		Private _ClientId_W As WhereParameter = Nothing
		Private _Email_W As WhereParameter = Nothing
		Private _CreatedDate_W As WhereParameter = Nothing
		Private _LastEditDate_W As WhereParameter = Nothing
		Private _WorkAddressId_W As WhereParameter = Nothing
		Private _BillingAddressId_W As WhereParameter = Nothing
		Private _Contact_W As WhereParameter = Nothing

		''' <summary>
		''' Both halves of the reset are needed. Clearing only these fields would leave the old
		''' filters in the query, while flushing only the query would leave the properties returning
		''' parameters the query no longer holds, so those filters would never be re-added.
		''' </summary>
		Public Sub WhereClauseReset()

		_ClientId_W = Nothing
		_Email_W = Nothing
		_CreatedDate_W = Nothing
		_LastEditDate_W = Nothing
		_WorkAddressId_W = Nothing
		_BillingAddressId_W = Nothing
		_Contact_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' This holds the entity that the Where property passed in as Me. It is the only route from
		''' the clause to the Query.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' The clause is created lazily and reused until FlushData sets the field back to Nothing.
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
    ''' This mirrors WhereClause, except that it builds AggregateParameter objects, which take no
    ''' operand, and adds them through AddAggregateParameter.
    ''' </summary>
    Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' The tear-off is created once per clause. Each of its reads adds a new aggregate
		''' parameter instead of returning a cached one.
		''' </summary>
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
		''' Through this object, one column can appear in more than one aggregate because nothing is
		''' cached. The local variable is named where even though it holds an aggregate parameter.
		''' </summary>
		Public class TearOffAggregateParameter

		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub
	
		Public ReadOnly Property ClientId() As AggregateParameter
			Get
				' Each call pairs the column name with a newly created SqlParameter for that
				' column.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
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

		Public ReadOnly Property CreatedDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CreatedDate, Parameters.CreatedDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property LastEditDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LastEditDate, Parameters.LastEditDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property WorkAddressId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.WorkAddressId, Parameters.WorkAddressId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property BillingAddressId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BillingAddressId, Parameters.BillingAddressId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Contact() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Contact, Parameters.Contact)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			''' <summary>
			''' As in the where tear-off, this reaches the owning clause's private _entity to get at
			''' the Query.
			''' </summary>
			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' The first read adds the aggregate through TearOff. Later reads return the cached
		''' parameter, so each column is added once until AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property ClientId() As AggregateParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.ClientId
				End If
				Return _ClientId_W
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

		Public ReadOnly Property CreatedDate() As AggregateParameter 
			Get
				If _CreatedDate_W Is Nothing Then
					_CreatedDate_W = TearOff.CreatedDate
				End If
				Return _CreatedDate_W
			End Get
		End Property

		Public ReadOnly Property LastEditDate() As AggregateParameter 
			Get
				If _LastEditDate_W Is Nothing Then
					_LastEditDate_W = TearOff.LastEditDate
				End If
				Return _LastEditDate_W
			End Get
		End Property

		Public ReadOnly Property WorkAddressId() As AggregateParameter 
			Get
				If _WorkAddressId_W Is Nothing Then
					_WorkAddressId_W = TearOff.WorkAddressId
				End If
				Return _WorkAddressId_W
			End Get
		End Property

		Public ReadOnly Property BillingAddressId() As AggregateParameter 
			Get
				If _BillingAddressId_W Is Nothing Then
					_BillingAddressId_W = TearOff.BillingAddressId
				End If
				Return _BillingAddressId_W
			End Get
		End Property

		Public ReadOnly Property Contact() As AggregateParameter 
			Get
				If _Contact_W Is Nothing Then
					_Contact_W = TearOff.Contact
				End If
				Return _Contact_W
			End Get
		End Property

		''' <summary>
		''' A field holding Nothing means no aggregate has been added for that column since creation
		''' or the last reset.
		''' </summary>
		Private _ClientId_W As AggregateParameter = Nothing
		Private _Email_W As AggregateParameter = Nothing
		Private _CreatedDate_W As AggregateParameter = Nothing
		Private _LastEditDate_W As AggregateParameter = Nothing
		Private _WorkAddressId_W As AggregateParameter = Nothing
		Private _BillingAddressId_W As AggregateParameter = Nothing
		Private _Contact_W As AggregateParameter = Nothing

		''' <summary>
		''' Both the cache fields and the query's aggregate list are cleared, for the same reason as
		''' in WhereClauseReset: clearing only one would leave the properties and the query out of
		''' step.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ClientId_W = Nothing
		_Email_W = Nothing
		_CreatedDate_W = Nothing
		_LastEditDate_W = Nothing
		_WorkAddressId_W = Nothing
		_BillingAddressId_W = Nothing
		_Contact_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	''' <summary>
	''' The aggregate clause is created lazily and reused until FlushData clears it.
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
	''' This only defers to the base class and sets no default column values on the new row.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' The clause objects are dropped before the base flush. The next access to Where or Aggregate
	''' then builds new clauses with empty caches, instead of returning parameters that were cached
	''' before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' No parameters are passed, so parms is left as Nothing. The Boolean result is whatever
	''' LoadFromSql returns for this procedure.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parms As ListDictionary = Nothing
		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAccountLoadAll]", parms, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' This is Overridable, so a subclass can change how a single row is found by its key.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal ClientId As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		' The dictionary key is a SqlParameter object rather than a name string. Because each use
		' of Parameters.ClientId creates a new object, each call supplies a new key mapped to the
		' ClientId value.
		parms.Add(_ClientAccount.Parameters.ClientId, ClientId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ClientAccountLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter, so callers can change a parameter's direction or
	''' value without affecting another command or filter. The size is 0 for the fixed-size Int,
	''' DateTime and Bit types and 255 for the NVarChar Email column.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ClientId As SqlParameter
			Get
				Return New SqlParameter("@ClientId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Email As SqlParameter
			Get
				Return New SqlParameter("@Email", SqlDbType.NVarChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property CreatedDate As SqlParameter
			Get
				Return New SqlParameter("@CreatedDate", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property LastEditDate As SqlParameter
			Get
				Return New SqlParameter("@LastEditDate", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property WorkAddressId As SqlParameter
			Get
				Return New SqlParameter("@WorkAddressId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BillingAddressId As SqlParameter
			Get
				Return New SqlParameter("@BillingAddressId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Contact As SqlParameter
			Get
				Return New SqlParameter("@Contact", SqlDbType.Bit, 0)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' These constants are the database column names used by the clauses, the typed properties and
	''' the command builders.
	''' </summary>
	Public class ColumnNames
		
		Public Const ClientId As String = "ClientId"
		Public Const Email As String = "Email"
		Public Const CreatedDate As String = "CreatedDate"
		Public Const LastEditDate As String = "LastEditDate"
		Public Const WorkAddressId As String = "WorkAddressId"
		Public Const BillingAddressId As String = "BillingAddressId"
		Public Const Contact As String = "Contact"

		''' <summary>
		''' The lookup table is built once, on the first call. A name that is not in it returns
		''' Nothing, because the Hashtable indexer yields Nothing for a missing key. Since column
		''' and property names are identical here, ToPropertyName("Email") returns "Email", and
		''' ToPropertyName("Phone") returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locking on the type object keeps two first callers from building the table at the
			' same time. The read after the lock relies on ht already being fully filled.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ClientId) = _ClientAccount.PropertyNames.ClientId
				ht(Email) = _ClientAccount.PropertyNames.Email
				ht(CreatedDate) = _ClientAccount.PropertyNames.CreatedDate
				ht(LastEditDate) = _ClientAccount.PropertyNames.LastEditDate
				ht(WorkAddressId) = _ClientAccount.PropertyNames.WorkAddressId
				ht(BillingAddressId) = _ClientAccount.PropertyNames.BillingAddressId
				ht(Contact) = _ClientAccount.PropertyNames.Contact

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
 	End Class

	''' <summary>
	''' This does the reverse lookup, from property name to column name, and builds its own table
	''' lazily under its own lock, in the same way as ColumnNames.
	''' </summary>
	Public class PropertyNames
		
		Public Const ClientId As String = "ClientId"
		Public Const Email As String = "Email"
		Public Const CreatedDate As String = "CreatedDate"
		Public Const LastEditDate As String = "LastEditDate"
		Public Const WorkAddressId As String = "WorkAddressId"
		Public Const BillingAddressId As String = "BillingAddressId"
		Public Const Contact As String = "Contact"

		''' <summary>
		''' For the seven known names this returns the same string it was given. Any other name
		''' returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ClientId) = _ClientAccount.ColumnNames.ClientId
				ht(Email) = _ClientAccount.ColumnNames.Email
				ht(CreatedDate) = _ClientAccount.ColumnNames.CreatedDate
				ht(LastEditDate) = _ClientAccount.ColumnNames.LastEditDate
				ht(WorkAddressId) = _ClientAccount.ColumnNames.WorkAddressId
				ht(BillingAddressId) = _ClientAccount.ColumnNames.BillingAddressId
				ht(Contact) = _ClientAccount.ColumnNames.Contact

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		 
	End Class

	''' <summary>
	''' These are the names of the s_ string properties below. No lookup function is provided for
	''' them.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ClientId As String = "s_ClientId"
		Public Const Email As String = "s_Email"
		Public Const CreatedDate As String = "s_CreatedDate"
		Public Const LastEditDate As String = "s_LastEditDate"
		Public Const WorkAddressId As String = "s_WorkAddressId"
		Public Const BillingAddressId As String = "s_BillingAddressId"
		Public Const Contact As String = "s_Contact"

 	End Class

	#End Region	
	
	#Region "Properties" 
		''' <summary>
		''' Each typed property reads or writes the current row by column name through the base
		''' class's typed accessors. The properties are Overridable, so the s_ setters below also
		''' pass through any override.
		''' </summary>
		Public Overridable Property ClientId As Integer
			Get				
				Return MyBase.GetInteger(ColumnNames.ClientId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ClientId, Value)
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

	
		Public Overridable Property CreatedDate As Date
			Get				
				Return MyBase.GetDateTime(ColumnNames.CreatedDate)
			End Get
			Set(ByVal Value As Date)
				MyBase.SetDateTime(ColumnNames.CreatedDate, Value)
			End Set
		End Property

	
		Public Overridable Property LastEditDate As Date
			Get				
				Return MyBase.GetDateTime(ColumnNames.LastEditDate)
			End Get
			Set(ByVal Value As Date)
				MyBase.SetDateTime(ColumnNames.LastEditDate, Value)
			End Set
		End Property

	
		Public Overridable Property WorkAddressId As Integer
			Get				
				Return MyBase.GetInteger(ColumnNames.WorkAddressId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.WorkAddressId, Value)
			End Set
		End Property

	
		Public Overridable Property BillingAddressId As Integer
			Get				
				Return MyBase.GetInteger(ColumnNames.BillingAddressId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.BillingAddressId, Value)
			End Set
		End Property

	
		Public Overridable Property Contact As Boolean
			Get				
				Return MyBase.GetBoolean(ColumnNames.Contact)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.Contact, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The s_ properties expose each column as text. A null column reads as String.Empty, and
		''' assigning String.Empty stores a database null. Any other value is converted by the base
		''' class's AsString helper and then assigned through the typed property.
		''' </summary>
		Public Overridable Property s_ClientId As String
			Get
				If Me.IsColumnNull(ColumnNames.ClientId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ClientId)
				End If
			End Get
			Set(ByVal Value As String)
				' In VB a String = comparison treats Nothing as equal to String.Empty, so
				' assigning Nothing also stores a null.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.ClientId)
				Else
					' Assigning through Me.ClientId rather than writing the row directly means a
					' subclass override of ClientId sees values set from strings as well.
					Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, Value)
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
				' As in s_ClientId, both an empty string and Nothing turn the Email column into a
				' database null.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Email)
				Else
					Me.Email = MyBase.SetStringAsString(ColumnNames.Email, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_CreatedDate As String
			Get
				If Me.IsColumnNull(ColumnNames.CreatedDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.CreatedDate)
				End If
			End Get
			Set(ByVal Value As String)
				' An empty string or Nothing clears CreatedDate to null. Any other string is
				' converted by SetDateTimeAsString before it reaches the typed setter.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.CreatedDate)
				Else
					Me.CreatedDate = MyBase.SetDateTimeAsString(ColumnNames.CreatedDate, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_LastEditDate As String
			Get
				If Me.IsColumnNull(ColumnNames.LastEditDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.LastEditDate)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.LastEditDate)
				Else
					Me.LastEditDate = MyBase.SetDateTimeAsString(ColumnNames.LastEditDate, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_WorkAddressId As String
			Get
				If Me.IsColumnNull(ColumnNames.WorkAddressId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.WorkAddressId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.WorkAddressId)
				Else
					Me.WorkAddressId = MyBase.SetIntegerAsString(ColumnNames.WorkAddressId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_BillingAddressId As String
			Get
				If Me.IsColumnNull(ColumnNames.BillingAddressId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BillingAddressId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BillingAddressId)
				Else
					Me.BillingAddressId = MyBase.SetIntegerAsString(ColumnNames.BillingAddressId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Contact As String
			Get
				If Me.IsColumnNull(ColumnNames.Contact) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.Contact)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Contact)
				Else
					' Non-empty text is converted by SetBooleanAsString and stored through the
					' Contact property. Empty text or Nothing makes the column null.
					Me.Contact = MyBase.SetBooleanAsString(ColumnNames.Contact, Value)
				End If
			End Set
		End Property


	#End Region  	
	
	''' <summary>
	''' The insert command binds all seven columns through CreateParameters, then marks ClientId as
	''' Output so the procedure can return the key value in that parameter. With SourceColumn set, a
	''' data adapter can copy that value back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAccountInsert]" 
		CreateParameters(cmd)
		' A throwaway SqlParameter is created here only to read its name, "@ClientId", which is
		' the key used to find the parameter that CreateParameters added.
		cmd.Parameters(Parameters.ClientId.ParameterName).Direction = ParameterDirection.Output

		Return cmd

	End Function
	
	''' <summary>
	''' The update command binds the same seven columns as the insert, but ClientId stays an input
	''' carrying the row's current key value.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAccountUpdate]"	
		CreateParameters(cmd)
		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' The delete command binds only ClientId, which is taken from the row through its
	''' SourceColumn.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ClientAccountDelete]"
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function	
	
	''' <summary>
	''' Each column gets its own parameter. SourceColumn ties the parameter to a DataTable column,
	''' so its value comes from the row being saved. DataRowVersion.Current selects the edited value
	''' rather than the value as originally loaded.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Email)
		p.SourceColumn = ColumnNames.Email
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreatedDate)
		p.SourceColumn = ColumnNames.CreatedDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LastEditDate)
		p.SourceColumn = ColumnNames.LastEditDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.WorkAddressId)
		p.SourceColumn = ColumnNames.WorkAddressId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BillingAddressId)
		p.SourceColumn = ColumnNames.BillingAddressId
		p.SourceVersion = DataRowVersion.Current

		' Contact is bound as a Bit parameter, which matches the Boolean type of the Contact
		' property.
		p = cmd.Parameters.Add(Parameters.Contact)
		p.SourceColumn = ColumnNames.Contact
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
End Namespace
