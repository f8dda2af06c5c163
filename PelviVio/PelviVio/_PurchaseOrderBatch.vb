' Maps the PurchaseOrderBatch table onto a dOOdads SqlClientEntity. Typed and string accessors
' read and write the current row's columns. The nested Where and Aggregate clause objects add
' WhereParameter and AggregateParameter objects to the entity's Query before a query runs. Loading
' runs stored procedures whose names carry the SchemaStoredProcedure prefix, and the insert,
' update and delete commands are built from the same Parameters factory, with each parameter bound
' to a row column. ColumnNames and PropertyNames hold the same eight names and translate between
' each other through lazily built shared hashtables.
#Region "Namespaces"

Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
''' <summary>
''' MustInherit, so only a derived class can be created; the derived class inherits every accessor
''' and command builder defined here.
''' </summary>
Public MustInherit Class _PurchaseOrderBatch
	Inherits SqlClientEntity

	Public Sub New()
		' Queries and mapping both use the table name PurchaseOrderBatch.
		Me.QuerySource = "PurchaseOrderBatch"
		Me.MappingName = "PurchaseOrderBatch"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds the entity whose Query receives the conditions, a lazily created tear-off, and one
    ''' cached WhereParameter per column.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' One tear-off is created per clause on first use and reused after that; its properties
		''' add a new condition on every read.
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
		''' Unlike the cached properties of WhereClause, every read of a property here builds a new
		''' WhereParameter with the Equal operand and adds it to the query. Reading ID twice
		''' therefore adds two separate conditions on ID, which is the way to filter one column more
		''' than once.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ID() As WhereParameter
				Get
					' Parameters.ID returns a new SqlParameter on each call, so each condition
					' gets its own parameter object.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ID, Parameters.ID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property IsDeleted() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.IsDeleted, Parameters.IsDeleted, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property POStatusID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.POStatusID, Parameters.POStatusID, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property DateDeleted() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DateDeleted, Parameters.DateDeleted, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DeletedBy() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DeletedBy, Parameters.DeletedBy, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back reference through which every property reaches the entity's Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read adds the condition through TearOff and caches it. Later reads return the
		''' same object and add nothing more, so repeated reads set the value or operator of one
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

		Public ReadOnly Property IsDeleted() As WhereParameter 
			Get
				If _IsDeleted_W Is Nothing Then
					_IsDeleted_W = TearOff.IsDeleted
				End If
				Return _IsDeleted_W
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

		Public ReadOnly Property POStatusID() As WhereParameter 
			Get
				If _POStatusID_W Is Nothing Then
					_POStatusID_W = TearOff.POStatusID
				End If
				Return _POStatusID_W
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

		Public ReadOnly Property DateDeleted() As WhereParameter 
			Get
				If _DateDeleted_W Is Nothing Then
					_DateDeleted_W = TearOff.DateDeleted
				End If
				Return _DateDeleted_W
			End Get
		End Property

		Public ReadOnly Property DeletedBy() As WhereParameter 
			Get
				If _DeletedBy_W Is Nothing Then
					_DeletedBy_W = TearOff.DeletedBy
				End If
				Return _DeletedBy_W
			End Get
		End Property

		''' <summary>
		''' The caches stay filled until WhereClauseReset clears them, or until FlushData drops the
		''' whole clause.
		''' </summary>
		Private _ID_W As WhereParameter = Nothing
		Private _IsDeleted_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _POStatusID_W As WhereParameter = Nothing
		Private _DateCreated_W As WhereParameter = Nothing
		Private _CreatedBy_W As WhereParameter = Nothing
		Private _DateDeleted_W As WhereParameter = Nothing
		Private _DeletedBy_W As WhereParameter = Nothing

			''' <summary>
			''' Both steps are needed. If only the caches were cleared, the old conditions would
			''' stay in the query. If only the query were flushed, the cached objects would be
			''' handed out again and never re-added, so their conditions would be lost.
			''' </summary>
			Public Sub WhereClauseReset()

			_ID_W = Nothing
			_IsDeleted_W = Nothing
			_Name_W = Nothing
			_POStatusID_W = Nothing
			_DateCreated_W = Nothing
			_CreatedBy_W = Nothing
			_DateDeleted_W = Nothing
			_DeletedBy_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Created on first access and bound to this entity; FlushData sets it back to Nothing so the
	''' next access starts with empty caches.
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
    ''' Mirrors WhereClause for aggregate columns: it holds the entity, a lazy tear-off and one
    ''' cached AggregateParameter per column.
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
		''' Each property read builds a new AggregateParameter and adds it to the query. No operand
		''' is given, unlike the where tear-off.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property ID() As AggregateParameter
			Get
				' Each AggregateParameter gets its own new SqlParameter from the Parameters
				' factory.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ID, Parameters.ID)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property IsDeleted() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsDeleted, Parameters.IsDeleted)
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

		Public ReadOnly Property POStatusID() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.POStatusID, Parameters.POStatusID)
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

		Public ReadOnly Property DateDeleted() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DateDeleted, Parameters.DateDeleted)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property DeletedBy() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DeletedBy, Parameters.DeletedBy)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			''' <summary>
			''' Back reference used to reach the entity's Query.
			''' </summary>
			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Cached in the same way as WhereClause.ID: only the first read adds an aggregate for ID,
		''' and later reads return that same object.
		''' </summary>
		Public ReadOnly Property ID() As AggregateParameter 
			Get
				If _ID_W Is Nothing Then
					_ID_W = TearOff.ID
				End If
				Return _ID_W
			End Get
		End Property

		Public ReadOnly Property IsDeleted() As AggregateParameter 
			Get
				If _IsDeleted_W Is Nothing Then
					_IsDeleted_W = TearOff.IsDeleted
				End If
				Return _IsDeleted_W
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

		Public ReadOnly Property POStatusID() As AggregateParameter 
			Get
				If _POStatusID_W Is Nothing Then
					_POStatusID_W = TearOff.POStatusID
				End If
				Return _POStatusID_W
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

		Public ReadOnly Property DateDeleted() As AggregateParameter 
			Get
				If _DateDeleted_W Is Nothing Then
					_DateDeleted_W = TearOff.DateDeleted
				End If
				Return _DateDeleted_W
			End Get
		End Property

		Public ReadOnly Property DeletedBy() As AggregateParameter 
			Get
				If _DeletedBy_W Is Nothing Then
					_DeletedBy_W = TearOff.DeletedBy
				End If
				Return _DeletedBy_W
			End Get
		End Property

		''' <summary>
		''' Cleared only by AggregateClauseReset, or when FlushData discards the clause.
		''' </summary>
		Private _ID_W As AggregateParameter = Nothing
		Private _IsDeleted_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _POStatusID_W As AggregateParameter = Nothing
		Private _DateCreated_W As AggregateParameter = Nothing
		Private _CreatedBy_W As AggregateParameter = Nothing
		Private _DateDeleted_W As AggregateParameter = Nothing
		Private _DeletedBy_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the caches and flushes the query's aggregate list together, so the next property
		''' read creates and adds a fresh parameter instead of returning one the query no longer
		''' holds.
		''' </summary>
		Public Sub AggregateClauseReset()

		_ID_W = Nothing
		_IsDeleted_W = Nothing
		_Name_W = Nothing
		_POStatusID_W = Nothing
		_DateCreated_W = Nothing
		_CreatedBy_W = Nothing
		_DateDeleted_W = Nothing
		_DeletedBy_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	''' <summary>
	''' Created lazily on first access, like Where.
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

#Region "Properties"
	''' <summary>
	''' Adds nothing to the base behaviour; it stays Overrides so that derived classes can set
	''' default column values here.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
					End Sub
	
	''' <summary>
	''' Drops both clause objects rather than resetting them, so later Where or Aggregate access
	''' creates new clauses with empty caches. Anything else is left to MyBase.FlushData.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' No parameters are passed, so the procedure receives none; the result is whatever LoadFromSql
	''' reports.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    	
    	' The schema prefix is joined inside the square brackets to make the procedure name.
    	Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderBatchLoadAll]", parameters, CommandType.StoredProcedure)

	End Function
		
	''' <summary>
	''' Overridable so a derived class can change how one row is loaded by its key.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey( ByVal ID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The ListDictionary is keyed by a new @ID SqlParameter, with the ID argument as its
		' value.
		parameters.Add(_PurchaseOrderBatch.Parameters.ID, ID)

		
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderBatchLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' The typed accessors read and write the current row through the base Get and Set helpers,
	''' keyed by the ColumnNames constants. They are Overridable, and the matching s_ setters assign
	''' through them.
	''' </summary>
	Public Overridable Property ID As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.ID)
		End Get
		Set(ByVal Value As Integer)
			   MyBase.SetInteger(ColumnNames.ID, Value)
		End Set
	End Property

	''' <summary>
	''' Boolean view of the bit column IsDeleted; the matching SqlParameter is typed Bit.
	''' </summary>
	Public Overridable Property IsDeleted As Boolean
		Get
			Return MyBase.GetBoolean(ColumnNames.IsDeleted)
		End Get
		Set(ByVal Value As Boolean)
			   MyBase.SetBoolean(ColumnNames.IsDeleted, Value)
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

	Public Overridable Property POStatusID As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.POStatusID)
		End Get
		Set(ByVal Value As Integer)
			   MyBase.SetInteger(ColumnNames.POStatusID, Value)
		End Set
	End Property

	''' <summary>
	''' DateTime accessor; the parameter that writes this column is typed DateTime.
	''' </summary>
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

	''' <summary>
	''' The accessor is DateTime, but the parameter that writes this column is typed SmallDateTime.
	''' </summary>
	Public Overridable Property DateDeleted As DateTime
		Get
			Return MyBase.GetDateTime(ColumnNames.DateDeleted)
		End Get
		Set(ByVal Value As DateTime)
			   MyBase.SetDateTime(ColumnNames.DateDeleted, Value)
		End Set
	End Property

	Public Overridable Property DeletedBy As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.DeletedBy)
		End Get
		Set(ByVal Value As Integer)
			   MyBase.SetInteger(ColumnNames.DeletedBy, Value)
		End Set
	End Property


	''' <summary>
	''' String view of ID, used where values arrive as text. A null column reads as String.Empty.
	''' Setting String.Empty or Nothing stores a null, because VB's = treats Nothing as equal to an
	''' empty string. Any other text goes through SetIntegerAsString, and the result is assigned
	''' through the Overridable ID property, so a derived override also sees it.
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
				' The conversion result is stored through Me.ID rather than written directly, so a
				' derived ID setter still runs.
				Me.ID = MyBase.SetIntegerAsString(ColumnNames.ID, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' A null column reads as empty. Setting an empty string makes the column null; other text is
	''' converted by SetBooleanAsString and assigned through IsDeleted.
	''' </summary>
	Public Overridable Property s_IsDeleted As String
		Get
			If Me.IsColumnNull(ColumnNames.IsDeleted) Then
				Return String.Empty
			Else
				Return MyBase.GetBooleanAsString(ColumnNames.IsDeleted)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.IsDeleted)
			Else
				Me.IsDeleted = MyBase.SetBooleanAsString(ColumnNames.IsDeleted, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' An empty value maps to a database null in both directions, so an empty Name string cannot be
	''' stored through this property.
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
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.Name)
			Else
				Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Works like s_ID for POStatusID: empty text means null, and other text is converted by
	''' SetIntegerAsString.
	''' </summary>
	Public Overridable Property s_POStatusID As String
		Get
			If Me.IsColumnNull(ColumnNames.POStatusID) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.POStatusID)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.POStatusID)
			Else
				Me.POStatusID = MyBase.SetIntegerAsString(ColumnNames.POStatusID, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Text is converted by SetDateTimeAsString; an empty string stores null, and a null column
	''' reads back as empty.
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
				Me.DateCreated = MyBase.SetDateTimeAsString(ColumnNames.DateCreated, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same pattern as s_ID, applied to CreatedBy.
	''' </summary>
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
				Me.CreatedBy = MyBase.SetIntegerAsString(ColumnNames.CreatedBy, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same pattern as s_DateCreated: empty and null map to each other, and other text is converted
	''' before it is assigned through DateDeleted.
	''' </summary>
	Public Overridable Property s_DateDeleted As String
		Get
			If Me.IsColumnNull(ColumnNames.DateDeleted) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.DateDeleted)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.DateDeleted)
			Else
				Me.DateDeleted = MyBase.SetDateTimeAsString(ColumnNames.DateDeleted, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same pattern as s_ID, applied to DeletedBy.
	''' </summary>
	Public Overridable Property s_DeletedBy As String
		Get
			If Me.IsColumnNull(ColumnNames.DeletedBy) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.DeletedBy)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.DeletedBy)
			Else
				Me.DeletedBy = MyBase.SetIntegerAsString(ColumnNames.DeletedBy, Value)
			End If
		End Set
	End Property


#End Region	

#Region "Command Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter on each read. The same object is therefore never
	''' added to two commands, which matters because ADO.NET rejects a SqlParameter already
	''' contained in another SqlParameterCollection. Size 0 is passed for fixed-size types.
	''' </summary>
	Protected Class Parameters 

		Public Shared ReadOnly Property ID As SqlParameter
			Get
				Return New SqlParameter("@ID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsDeleted As SqlParameter
			Get
				Return New SqlParameter("@IsDeleted", SqlDbType.Bit, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' 100 is the NVarChar size declared for @Name.
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property POStatusID As SqlParameter
			Get
				Return New SqlParameter("@POStatusID", SqlDbType.Int, 0)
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

		Public Shared ReadOnly Property DateDeleted As SqlParameter
			Get
				' Typed SmallDateTime, unlike @DateCreated, so values are sent with minute
				' precision and within SmallDateTime's date range.
				Return New SqlParameter("@DateDeleted", SqlDbType.SmallDateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property DeletedBy As SqlParameter
			Get
				Return New SqlParameter("@DeletedBy", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Column-name constants, used as keys for row access and as SourceColumn for command
	''' parameters.
	''' </summary>
	Public class ColumnNames
		
		Public Const ID As String = "ID"
		Public Const IsDeleted As String = "IsDeleted"
		Public Const Name As String = "Name"
		Public Const POStatusID As String = "POStatusID"
		Public Const DateCreated As String = "DateCreated"
		Public Const CreatedBy As String = "CreatedBy"
		Public Const DateDeleted As String = "DateDeleted"
		Public Const DeletedBy As String = "DeletedBy"

		''' <summary>
		''' The SyncLock on the type object means that only one thread runs the table-building
		''' block. A name that is not in the table returns Nothing, because the Hashtable indexer
		''' yields Nothing and CType passes it through. Lookups are case-sensitive: "POStatusID"
		''' maps to "POStatusID", while "postatusid" gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName( columnName As String ) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ID) = _PurchaseOrderBatch.PropertyNames.ID
				ht(IsDeleted) = _PurchaseOrderBatch.PropertyNames.IsDeleted
				ht(Name) = _PurchaseOrderBatch.PropertyNames.Name
				ht(POStatusID) = _PurchaseOrderBatch.PropertyNames.POStatusID
				ht(DateCreated) = _PurchaseOrderBatch.PropertyNames.DateCreated
				ht(CreatedBy) = _PurchaseOrderBatch.PropertyNames.CreatedBy
				ht(DateDeleted) = _PurchaseOrderBatch.PropertyNames.DateDeleted
				ht(DeletedBy) = _PurchaseOrderBatch.PropertyNames.DeletedBy

			End If
			End SyncLock
			
			Return CType(ht(columnName), string)

		End Function

		''' <summary>
		''' Shared by all instances and built once, on the first call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
#End Region	
	
#Region "PropertyNames"
	''' <summary>
	''' Property-name constants; here each one has the same text as its column name.
	''' </summary>
	Public class PropertyNames
		
		Public Const ID As String = "ID"
		Public Const IsDeleted As String = "IsDeleted"
		Public Const Name As String = "Name"
		Public Const POStatusID As String = "POStatusID"
		Public Const DateCreated As String = "DateCreated"
		Public Const CreatedBy As String = "CreatedBy"
		Public Const DateDeleted As String = "DateDeleted"
		Public Const DeletedBy As String = "DeletedBy"

		''' <summary>
		''' The reverse of ColumnNames.ToPropertyName, built the same lazy way under a lock on the
		''' type; an unknown or differently cased name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName( propertyName As String ) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ID) = _PurchaseOrderBatch.ColumnNames.ID
				ht(IsDeleted) = _PurchaseOrderBatch.ColumnNames.IsDeleted
				ht(Name) = _PurchaseOrderBatch.ColumnNames.Name
				ht(POStatusID) = _PurchaseOrderBatch.ColumnNames.POStatusID
				ht(DateCreated) = _PurchaseOrderBatch.ColumnNames.DateCreated
				ht(CreatedBy) = _PurchaseOrderBatch.ColumnNames.CreatedBy
				ht(DateDeleted) = _PurchaseOrderBatch.ColumnNames.DateDeleted
				ht(DeletedBy) = _PurchaseOrderBatch.ColumnNames.DeletedBy

			End If
			End SyncLock
			
			Return CType(ht(propertyName), string)

		End Function

		Shared Private ht As Hashtable = Nothing
	End Class
#End Region
	
#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed s_ accessors, each being the property name prefixed with s_.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ID As String = "s_ID"
		Public Const IsDeleted As String = "s_IsDeleted"
		Public Const Name As String = "s_Name"
		Public Const POStatusID As String = "s_POStatusID"
		Public Const DateCreated As String = "s_DateCreated"
		Public Const CreatedBy As String = "s_CreatedBy"
		Public Const DateDeleted As String = "s_DateDeleted"
		Public Const DeletedBy As String = "s_DeletedBy"

	End Class
#End Region		

#Region "IDbCommand Interfaces"

	#Region "CommandMethods"	
 	
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderBatchInsert]"
		
		CreateParameters( cmd )
		
		' The parameter is found by its name, @ID, so this line must run after CreateParameters
		' has added it.
		cmd.Parameters(Parameters.ID.ParameterName).Direction = ParameterDirection.Output
			
		Return cmd
		
	End Function
	
	''' <summary>
	''' All eight parameters are inputs taking the row's current values; the procedure receives the
	''' current ID alongside the other columns.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		
		Dim cmd As SqlCommand = New SqlCommand		
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderBatchUpdate]"
		
	    CreateParameters( cmd )
	    	
		Return cmd
  
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

    	Dim cmd As SqlCommand = New SqlCommand 
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PurchaseOrderBatchDelete]"

	 	Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds one parameter per column, each bound by SourceColumn to the matching row column and
	''' reading its Current version. The parameter names must match the stored procedure's, and the
	''' insert and update commands share this list.
	''' </summary>
	Private Sub CreateParameters(cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ID)
		p.SourceColumn = ColumnNames.ID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsDeleted)
		p.SourceColumn = ColumnNames.IsDeleted
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.POStatusID)
		p.SourceColumn = ColumnNames.POStatusID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateCreated)
		p.SourceColumn = ColumnNames.DateCreated
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CreatedBy)
		p.SourceColumn = ColumnNames.CreatedBy
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DateDeleted)
		p.SourceColumn = ColumnNames.DateDeleted
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DeletedBy)
		p.SourceColumn = ColumnNames.DeletedBy
		p.SourceVersion = DataRowVersion.Current


	End Sub
	
	#End Region	
	
#End Region	

	
End Class
End Namespace
