' Maps the InventoryLedger table onto an entity built on the dOOdads SQL Server base class. Typed
' properties and their string twins read and write columns of the current row by column name.
' Loading and saving both go through stored procedures whose names are prefixed by
' SchemaStoredProcedure. The nested Parameters and name classes supply the parameter shapes and
' column strings the other members rely on. Where and Aggregate hand out clause objects that
' append conditions and aggregates to the entity's Query; each entity caches them, and FlushData
' discards them so that later access starts from fresh objects.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit, so a concrete subclass must be declared before an instance can exist; all column
''' access in this class is by the column-name strings in ColumnNames.
''' </summary>
Public MustInherit Class _InventoryLedger
	Inherits SqlClientEntity

	Public Sub New() 
		' The base class uses both settings, and the two must name the same table, because the
		' stored procedures and the column strings below all assume InventoryLedger.
		Me.QuerySource = "InventoryLedger"
		Me.MappingName = "InventoryLedger"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
							
	End Sub
	
	''' <summary>
	''' Both clause caches are dropped before the base flush. Otherwise Where and Aggregate would go
	''' on returning clause objects whose cached parameters belong to the state that was just
	''' flushed.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Returns the Boolean from LoadFromSql. The procedure takes no arguments, so the parameter
	''' collection is passed as Nothing rather than as an empty ListDictionary.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
					
		' The schema prefix is joined directly to the procedure name inside square brackets. For
		' example, a prefix of "inv." gives "[inv.proc_InventoryLedgerLoadAll]".
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_InventoryLedgerLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	''' <summary>
	''' Overridable, so a subclass can change how a single row is fetched. The key is a freshly
	''' built SqlParameter and the value is the integer argument.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal InventoryLedgerId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The ListDictionary key is the SqlParameter object itself, which carries the name and
		' type, and the entry's value is what gets sent.
		parameters.Add(_InventoryLedger.Parameters.InventoryLedgerId, InventoryLedgerId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_InventoryLedgerLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each getter builds a new SqlParameter on every call. ADO.NET lets a SqlParameter belong to
	''' only one command's collection at a time, so sharing one instance across commands would fail.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property InventoryLedgerId As SqlParameter
			Get
				' A size of 0 is used for fixed-width types such as Int, DateTime and Float; only
				' the NVarChar parameters give a length.
				Return New SqlParameter("@InventoryLedgerId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Created As SqlParameter
			Get
				Return New SqlParameter("@Created", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				Return New SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Action As SqlParameter
			Get
				' Action and Location are sized to 50 characters, Item to 150 and Notes to 500.
				' These sizes must stay in line with the stored procedure parameters if the
				' columns are widened.
				Return New SqlParameter("@Action", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Location As SqlParameter
			Get
				Return New SqlParameter("@Location", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Item As SqlParameter
			Get
				Return New SqlParameter("@Item", SqlDbType.NVarChar, 150)
			End Get
		End Property
		
		Public Shared ReadOnly Property Quantity As SqlParameter
			Get
				' Quantity is Float on the SQL side, matching the Double property below.
				Return New SqlParameter("@Quantity", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ControlNumber As SqlParameter
			Get
				Return New SqlParameter("@ControlNumber", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Notes As SqlParameter
			Get
				Return New SqlParameter("@Notes", SqlDbType.NVarChar, 500)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' The constants hold the database column names. Every typed property, where parameter,
	''' aggregate parameter and command mapping below looks columns up through them.
	''' </summary>
	Public class ColumnNames
		
		Public Const InventoryLedgerId As String = "InventoryLedgerId"
		Public Const Created As String = "Created"
		Public Const UserId As String = "UserId"
		Public Const Action As String = "Action"
		Public Const Location As String = "Location"
		Public Const Item As String = "Item"
		Public Const Quantity As String = "Quantity"
		Public Const ControlNumber As String = "ControlNumber"
		Public Const Notes As String = "Notes"

		''' <summary>
		''' Returns the property name for a column name. The map is built once, on first call, under
		''' a lock on the ColumnNames type object. Here each key equals its value, so "Quantity"
		''' returns "Quantity". An unknown name, or one in a different case such as "quantity", is
		''' absent from the case-sensitive Hashtable and gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				' Inside this class the bare name InventoryLedgerId refers to the constant, so the
				' key and value are the same string.
				ht(InventoryLedgerId) = ColumnNames.InventoryLedgerId
				ht(Created) = ColumnNames.Created
				ht(UserId) = ColumnNames.UserId
				ht(Action) = ColumnNames.Action
				ht(Location) = ColumnNames.Location
				ht(Item) = ColumnNames.Item
				ht(Quantity) = ColumnNames.Quantity
				ht(ControlNumber) = ColumnNames.ControlNumber
				ht(Notes) = ColumnNames.Notes

			End If
			End SyncLock
			
			' A missing key makes the Hashtable indexer return Nothing, and CType passes that on
			' as a Nothing string without raising an error.
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Shared by all callers and filled only once; any column added later must be added both to
		''' the constants and to the map above.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	

	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const InventoryLedgerId As String = "InventoryLedgerId"
		Public Const Created As String = "Created"
		Public Const UserId As String = "UserId"
		Public Const Action As String = "Action"
		Public Const Location As String = "Location"
		Public Const Item As String = "Item"
		Public Const Quantity As String = "Quantity"
		Public Const ControlNumber As String = "ControlNumber"
		Public Const Notes As String = "Notes"

		''' <summary>
		''' This is the mirror of ColumnNames.ToPropertyName, with the same lazy, locked build.
		''' Because property and column names match here, the mapping is one-to-one by identity, and
		''' unknown or differently cased input returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(InventoryLedgerId) = PropertyNames.InventoryLedgerId
				ht(Created) = PropertyNames.Created
				ht(UserId) = PropertyNames.UserId
				ht(Action) = PropertyNames.Action
				ht(Location) = PropertyNames.Location
				ht(Item) = PropertyNames.Item
				ht(Quantity) = PropertyNames.Quantity
				ht(ControlNumber) = PropertyNames.ControlNumber
				ht(Notes) = PropertyNames.Notes

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region		
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-form properties below, each the column name with an "s_" prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const InventoryLedgerId As String = "s_InventoryLedgerId"
		Public Const Created As String = "s_Created"
		Public Const UserId As String = "s_UserId"
		Public Const Action As String = "s_Action"
		Public Const Location As String = "s_Location"
		Public Const Item As String = "s_Item"
		Public Const Quantity As String = "s_Quantity"
		Public Const ControlNumber As String = "s_ControlNumber"
		Public Const Notes As String = "s_Notes"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Each typed property reads and writes the current row through the base typed accessors,
		''' keyed by column name, so a renamed column needs only its ColumnNames constant changed.
		''' </summary>
		Public Overridable Property InventoryLedgerId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.InventoryLedgerId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.InventoryLedgerId, Value)
			End Set
		End Property

		Public Overridable Property Created As DateTime
			Get
				' This reads the current row through the base class without checking for a null
				' column first; use s_Created to see a null as an empty string.
				Return MyBase.GetDateTime(ColumnNames.Created)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.Created, Value)
			End Set
		End Property

		Public Overridable Property UserId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.UserId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.UserId, Value)
			End Set
		End Property

		Public Overridable Property Action As String
			Get
				Return MyBase.GetString(ColumnNames.Action)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Action, Value)
			End Set
		End Property

		Public Overridable Property Location As String
			Get
				Return MyBase.GetString(ColumnNames.Location)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Location, Value)
			End Set
		End Property

		Public Overridable Property Item As String
			Get
				Return MyBase.GetString(ColumnNames.Item)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Item, Value)
			End Set
		End Property

		''' <summary>
		''' Quantity is a Double, so fractional amounts such as 2.5 pass through unchanged.
		''' </summary>
		Public Overridable Property Quantity As Double
			Get
				Return MyBase.GetDouble(ColumnNames.Quantity)
			End Get
			Set(ByVal Value As Double)
				MyBase.SetDouble(ColumnNames.Quantity, Value)
			End Set
		End Property

		Public Overridable Property ControlNumber As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ControlNumber)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ControlNumber, Value)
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


	#End Region	

	#Region "String Properties" 

		''' <summary>
		''' The string form maps a database null to String.Empty on read, and an empty string back
		''' to a null on write. It is the way to clear a column, since the typed Integer property
		''' cannot hold a null.
		''' </summary>
		Public Overridable Property s_InventoryLedgerId As String
			Get
				If Me.IsColumnNull(ColumnNames.InventoryLedgerId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.InventoryLedgerId)
				End If
			End Get
			Set(ByVal Value As String)
				' In Visual Basic, String.Empty = Nothing is True, so assigning either "" or
				' Nothing sets the column to null rather than parsing it.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.InventoryLedgerId)
				Else
					' The value is converted by the base SetIntegerAsString, and its result is
					' then stored through the typed property. The final write therefore goes
					' through the Overridable InventoryLedgerId setter, which a subclass may
					' intercept.
					Me.InventoryLedgerId = MyBase.SetIntegerAsString(ColumnNames.InventoryLedgerId, Value)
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
				' An empty string clears Created to null. Any other text is handed to
				' SetDateTimeAsString, and whatever that returns is assigned to Created.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Created)
				Else
					Me.Created = MyBase.SetDateTimeAsString(ColumnNames.Created, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserId As String
			Get
				If Me.IsColumnNull(ColumnNames.UserId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.UserId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserId)
				Else
					Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Action As String
			Get
				If Me.IsColumnNull(ColumnNames.Action) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Action)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Action)
				Else
					' For string columns the value still goes through SetStringAsString, and then
					' through the Action property, so string columns follow the same path as
					' numeric ones.
					Me.Action = MyBase.SetStringAsString(ColumnNames.Action, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Location As String
			Get
				If Me.IsColumnNull(ColumnNames.Location) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Location)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Location)
				Else
					Me.Location = MyBase.SetStringAsString(ColumnNames.Location, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Item As String
			Get
				If Me.IsColumnNull(ColumnNames.Item) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Item)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Item)
				Else
					Me.Item = MyBase.SetStringAsString(ColumnNames.Item, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Quantity As String
			Get
				If Me.IsColumnNull(ColumnNames.Quantity) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.Quantity)
				End If
			End Get
			Set(ByVal Value As String)
				' Setting s_Quantity to "" nulls the column. A value such as "2.5" is converted by
				' SetDoubleAsString and then written through Quantity.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Quantity)
				Else
					Me.Quantity = MyBase.SetDoubleAsString(ColumnNames.Quantity, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_ControlNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.ControlNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ControlNumber)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ControlNumber)
				Else
					Me.ControlNumber = MyBase.SetIntegerAsString(ColumnNames.ControlNumber, Value)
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
				' Notes follows the same null and empty rule, so saving an empty note stores a
				' database null, not an empty string.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Notes)
				Else
					Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' This holds one lazily built WhereParameter per column for a single entity. Each property
    ''' adds its condition to the entity's Query the first time it is read, and returns that same
    ''' object afterward.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' The tear-off is created on first use and kept for the life of this clause object.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffWhereParameter(Me)
                End If
                Return _tearOff
            End Get
        End Property

        #Region "TearOff's"
        ''' <summary>
        ''' Unlike the cached properties of WhereClause, every read of a tear-off property builds a
        ''' new WhereParameter and adds it to the query. Reading Quantity twice therefore adds two
        ''' separate Quantity conditions, for example a lower and an upper bound.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
	
			Public ReadOnly Property InventoryLedgerId() As WhereParameter
				Get
					' Every condition starts with the Equal operand. The returned object is
					' already registered with the query, so changes the caller makes to it
					' afterward take effect without adding it again.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.InventoryLedgerId, Parameters.InventoryLedgerId, WhereParameter.Operand.Equal)
					' A nested class may reach the private _entity field of its enclosing
					' WhereClause, which is how the tear-off gets at the Query.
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

			Public ReadOnly Property UserId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Action() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Action, Parameters.Action, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Location() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Location, Parameters.Location, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Item() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Item, Parameters.Item, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Quantity() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Quantity, Parameters.Quantity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ControlNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ControlNumber, Parameters.ControlNumber, WhereParameter.Operand.Equal)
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


			Private _clause as WhereClause
        End Class
        #End Region	

    	
		''' <summary>
		''' The first read adds a condition through the tear-off and caches it. Later reads return
		''' the same object and add nothing, so one column gets at most one condition through this
		''' path until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property InventoryLedgerId() As WhereParameter 
			Get
				If _InventoryLedgerId_W Is Nothing Then
					_InventoryLedgerId_W = TearOff.InventoryLedgerId
				End If
				Return _InventoryLedgerId_W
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

		Public ReadOnly Property UserId() As WhereParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property Action() As WhereParameter 
			Get
				If _Action_W Is Nothing Then
					_Action_W = TearOff.Action
				End If
				Return _Action_W
			End Get
		End Property

		Public ReadOnly Property Location() As WhereParameter 
			Get
				If _Location_W Is Nothing Then
					_Location_W = TearOff.Location
				End If
				Return _Location_W
			End Get
		End Property

		Public ReadOnly Property Item() As WhereParameter 
			Get
				If _Item_W Is Nothing Then
					_Item_W = TearOff.Item
				End If
				Return _Item_W
			End Get
		End Property

		Public ReadOnly Property Quantity() As WhereParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property ControlNumber() As WhereParameter 
			Get
				If _ControlNumber_W Is Nothing Then
					_ControlNumber_W = TearOff.ControlNumber
				End If
				Return _ControlNumber_W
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

		Private _InventoryLedgerId_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _Action_W As WhereParameter = Nothing
		Private _Location_W As WhereParameter = Nothing
		Private _Item_W As WhereParameter = Nothing
		Private _Quantity_W As WhereParameter = Nothing
		Private _ControlNumber_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing

			''' <summary>
			''' This nulls every cached WhereParameter and also flushes the query's where
			''' parameters. Both steps are needed: clearing only the cache would leave the old
			''' conditions in the query, while flushing only the query would leave cached objects
			''' that no longer belong to it.
			''' </summary>
			Public Sub WhereClauseReset()

			_InventoryLedgerId_W = Nothing
				_Created_W = Nothing
				_UserId_W = Nothing
				_Action_W = Nothing
				_Location_W = Nothing
				_Item_W = Nothing
				_Quantity_W = Nothing
				_ControlNumber_W = Nothing
				_Notes_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Parallels WhereClause, but for AggregateParameter objects added to the query's aggregate
    ''' list, which carry no operand.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffAggregateParameter(Me)
                End If
                Return _tearOff
            End Get
        End Property

        #Region "AggregateParameter TearOff's"
		''' <summary>
		''' Every read adds a fresh AggregateParameter, so reading the same column twice here
		''' registers two aggregates.
		''' </summary>
		public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
	
			Public ReadOnly Property InventoryLedgerId() As AggregateParameter
				Get
					' The object is built from the column name and a new SqlParameter; it is
					' registered with the query before being returned so the caller can adjust it
					' afterward.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.InventoryLedgerId, Parameters.InventoryLedgerId)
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

			Public ReadOnly Property UserId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Action() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Action, Parameters.Action)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Location() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Location, Parameters.Location)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Item() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Item, Parameters.Item)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Quantity() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Quantity, Parameters.Quantity)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ControlNumber() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ControlNumber, Parameters.ControlNumber)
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


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' This caches the first aggregate for the column, so repeated reads add it to the query
		''' only once.
		''' </summary>
		Public ReadOnly Property InventoryLedgerId() As AggregateParameter 
			Get
				If _InventoryLedgerId_W Is Nothing Then
					_InventoryLedgerId_W = TearOff.InventoryLedgerId
				End If
				Return _InventoryLedgerId_W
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

		Public ReadOnly Property UserId() As AggregateParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property Action() As AggregateParameter 
			Get
				If _Action_W Is Nothing Then
					_Action_W = TearOff.Action
				End If
				Return _Action_W
			End Get
		End Property

		Public ReadOnly Property Location() As AggregateParameter 
			Get
				If _Location_W Is Nothing Then
					_Location_W = TearOff.Location
				End If
				Return _Location_W
			End Get
		End Property

		Public ReadOnly Property Item() As AggregateParameter 
			Get
				If _Item_W Is Nothing Then
					_Item_W = TearOff.Item
				End If
				Return _Item_W
			End Get
		End Property

		Public ReadOnly Property Quantity() As AggregateParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property ControlNumber() As AggregateParameter 
			Get
				If _ControlNumber_W Is Nothing Then
					_ControlNumber_W = TearOff.ControlNumber
				End If
				Return _ControlNumber_W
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

		Private _InventoryLedgerId_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _Action_W As AggregateParameter = Nothing
		Private _Location_W As AggregateParameter = Nothing
		Private _Item_W As AggregateParameter = Nothing
		Private _Quantity_W As AggregateParameter = Nothing
		Private _ControlNumber_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing

			''' <summary>
			''' This clears the cached aggregates and also flushes them from the query. It is the
			''' aggregate counterpart of WhereClauseReset and needs both steps for the same reason.
			''' </summary>
			Public Sub AggregateClauseReset()

		_InventoryLedgerId_W = Nothing
		_Created_W = Nothing
		_UserId_W = Nothing
		_Action_W = Nothing
		_Location_W = Nothing
		_Item_W = Nothing
		_Quantity_W = Nothing
		_ControlNumber_W = Nothing
		_Notes_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

			End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	''' <summary>
	''' Built on first access and bound to this entity. FlushData sets the field back to Nothing, so
	''' the next access starts with an empty cache.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
        Get
            if _whereClause Is Nothing Then
                _whereClause = new WhereClause(me)
            End If
            Return _whereClause
        End Get
    End Property
    Private _whereClause as WhereClause = Nothing
		
	''' <summary>
	''' Built lazily, like Where, and likewise discarded by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
        Get
            if _aggregateClause Is Nothing Then
                _aggregateClause = new AggregateClause(me)
            End If
            Return _aggregateClause
        End Get
    End Property
    Private _aggregateClause as AggregateClause = Nothing
	#End Region	
		
	''' <summary>
	''' The base class calls this to insert rows. Every column is bound from the row's current
	''' values.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryLedgerInsert]" 
	
		CreateParameters(cmd)

		' The key parameter is switched to Output after the shared setup. A new SqlParameter is
		' built here only to read its name, "@InventoryLedgerId", to look up the one already in
		' the collection. Through its SourceColumn mapping, the value the procedure returns is
		' written back into the row's key column.
		cmd.Parameters(Parameters.InventoryLedgerId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Update sends every column as an input, including the key. The procedure gets the row's
	''' current values and must identify the row by the key it receives.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryLedgerUpdate]" 
		
		CreateParameters(cmd)
		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Delete binds only the key, taken from the row's current version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand	

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryLedgerDelete]" 
				
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.InventoryLedgerId)
		p.SourceColumn = ColumnNames.InventoryLedgerId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	
	
	''' <summary>
	''' This is shared by insert and update. It adds one parameter per column and maps each one to
	''' its column through SourceColumn, with the Current row version, so the base class fills each
	''' value from the row being saved. A new column needs an entry here as well as in Parameters
	''' and ColumnNames.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		' Each Add receives a newly built SqlParameter from the Parameters class, so this command
		' has its own instances and never shares one with another command.
		p = cmd.Parameters.Add(Parameters.InventoryLedgerId)
		p.SourceColumn = ColumnNames.InventoryLedgerId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Action)
		p.SourceColumn = ColumnNames.Action
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Location)
		p.SourceColumn = ColumnNames.Location
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Item)
		p.SourceColumn = ColumnNames.Item
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Quantity)
		p.SourceColumn = ColumnNames.Quantity
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ControlNumber)
		p.SourceColumn = ColumnNames.ControlNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Notes)
		p.SourceColumn = ColumnNames.Notes
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
