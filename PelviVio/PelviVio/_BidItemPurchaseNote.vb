' Defines the base data-access entity for the BidItemPurchaseNote table, built on the dOOdads
' SqlClientEntity. Insert, update and delete go through stored procedures whose parameters are
' bound to row columns by SourceColumn, so the base class's adapter fills them from each changed
' row. Typed and string properties read and write columns of the entity's current row. Where and
' Aggregate clauses are created on first use and add their parameters to the entity's Query, and
' FlushData discards both cached clauses. ColumnNames, PropertyNames and StringPropertyNames give
' the names used to map columns to properties.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' MustInherit, so callers work with a subclass that inherits these generated members and can
''' override any Overridable one.
''' </summary>
Public MustInherit Class _BidItemPurchaseNote
	Inherits SqlClientEntity
		Public Sub New() 
			' QuerySource and MappingName are both set to the same table name, which the base
			' class uses when it builds queries and maps loaded data.
			Me.QuerySource = "BidItemPurchaseNote"
			Me.MappingName = "BidItemPurchaseNote"
		End Sub

	''' <summary>
	''' Only delegates to the base class and assigns no column defaults, so a new row holds only
	''' what the base class puts there.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' The cached clauses are cleared before the base flush, so the next Where or Aggregate access
	''' builds a fresh clause instead of reusing parameter objects tied to the flushed query.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub

	Protected Overrides function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemPurchaseNoteInsert]"

		CreateParameters(cmd)
		
		' Must come after CreateParameters, because the lookup by the name "@ID" fails until that
		' parameter is in the collection.
		cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output

		return cmd
	
	End Function
	
	''' <summary>
	''' Every parameter keeps the default Input direction, so the procedure gets the row's ID to
	''' locate the record along with the new values of the other six columns.
	''' </summary>
	Protected Overrides function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemPurchaseNoteUpdate]"

		CreateParameters(cmd)
	
		return cmd
	
	End Function
	
	''' <summary>
	''' The row is identified by ID alone; no other column is sent to the delete procedure.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidItemPurchaseNoteDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Each Parameters property returns a new SqlParameter, so every command gets its own
	''' instances. A single SqlParameter cannot sit in two commands' collections at once.
	''' SourceVersion Current takes the row's edited values, not its original ones.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidItemId)
		p.SourceColumn = ColumnNames.BidItemId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PurchaseNotes)
		p.SourceColumn = ColumnNames.PurchaseNotes
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateCreated)
		p.SourceColumn = ColumnNames.DateCreated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreatedBy)
		p.SourceColumn = ColumnNames.CreatedBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateModified)
		p.SourceColumn = ColumnNames.DateModified
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ModifiedBy)
		p.SourceColumn = ColumnNames.ModifiedBy
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	''' <summary>
	''' A Nothing parameter list means the procedure runs without arguments; the Boolean result is
	''' whatever LoadFromSql reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
	
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemPurchaseNoteLoadAll]", parameters, CommandType.StoredProcedure)
	
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal ID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_BidItemPurchaseNote.Parameters.ID, ID)

		
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidItemPurchaseNoteLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' These are properties instead of shared fields so that each read yields a new parameter
	''' object and no instance is ever shared between commands or queries.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ID As SqlParameter
			Get
				' For fixed-length types such as Int and DateTime the size argument of 0 is
				' ignored by SqlClient.
				Return New SqlParameter("@ID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property BidItemId As SqlParameter
			Get
				Return New SqlParameter("@BidItemId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property PurchaseNotes As SqlParameter
			Get
				' Integer.MaxValue is given as the size so that the declared size never cuts off
				' long note text.
				Return New SqlParameter("@PurchaseNotes", SqlDbType.VarChar, Integer.MaxValue)
			End Get
		End Property
		
		Public Shared ReadOnly Property DateCreated As SqlParameter
			Get
				Return New SqlParameter("@DateCreated", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedBy As SqlParameter
			Get
				Return New SqlParameter("@CreatedBy", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property DateModified As SqlParameter
			Get
				Return New SqlParameter("@DateModified", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedBy As SqlParameter
			Get
				Return New SqlParameter("@ModifiedBy", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "Properites" 
		''' <summary>
		''' The typed properties read and write the current row through the base getters and
		''' setters; to read or write a null value, use the matching s_ property.
		''' </summary>
		Public Overridable Property ID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ID, Value)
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

		Public Overridable Property PurchaseNotes As String
			Get
				Return MyBase.GetString(ColumnNames.PurchaseNotes)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.PurchaseNotes, Value)
			End Set
		End Property

		Public Overridable Property DateCreated As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.DateCreated)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.DateCreated, Value)
			End Set
		End Property

		Public Overridable Property CreatedBy As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CreatedBy)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.CreatedBy, Value)
			End Set
		End Property

		Public Overridable Property DateModified As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.DateModified)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.DateModified, Value)
			End Set
		End Property

		Public Overridable Property ModifiedBy As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ModifiedBy)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ModifiedBy, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properites" 

		''' <summary>
		''' Getter turns a null column into an empty string. Setter does the reverse: an empty
		''' string sets the column to null, and any other text is parsed. So "42" stores 42 and ""
		''' stores null. Because VB string equality treats Nothing as equal to "", assigning Nothing
		''' also nulls the column.
		''' </summary>
		Public Overridable Property s_ID As String
			Get
				If Me.IsColumnNull(ColumnNames.ID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ID)
				Else
					' The parsed value is assigned through Me.ID, not written straight to the
					' column, so a subclass override of ID also runs for string assignments.
					Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, value)
				End If
			End Set
		End Property

		Public Overridable Property s_BidItemId As String
			Get
				If Me.IsColumnNull(ColumnNames.BidItemId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidItemId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.BidItemId)
				Else
					Me.BidItemId = MyBase.SetIntegerAsString(ColumnNames.BidItemId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Because "" maps to null here, an empty note cannot be stored through this property;
		''' assign PurchaseNotes directly to keep an empty string.
		''' </summary>
		Public Overridable Property s_PurchaseNotes As String
			Get
				If Me.IsColumnNull(ColumnNames.PurchaseNotes) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.PurchaseNotes)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.PurchaseNotes)
				Else
					Me.PurchaseNotes = MyBase.SetStringAsString(ColumnNames.PurchaseNotes, value)
				End If
			End Set
		End Property

		''' <summary>
		''' Dates are formatted and parsed by the base class's DateTime string helpers, so the
		''' accepted text format is whatever those helpers use.
		''' </summary>
		Public Overridable Property s_DateCreated As String
			Get
				If Me.IsColumnNull(ColumnNames.DateCreated) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DateCreated)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DateCreated)
				Else
					Me.DateCreated = MyBase.SetDateTimeAsString(ColumnNames.DateCreated, value)
				End If
			End Set
		End Property

		Public Overridable Property s_CreatedBy As String
			Get
				If Me.IsColumnNull(ColumnNames.CreatedBy) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CreatedBy)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CreatedBy)
				Else
					Me.CreatedBy = MyBase.SetIntegerAsString(ColumnNames.CreatedBy, value)
				End If
			End Set
		End Property

		Public Overridable Property s_DateModified As String
			Get
				If Me.IsColumnNull(ColumnNames.DateModified) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DateModified)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DateModified)
				Else
					Me.DateModified = MyBase.SetDateTimeAsString(ColumnNames.DateModified, value)
				End If
			End Set
		End Property

		Public Overridable Property s_ModifiedBy As String
			Get
				If Me.IsColumnNull(ColumnNames.ModifiedBy) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ModifiedBy)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ModifiedBy)
				Else
					Me.ModifiedBy = MyBase.SetIntegerAsString(ColumnNames.ModifiedBy, value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Holds the owning entity so each column property can register its condition in that entity's
    ''' Query. The named properties cache one parameter per column; TearOff hands out new ones.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Created once per clause on first access and reused afterwards.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				if _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Unlike the cached properties of WhereClause, every read of a property here creates a new
		''' Equal condition and adds it to the query. Reading ID twice therefore adds two ID
		''' conditions, which is how several conditions on one column are built.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID, WhereParameter.Operand.Equal)
					' The condition joins the entity's query as soon as the property is read,
					' before the caller sets its value or operator on the returned object.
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

			Public ReadOnly Property PurchaseNotes() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PurchaseNotes, Parameters.PurchaseNotes, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateCreated() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateCreated, Parameters.DateCreated, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CreatedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.CreatedBy, Parameters.CreatedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateModified() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateModified, Parameters.DateModified, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

    	''' <summary>
    	''' On the first read, the condition is created and registered through TearOff. Later reads
    	''' return that same object and add nothing more, so repeated use of Where.ID edits one
    	''' condition.
    	''' </summary>
    	Public ReadOnly Property ID() As WhereParameter 
			Get
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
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

    	Public ReadOnly Property PurchaseNotes() As WhereParameter 
			Get
				If _PurchaseNotes_W Is Nothing Then
					_PurchaseNotes_W = TearOff.PurchaseNotes
				End If
				Return _PurchaseNotes_W
			End Get
		End Property

    	Public ReadOnly Property DateCreated() As WhereParameter 
			Get
				If _DateCreated_W Is Nothing Then
					_DateCreated_W = TearOff.DateCreated
				End If
				Return _DateCreated_W
			End Get
		End Property

    	Public ReadOnly Property CreatedBy() As WhereParameter 
			Get
				If _CreatedBy_W Is Nothing Then
					_CreatedBy_W = TearOff.CreatedBy
				End If
				Return _CreatedBy_W
			End Get
		End Property

    	Public ReadOnly Property DateModified() As WhereParameter 
			Get
				If _DateModified_W Is Nothing Then
					_DateModified_W = TearOff.DateModified
				End If
				Return _DateModified_W
			End Get
		End Property

    	Public ReadOnly Property ModifiedBy() As WhereParameter 
			Get
				If _ModifiedBy_W Is Nothing Then
					_ModifiedBy_W = TearOff.ModifiedBy
				End If
				Return _ModifiedBy_W
			End Get
		End Property


		Private _ID_W As WhereParameter = Nothing
		Private _BidItemId_W As WhereParameter = Nothing
		Private _PurchaseNotes_W As WhereParameter = Nothing
		Private _DateCreated_W As WhereParameter = Nothing
		Private _CreatedBy_W As WhereParameter = Nothing
		Private _DateModified_W As WhereParameter = Nothing
		Private _ModifiedBy_W As WhereParameter = Nothing

			''' <summary>
			''' Both steps are needed. Clearing the cache alone would leave the old conditions in
			''' the query. Flushing the query alone would leave cached objects that later reads
			''' return without registering them again.
			''' </summary>
			Public Sub WhereClauseReset()

			_ID_W = Nothing
			_BidItemId_W = Nothing
			_PurchaseNotes_W = Nothing
			_DateCreated_W = Nothing
			_CreatedBy_W = Nothing
			_DateModified_W = Nothing
			_ModifiedBy_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Built on first access and kept until FlushData sets it back to Nothing.
	''' </summary>
	Public ReadOnly Property Where As WhereClause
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
    ''' Follows the WhereClause pattern, except that its parameters go through AddAggregateParameter
    ''' and take no operand.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				if _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read creates and registers a new AggregateParameter, so one column can carry
		''' several aggregates, such as a sum and a count.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ID() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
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

			Public ReadOnly Property PurchaseNotes() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PurchaseNotes, Parameters.PurchaseNotes)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateCreated() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateCreated, Parameters.DateCreated)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property CreatedBy() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CreatedBy, Parameters.CreatedBy)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DateModified() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateModified, Parameters.DateModified)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ModifiedBy() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ModifiedBy, Parameters.ModifiedBy)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached after the first read, so repeated access to Aggregate.ID configures one aggregate
		''' instead of adding more.
		''' </summary>
		Public ReadOnly Property ID() As AggregateParameter
			Get
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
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

		Public ReadOnly Property PurchaseNotes() As AggregateParameter
			Get
				If _PurchaseNotes_W Is Nothing Then
					_PurchaseNotes_W = TearOff.PurchaseNotes
				End If
				Return _PurchaseNotes_W
			End Get
		End Property

		Public ReadOnly Property DateCreated() As AggregateParameter
			Get
				If _DateCreated_W Is Nothing Then
					_DateCreated_W = TearOff.DateCreated
				End If
				Return _DateCreated_W
			End Get
		End Property

		Public ReadOnly Property CreatedBy() As AggregateParameter
			Get
				If _CreatedBy_W Is Nothing Then
					_CreatedBy_W = TearOff.CreatedBy
				End If
				Return _CreatedBy_W
			End Get
		End Property

		Public ReadOnly Property DateModified() As AggregateParameter
			Get
				If _DateModified_W Is Nothing Then
					_DateModified_W = TearOff.DateModified
				End If
				Return _DateModified_W
			End Get
		End Property

		Public ReadOnly Property ModifiedBy() As AggregateParameter
			Get
				If _ModifiedBy_W Is Nothing Then
					_ModifiedBy_W = TearOff.ModifiedBy
				End If
				Return _ModifiedBy_W
			End Get
		End Property

		Private _ID_W As AggregateParameter = Nothing
		Private _BidItemId_W As AggregateParameter = Nothing
		Private _PurchaseNotes_W As AggregateParameter = Nothing
		Private _DateCreated_W As AggregateParameter = Nothing
		Private _CreatedBy_W As AggregateParameter = Nothing
		Private _DateModified_W As AggregateParameter = Nothing
		Private _ModifiedBy_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached aggregates and flushes the query's aggregate list together, for the
		''' same reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ID_W = Nothing
		_BidItemId_W = Nothing
		_PurchaseNotes_W = Nothing
		_DateCreated_W = Nothing
		_CreatedBy_W = Nothing
		_DateModified_W = Nothing
		_ModifiedBy_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	''' <summary>
	''' Lazily built and reset by FlushData, like Where.
	''' </summary>
	Public ReadOnly Property Aggregate As AggregateClause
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
	''' Database column names. Here each one is spelled the same as its property name, so the two
	''' mappings below return their input for known names.
	''' </summary>
	Public Class ColumnNames
		Public Const ID As String = "ID"
		Public Const BidItemId As String = "BidItemId"
		Public Const PurchaseNotes As String = "PurchaseNotes"
		Public Const DateCreated As String = "DateCreated"
		Public Const CreatedBy As String = "CreatedBy"
		Public Const DateModified As String = "DateModified"
		Public Const ModifiedBy As String = "ModifiedBy"

		''' <summary>
		''' The lookup table is built once, on first call, while holding a lock on the ColumnNames
		''' type. For example, "BidItemId" gives "BidItemId". For a name not in the table the
		''' Hashtable yields Nothing, and CType passes that on as a Nothing string.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				ht = new Hashtable

				ht(ID) = _BidItemPurchaseNote.PropertyNames.ID
				ht(BidItemId) = _BidItemPurchaseNote.PropertyNames.BidItemId
				ht(PurchaseNotes) = _BidItemPurchaseNote.PropertyNames.PurchaseNotes
				ht(DateCreated) = _BidItemPurchaseNote.PropertyNames.DateCreated
				ht(CreatedBy) = _BidItemPurchaseNote.PropertyNames.CreatedBy
				ht(DateModified) = _BidItemPurchaseNote.PropertyNames.DateModified
				ht(ModifiedBy) = _BidItemPurchaseNote.PropertyNames.ModifiedBy

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)

		End Function

		Shared Private ht As Hashtable = Nothing		
	End Class
	
	Public Class PropertyNames
		Public Const ID As String = "ID"
		Public Const BidItemId As String = "BidItemId"
		Public Const PurchaseNotes As String = "PurchaseNotes"
		Public Const DateCreated As String = "DateCreated"
		Public Const CreatedBy As String = "CreatedBy"
		Public Const DateModified As String = "DateModified"
		Public Const ModifiedBy As String = "ModifiedBy"

		''' <summary>
		''' Mirror of ColumnNames.ToPropertyName, with its own lazily built table and its own lock;
		''' unknown names also return Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable

				ht(ID) = _BidItemPurchaseNote.ColumnNames.ID
				ht(BidItemId) = _BidItemPurchaseNote.ColumnNames.BidItemId
				ht(PurchaseNotes) = _BidItemPurchaseNote.ColumnNames.PurchaseNotes
				ht(DateCreated) = _BidItemPurchaseNote.ColumnNames.DateCreated
				ht(CreatedBy) = _BidItemPurchaseNote.ColumnNames.CreatedBy
				ht(DateModified) = _BidItemPurchaseNote.ColumnNames.DateModified
				ht(ModifiedBy) = _BidItemPurchaseNote.ColumnNames.ModifiedBy

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function

		Shared Private ht As Hashtable = Nothing
	End Class

	''' <summary>
	''' Names of the s_ string properties, for code that reaches those properties by name.
	''' </summary>
	Public Class StringPropertyNames

		Public Const ID As String = "s_ID"
		Public Const BidItemId As String = "s_BidItemId"
		Public Const PurchaseNotes As String = "s_PurchaseNotes"
		Public Const DateCreated As String = "s_DateCreated"
		Public Const CreatedBy As String = "s_CreatedBy"
		Public Const DateModified As String = "s_DateModified"
		Public Const ModifiedBy As String = "s_ModifiedBy"

	End Class
	
End Class
End Namespace
