' Maps the Warehouse table to a typed entity on top of the dOOdads SqlClientEntity base, which
' holds the loaded rows. Loading goes through the stored procedures named in LoadAll and
' LoadByPrimaryKey. Saving goes through the insert, update and delete commands, which the base
' requests via the Get*Command overrides. The typed and string properties read and write the
' current row by column name. The Where and Aggregate clause objects add filter and aggregate
' parameters to the base Query. FlushData drops the cached clause objects along with the data, so
' the next query starts from new ones.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace Data
Public MustInherit Class _Warehouse
	Inherits SqlClientEntity
		
	Public Sub New() 
		' QuerySource and MappingName both name the Warehouse table. The base uses them for its
		' own queries and mapping; the procedure calls below build their names separately.
		Me.QuerySource = "Warehouse"
		Me.MappingName = "Warehouse"
	End Sub

	''' <summary>
	''' Adds no logic of its own, so a new row is set up entirely by the base.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	Public Overrides Sub FlushData()
		' Dropping both cached clause objects makes the next read of Where or Aggregate build a
		' fresh one for this entity. Without this, parameters cached from before the flush would
		' keep being handed out.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	Public Function LoadAll() As Boolean
	
		' A Nothing parameter list tells LoadFromSql that the load-all procedure takes no
		' arguments.
		Dim parameters As ListDictionary = Nothing
		
    	
		' The procedure name is the SchemaStoredProcedure prefix joined to proc_WarehouseLoadAll,
		' with the whole result inside one pair of square brackets. The Boolean from LoadFromSql
		' is returned unchanged.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_WarehouseLoadAll]", parameters)
		
	End Function

	''' <summary>
	''' Loads the single row whose key matches, through the load-by-primary-key procedure. The
	''' result is whatever LoadFromSql returns for that call.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal WarehouseId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The key in the dictionary is a freshly built @WarehouseId SqlParameter, and the value is
		' the integer to bind. Calling LoadByPrimaryKey(7), for example, passes @WarehouseId = 7.
		parameters.Add(_Warehouse.Parameters.WarehouseId, WarehouseId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_WarehouseLoadByPrimaryKey]", parameters)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property here returns a new SqlParameter on each read, carrying the name, SQL type and
	''' size for one column. ADO.NET lets a SqlParameter belong to only one command's collection at
	''' a time, so a fresh instance per use lets each command and query add its own without
	''' conflict.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property WarehouseId As SqlParameter
			Get
				' A size of 0 is given for fixed-width types such as Int, DateTime and Bit,
				' because their width comes from the type itself.
				Return New SqlParameter("@WarehouseId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' NVarChar with size 255 sets the declared maximum length of the Name parameter.
				' Email below uses the same type and size.
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 255)
			End Get
		End Property
		
		Public Shared ReadOnly Property Email As SqlParameter
			Get
				Return New SqlParameter("@Email", SqlDbType.NVarChar, 255)
			End Get
		End Property
		
		Public Shared ReadOnly Property Created As SqlParameter
			Get
				Return New SqlParameter("@Created", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Updated As SqlParameter
			Get
				Return New SqlParameter("@Updated", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property IsActive As SqlParameter
			Get
				Return New SqlParameter("@IsActive", SqlDbType.Bit, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property AddressId As SqlParameter
			Get
				Return New SqlParameter("@AddressId", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Holds the database column names, which the typed properties, command parameters and
	''' where/aggregate parameters use as row and source-column keys.
	''' </summary>
	Public class ColumnNames
		
        Public Const WarehouseId As String = "WarehouseId"
        Public Const Name As String = "Name"
        Public Const Email As String = "Email"
        Public Const Created As String = "Created"
        Public Const Updated As String = "Updated"
        Public Const IsActive As String = "IsActive"
        Public Const AddressId As String = "AddressId"

		''' <summary>
		''' Converts a column name to its property name through a lookup table that is built once,
		''' on the first call. In this table every column name maps to the identical property name.
		''' Hashtable keys are case-sensitive, so ToPropertyName("Email") gives "Email", while
		''' ToPropertyName("email") or any unknown name finds no entry and returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock on the ColumnNames type object makes sure only one thread fills the table.
			' The lookup after End SyncLock runs without the lock and relies on the table being
			' complete once ht is set.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(WarehouseId) = _Warehouse.PropertyNames.WarehouseId
				ht(Name) = _Warehouse.PropertyNames.Name
				ht(Email) = _Warehouse.PropertyNames.Email
				ht(Created) = _Warehouse.PropertyNames.Created
				ht(Updated) = _Warehouse.PropertyNames.Updated
				ht(IsActive) = _Warehouse.PropertyNames.IsActive
				ht(AddressId) = _Warehouse.PropertyNames.AddressId

			End If
			End SyncLock
			
			' CType on a missing Hashtable entry gives Nothing rather than throwing, so callers
			' must handle a Nothing result.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' The cache lives only in ColumnNames. PropertyNames has its own separate table.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Holds the typed property names, with a lazily built reverse lookup back to column names.
	''' </summary>
	Public class PropertyNames
		
        Public Const WarehouseId As String = "WarehouseId"
        Public Const Name As String = "Name"
        Public Const Email As String = "Email"
        Public Const Created As String = "Created"
        Public Const Updated As String = "Updated"
        Public Const IsActive As String = "IsActive"
        Public Const AddressId As String = "AddressId"

		''' <summary>
		''' Mirror of ToPropertyName: a property name maps to the identical column name, and an
		''' unknown or differently cased name returns Nothing. The table is filled once, under a
		''' lock on the PropertyNames type.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(WarehouseId) = _Warehouse.ColumnNames.WarehouseId
				ht(Name) = _Warehouse.ColumnNames.Name
				ht(Email) = _Warehouse.ColumnNames.Email
				ht(Created) = _Warehouse.ColumnNames.Created
				ht(Updated) = _Warehouse.ColumnNames.Updated
				ht(IsActive) = _Warehouse.ColumnNames.IsActive
				ht(AddressId) = _Warehouse.ColumnNames.AddressId

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
		
	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Holds the names of the s_ string properties, which are the typed property names with an "s_"
	''' prefix. No lookup method is attached here.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const WarehouseId As String = "s_WarehouseId"
		Public Const Name As String = "s_Name"
		Public Const Email As String = "s_Email"
		Public Const Created As String = "s_Created"
		Public Const Updated As String = "s_Updated"
		Public Const IsActive As String = "s_IsActive"
		Public Const AddressId As String = "s_AddressId"

	End Class
	#End Region		

	#Region "Properties" 
		Public Overridable Property WarehouseId As Integer
			Get
				' Reads the WarehouseId column of the current row through the base typed getter.
				' The s_ form below checks for a null column first; this getter does not.
				Return MyBase.GetInteger(ColumnNames.WarehouseId)
			End Get
			Set(ByVal Value As Integer)
				' Writes the value into the current row's column. Nothing reaches the database
				' until the base saves through the Get*Command methods.
				MyBase.SetInteger(ColumnNames.WarehouseId, Value)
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

		Public Overridable Property Email As String
			Get
				Return MyBase.GetString(ColumnNames.Email)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Email, Value)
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

		Public Overridable Property Updated As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.Updated)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.Updated, Value)
			End Set
		End Property

		Public Overridable Property IsActive As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.IsActive)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.IsActive, Value)
			End Set
		End Property

		Public Overridable Property AddressId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.AddressId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.AddressId, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The string form of WarehouseId returns String.Empty for a null column, so it can be
		''' bound to text without a null check.
		''' </summary>
		Public Overridable Property s_WarehouseId As String
			Get
				If Me.IsColumnNull(ColumnNames.WarehouseId) Then
					Return String.Empty
				Else
					' Any non-null value is turned into text by the base integer-to-string helper.
					Return MyBase.GetIntegerAsString(ColumnNames.WarehouseId)
				End If
			End Get
			Set(ByVal Value As String)
				' VB string equality treats Nothing as equal to String.Empty, so assigning either
				' one sets the column to database null instead of parsing it.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.WarehouseId)
				Else
					' The text is parsed by the base helper, and the result is stored through the
					' typed property. Assigning "42", for example, stores the integer 42.
					Me.WarehouseId = MyBase.SetIntegerAsString(ColumnNames.WarehouseId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Name As String
			Get
				' Follows the same null-to-empty rule as s_WarehouseId. Because empty text always
				' means null, an s_ setter can never store a non-null empty string in the column.
				If Me.IsColumnNull(ColumnNames.Name) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Name)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Name)
				Else
					' Routing through SetStringAsString and then the typed Name setter keeps all
					' writes on the same base path as the other columns.
					Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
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
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Email)
				Else
					Me.Email = MyBase.SetStringAsString(ColumnNames.Email, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Created As String
			Get
				If Me.IsColumnNull(ColumnNames.Created) Then
					Return String.Empty
				Else
					' The non-null date goes through the base date-to-string helper, so this
					' property's text format is whatever that helper produces.
					Return MyBase.GetDateTimeAsString(ColumnNames.Created)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Created)
				Else
					' Parsing of the date text happens inside SetDateTimeAsString. How invalid
					' text is handled is left to that helper.
					Me.Created = MyBase.SetDateTimeAsString(ColumnNames.Created, Value)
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
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Updated)
				Else
					Me.Updated = MyBase.SetDateTimeAsString(ColumnNames.Updated, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_IsActive As String
			Get
				If Me.IsColumnNull(ColumnNames.IsActive) Then
					Return String.Empty
				Else
					' A non-null bit column is converted to text by the base Boolean-to-string
					' helper.
					Return MyBase.GetBooleanAsString(ColumnNames.IsActive)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.IsActive)
				Else
					' Non-empty text is parsed to a Boolean by the base helper and then stored
					' through the typed IsActive property.
					Me.IsActive = MyBase.SetBooleanAsString(ColumnNames.IsActive, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_AddressId As String
			Get
				If Me.IsColumnNull(ColumnNames.AddressId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.AddressId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AddressId)
				Else
					' Handles AddressId the same way as WarehouseId: empty or Nothing sets null,
					' and any other text is parsed as an integer.
					Me.AddressId = MyBase.SetIntegerAsString(ColumnNames.AddressId, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' The WhereClause is created on first access and then reused until FlushData clears it.
    ''' Conditions set through it therefore build up on the same entity's Query.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            if _whereClause is nothing then
                _whereClause = New WhereClause(Me)
            end if
            return _whereClause
        End Get
    End Property

	''' <summary>
	''' Only FlushData and the Where getter touch this field. Resetting the conditions without
	''' discarding the object is done with WhereClauseReset.
	''' </summary>
	Private _whereClause As WhereClause = Nothing	

    ''' <summary>
    ''' Works the same lazy way as Where, for aggregate parameters.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            if _aggregateClause is nothing then
                _aggregateClause = New AggregateClause(Me)
            end if
            return _aggregateClause
        End Get
    End Property

	Private _aggregateClause As AggregateClause = Nothing
	
	''' <summary>
	''' Offers one WhereParameter per column. The plain properties cache the first parameter they
	''' create, so repeated access returns the same condition. TearOff properties add a new
	''' condition on every access, which is how the same column can be filtered twice.
	''' </summary>
	Public class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                ' One TearOffWhereParameter per clause is enough, since it holds no state beyond
                ' the clause it came from.
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffWhereParameter = Nothing

        ''' <summary>
        ''' Each property read creates a new WhereParameter, registers it on the entity's Query, and
        ''' returns it. Reading TearOff.Created twice adds two Created conditions, which allows, for
        ''' example, a lower and an upper date bound.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub

            Public ReadOnly Property WarehouseId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.WarehouseId, Parameters.WarehouseId)
                    ' Nested classes in VB can reach the private _entity field of the enclosing
                    ' WhereClause. The parameter is registered with the Query at the moment it is
                    ' read, so the caller only needs to set its value and operator.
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

            Public ReadOnly Property Email() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Email, Parameters.Email)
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

            Public ReadOnly Property Updated() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Updated, Parameters.Updated)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsActive() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsActive, Parameters.IsActive)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AddressId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.AddressId, Parameters.AddressId)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            Private _clause as WhereClause
        End Class

        ''' <summary>
        ''' The first read creates and registers the condition through TearOff. Every later read
        ''' returns that same cached object, so a column gets only one plain condition until
        ''' WhereClauseReset runs.
        ''' </summary>
        Public ReadOnly Property WarehouseId() As WhereParameter 
            Get
                If _WarehouseId_W Is Nothing Then
                    _WarehouseId_W = TearOff.WarehouseId
                End If
                Return _WarehouseId_W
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

        Public ReadOnly Property Email() As WhereParameter 
            Get
                If _Email_W Is Nothing Then
                    _Email_W = TearOff.Email
                End If
                Return _Email_W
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

        Public ReadOnly Property Updated() As WhereParameter 
            Get
                If _Updated_W Is Nothing Then
                    _Updated_W = TearOff.Updated
                End If
                Return _Updated_W
            End Get
        End Property

        Public ReadOnly Property IsActive() As WhereParameter 
            Get
                If _IsActive_W Is Nothing Then
                    _IsActive_W = TearOff.IsActive
                End If
                Return _IsActive_W
            End Get
        End Property

        Public ReadOnly Property AddressId() As WhereParameter 
            Get
                If _AddressId_W Is Nothing Then
                    _AddressId_W = TearOff.AddressId
                End If
                Return _AddressId_W
            End Get
        End Property

		Private _WarehouseId_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Email_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _Updated_W As WhereParameter = Nothing
		Private _IsActive_W As WhereParameter = Nothing
		Private _AddressId_W As WhereParameter = Nothing

		''' <summary>
		''' Clears every cached parameter and also flushes the Query's where parameters. Both halves
		''' are needed. Clearing only the caches would leave the old conditions in the Query.
		''' Flushing only the Query would leave properties returning parameters that no longer
		''' affect any load.
		''' </summary>
		Public Sub WhereClauseReset()

			_WarehouseId_W = Nothing
			_Name_W = Nothing
			_Email_W = Nothing
			_Created_W = Nothing
			_Updated_W = Nothing
			_IsActive_W = Nothing
			_AddressId_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
    End Class	

    ''' <summary>
    ''' Mirrors WhereClause for aggregate parameters. Plain properties register once per column and
    ''' cache the result, while TearOff registers a new AggregateParameter on every read.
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

        Private _tearOff As TearOffAggregateParameter = Nothing

        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
        
            Public ReadOnly Property WarehouseId() As AggregateParameter
                Get
                    ' The local is named where, but it holds an AggregateParameter. It is added to
                    ' the Query's aggregate list, not to the where list.
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.WarehouseId, Parameters.WarehouseId)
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

            Public ReadOnly Property Email() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Email, Parameters.Email)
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

            Public ReadOnly Property Updated() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Updated, Parameters.Updated)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsActive() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsActive, Parameters.IsActive)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property AddressId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.AddressId, Parameters.AddressId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property


            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' Lazily creates and caches this column's aggregate parameter, so repeated reads refer to
        ''' one registered aggregate.
        ''' </summary>
        Public ReadOnly Property WarehouseId() As AggregateParameter
            Get
                If _WarehouseId_W Is Nothing Then
                    _WarehouseId_W = TearOff.WarehouseId
                End If
                Return _WarehouseId_W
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

        Public ReadOnly Property Email() As AggregateParameter
            Get
                If _Email_W Is Nothing Then
                    _Email_W = TearOff.Email
                End If
                Return _Email_W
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

        Public ReadOnly Property Updated() As AggregateParameter
            Get
                If _Updated_W Is Nothing Then
                    _Updated_W = TearOff.Updated
                End If
                Return _Updated_W
            End Get
        End Property

        Public ReadOnly Property IsActive() As AggregateParameter
            Get
                If _IsActive_W Is Nothing Then
                    _IsActive_W = TearOff.IsActive
                End If
                Return _IsActive_W
            End Get
        End Property

        Public ReadOnly Property AddressId() As AggregateParameter
            Get
                If _AddressId_W Is Nothing Then
                    _AddressId_W = TearOff.AddressId
                End If
                Return _AddressId_W
            End Get
        End Property

		Private _WarehouseId_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Email_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _Updated_W As AggregateParameter = Nothing
		Private _IsActive_W As AggregateParameter = Nothing
		Private _AddressId_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached aggregate parameters and flushes them from the Query, for the same
		''' paired reason given in WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_WarehouseId_W = Nothing
		_Name_W = Nothing
		_Email_W = Nothing
		_Created_W = Nothing
		_Updated_W = Nothing
		_IsActive_W = Nothing
		_AddressId_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
    End Class	


	#End Region	

	#Region "Command Overrides"
	
	
	''' <summary>
	''' Builds the insert command that the base runs for new rows. All seven columns are bound as
	''' parameters through CreateParameters.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
	   	Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_WarehouseInsert]"
		CreateParameters(cmd) 
		
		' The fresh parameter is used only for its name, "@WarehouseId", to find the instance
		' already in the collection. Marking that parameter Output lets ADO.NET copy the key
		' returned by the procedure back into the row's WarehouseId column through its
		' SourceColumn.
		cmd.Parameters(Parameters.WarehouseId.ParameterName).Direction = ParameterDirection.Output

		Return cmd 

	
	End Function
	
	''' <summary>
	''' Builds the update command with the same seven bindings as insert. Every parameter stays
	''' Input, including the key, which the procedure receives from the row.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
	   	Dim cmd As SqlCommand = new SqlCommand  
		cmd.CommandType = CommandType.StoredProcedure		
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_WarehouseUpdate]"
		CreateParameters(cmd) 
		
		Return cmd  

	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_WarehouseDelete]"

		Dim p As SqlParameter
		' Parameters.WarehouseId is a new instance, so adding it here cannot clash with the
		' parameter collections of other commands.
		p = cmd.Parameters.Add(Parameters.WarehouseId)
		p.SourceColumn = ColumnNames.WarehouseId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function	
	
	''' <summary>
	''' Adds one parameter per column in a fixed order. Each is tied to its row column through
	''' SourceColumn, so ADO.NET fills the value from every row it saves.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.WarehouseId)
		p.SourceColumn = ColumnNames.WarehouseId
		' DataRowVersion.Current binds the row's current, edited value rather than the value it
		' had when it was loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Email)
		p.SourceColumn = ColumnNames.Email
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Updated)
		p.SourceColumn = ColumnNames.Updated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsActive)
		p.SourceColumn = ColumnNames.IsActive
		p.SourceVersion = DataRowVersion.Current

		' AddressId is the last of the seven parameters. A new column has to be added here as well
		' as in Parameters and ColumnNames, or the insert and update commands will not send it.
		p = cmd.Parameters.Add(Parameters.AddressId)
		p.SourceColumn = ColumnNames.AddressId
		p.SourceVersion = DataRowVersion.Current

	
	End Sub
	
	#End Region	
	
End Class
End Namespace
