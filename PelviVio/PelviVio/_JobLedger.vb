' Maps the JobLedger table onto the dOOdads SqlClientEntity base class. Typed and string-valued
' properties read and write columns of the entity's current row. LoadAll, LoadByPrimaryKey and the
' insert, update and delete commands all call stored procedures whose names are built from
' MyBase.SchemaStoredProcedure plus a fixed proc_JobLedger name. Filtering and aggregation go
' through the Where and Aggregate objects, which are created on first use and push parameters into
' the entity's Query. The Parameters class returns a new SqlParameter on each access, and
' CreateParameters binds those parameters to row columns through SourceColumn.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so callers work with a concrete subclass. That subclass inherits every
''' column property and the stored-procedure plumbing defined here.
''' </summary>
Public MustInherit Class _JobLedger
	Inherits SqlClientEntity

	''' <summary>
	''' Holds the WhereClause that the Where property creates on first access. It stays Nothing
	''' until Where is read, and FlushData resets it to Nothing.
	''' </summary>
	Private _whereClause As WhereClause = Nothing
	''' <summary>
	''' Holds the AggregateClause that the Aggregate property creates on first access. FlushData
	''' resets it to Nothing so that the next Aggregate read builds a new clause.
	''' </summary>
	Private _aggregateClause As AggregateClause = Nothing

#Region "Constructor methods"
	''' <summary>
	''' Points both the query source and the mapping name at JobLedger. Everything the base class
	''' does for this entity, including the Where and Aggregate parameters built below, is tied to
	''' that name.
	''' </summary>
	Public Sub New() 
		MyBase.New()
		MyBase.QuerySource = "JobLedger"    
		MyBase.MappingName = "JobLedger"
	End Sub	

	''' <summary>
	''' Adds no column defaults after the base AddNew runs. A new row's columns therefore stay as
	''' the base class leaves them, and a subclass can override this method to seed values.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()

	End Sub

	''' <summary>
	''' The two clause fields are cleared before the base flush runs. The next Where or Aggregate
	''' read then builds a new clause whose cached parameters are all empty, so no cached parameter
	''' from before the flush is handed out again.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
        MyBase.FlushData()
	End Sub
		
#End Region

#Region "LoadAll Methods"
	''' <summary>
	''' A Nothing parameter list is passed because the LoadAll procedure takes no arguments. The
	''' Boolean result is whatever LoadFromSql reports after it runs that procedure.
	''' </summary>
	Public Function LoadAll() As Boolean
		Dim parameters As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" & MyBase.SchemaStoredProcedure & "proc_JobLedgerLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

#End Region
	
#Region "LoadByPrimaryKey Methods"
	
	Public Overridable Function LoadByPrimaryKey(ByVal JobLedgerId As Integer) As Boolean
        Dim parameters As ListDictionary = New ListDictionary()
		' The dictionary key is a fresh SqlParameter from Parameters.JobLedgerId, named
		' @JobLedgerId with type Int. The dictionary value is the key to look up.
		parameters.Add(_JobLedger.Parameters.JobLedgerId, JobLedgerId)

		Return MyBase.LoadFromSql("[" & MyBase.SchemaStoredProcedure & "proc_JobLedgerLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

#End Region

#Region "Properties" 
	''' <summary>
	''' Typed accessors such as this one read and write the column named by ColumnNames through the
	''' base GetInteger and SetInteger calls. The string s_ variants below are the way to test for,
	''' or set, a null column.
	''' </summary>
	Public Overridable Property JobLedgerId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.JobLedgerId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.JobLedgerId, Value)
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

	Public Overridable Property UserId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.UserId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.UserId, Value)
		End Set
	End Property

	Public Overridable Property JobStatus As String
		Get
			Return MyBase.GetString(ColumnNames.JobStatus)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.JobStatus, Value)
		End Set
	End Property

	Public Overridable Property BidId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.BidId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.BidId, Value)
		End Set
	End Property

	Public Overridable Property BidNumber As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.BidNumber)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.BidNumber, Value)
		End Set
	End Property

	Public Overridable Property JobNameLong As String
		Get
			Return MyBase.GetString(ColumnNames.JobNameLong)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.JobNameLong, Value)
		End Set
	End Property

	Public Overridable Property ProductModel As String
		Get
			Return MyBase.GetString(ColumnNames.ProductModel)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.ProductModel, Value)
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

	''' <summary>
	''' Quantity is a Double here, matching the Float SqlParameter that Parameters.Quantity builds.
	''' </summary>
	Public Overridable Property Quantity As Double
		Get
			Return MyBase.GetDouble(ColumnNames.Quantity)
		End Get
		Set(ByVal Value As Double)
			MyBase.SetDouble(ColumnNames.Quantity, Value)
		End Set
	End Property

	Public Overridable Property JobLineStatus As String
		Get
			Return MyBase.GetString(ColumnNames.JobLineStatus)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.JobLineStatus, Value)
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
	''' Each s_ property turns a null column into String.Empty when read, and turns an empty string
	''' into a null column when written. For example, setting s_Quantity to an empty string nulls
	''' Quantity, and reading s_Quantity back then returns an empty string.
	''' </summary>
	Public Overridable Property s_JobLedgerId As String
		Get
			If Me.IsColumnNull(ColumnNames.JobLedgerId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.JobLedgerId)
			End If
		End Get
		Set(ByVal Value As String)
			' VB's = operator treats a Nothing string as equal to String.Empty, so assigning
			' Nothing also takes this branch and nulls the column.
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.JobLedgerId)
			Else
				' The value returned by SetIntegerAsString is written through the typed
				' JobLedgerId setter. It therefore lands in the same column as a direct integer
				' assignment would.
				Me.JobLedgerId = MyBase.SetIntegerAsString(ColumnNames.JobLedgerId, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same null-to-empty rule as s_JobLedgerId, applied to the DateTime column through the
	''' DateTime string helpers.
	''' </summary>
	Public Overridable Property s_Created As String
		Get
			If Me.IsColumnNull(ColumnNames.Created) Then
				Return String.Empty
			Else
				Return MyBase.GetDateTimeAsString(ColumnNames.Created)
			End If
		End Get
		Set(ByVal Value As String)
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

	Public Overridable Property s_JobStatus As String
		Get
			If Me.IsColumnNull(ColumnNames.JobStatus) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.JobStatus)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.JobStatus)
			Else
				Me.JobStatus = MyBase.SetStringAsString(ColumnNames.JobStatus, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_BidId As String
		Get
			If Me.IsColumnNull(ColumnNames.BidId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.BidId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.BidId)
			Else
				Me.BidId = MyBase.SetIntegerAsString(ColumnNames.BidId, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_BidNumber As String
		Get
			If Me.IsColumnNull(ColumnNames.BidNumber) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.BidNumber)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.BidNumber)
			Else
				Me.BidNumber = MyBase.SetIntegerAsString(ColumnNames.BidNumber, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JobNameLong As String
		Get
			If Me.IsColumnNull(ColumnNames.JobNameLong) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.JobNameLong)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.JobNameLong)
			Else
				Me.JobNameLong = MyBase.SetStringAsString(ColumnNames.JobNameLong, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_ProductModel As String
		Get
			If Me.IsColumnNull(ColumnNames.ProductModel) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.ProductModel)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.ProductModel)
			Else
				Me.ProductModel = MyBase.SetStringAsString(ColumnNames.ProductModel, Value)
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
				Me.Action = MyBase.SetStringAsString(ColumnNames.Action, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' For Quantity, the Double string helpers do the conversion. An empty string still maps to a
	''' null column, so an empty string cannot be used to mean zero.
	''' </summary>
	Public Overridable Property s_Quantity As String
		Get
			If Me.IsColumnNull(ColumnNames.Quantity) Then
				Return String.Empty
			Else
				Return MyBase.GetDoubleAsString(ColumnNames.Quantity)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.Quantity)
			Else
				Me.Quantity = MyBase.SetDoubleAsString(ColumnNames.Quantity, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_JobLineStatus As String
		Get
			If Me.IsColumnNull(ColumnNames.JobLineStatus) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.JobLineStatus)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.JobLineStatus)
			Else
				Me.JobLineStatus = MyBase.SetStringAsString(ColumnNames.JobLineStatus, Value)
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
			If String.Empty = value Then		
				Me.SetColumnNull(ColumnNames.Notes)
			Else
				Me.Notes = MyBase.SetStringAsString(ColumnNames.Notes, Value)
			End If
		End Set
	End Property


#End Region  

	''' <summary>
	''' Creates the WhereClause on first access and then hands back that same instance. Parameters
	''' cached inside it therefore survive across reads until FlushData or WhereClauseReset clears
	''' them.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = new WhereClause(Me)
			End If
			Return _whereClause
		End Get
	End Property

	''' <summary>
	''' Created lazily in the same way as Where, and reset to Nothing by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = new AggregateClause(Me)
			End If
			Return _aggregateClause
		End Get
	End Property

#Region "Where Clause"
    ''' <summary>
    ''' Each column property on this class returns one WhereParameter, cached on first access, so
    ''' reading it several times adds only one condition to the Query. To add a second condition on
    ''' the same column, go through TearOff instead, which creates and adds a new parameter each
    ''' time.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' The TearOff helper is created once per WhereClause and keeps a back-reference to that
		''' clause, which it uses to reach the entity's Query.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

#Region "TearOff's"
		''' <summary>
		''' Every property on this class builds a new WhereParameter with the Equal operand and
		''' registers it with the entity's Query before returning it. Reading the same property
		''' twice therefore adds two separate conditions.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property JobLedgerId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobLedgerId, Parameters.JobLedgerId, WhereParameter.Operand.Equal)
					' The parameter is added to the Query right away, so it takes part in the next
					' query even if the caller discards the return value.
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

			Public ReadOnly Property JobStatus() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobStatus, Parameters.JobStatus, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidNumber() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidNumber, Parameters.BidNumber, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobNameLong() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobNameLong, Parameters.JobNameLong, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ProductModel() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductModel, Parameters.ProductModel, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property Quantity() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Quantity, Parameters.Quantity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property JobLineStatus() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.JobLineStatus, Parameters.JobLineStatus, WhereParameter.Operand.Equal)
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


			''' <summary>
			''' This is the owning WhereClause. Through its _entity field the tear-off reaches the
			''' Query that receives each new parameter.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read goes through TearOff, which creates the parameter and adds it to the
		''' Query. Later reads return the cached instance, so setting its value again changes the
		''' existing condition instead of adding another.
		''' </summary>
		Public ReadOnly Property JobLedgerId() As WhereParameter 
			Get
				If _JobLedgerId_W Is Nothing Then
					_JobLedgerId_W = TearOff.JobLedgerId
				End If
				Return _JobLedgerId_W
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

		Public ReadOnly Property JobStatus() As WhereParameter 
			Get
				If _JobStatus_W Is Nothing Then
					_JobStatus_W = TearOff.JobStatus
				End If
				Return _JobStatus_W
			End Get
		End Property

		Public ReadOnly Property BidId() As WhereParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		Public ReadOnly Property BidNumber() As WhereParameter 
			Get
				If _BidNumber_W Is Nothing Then
					_BidNumber_W = TearOff.BidNumber
				End If
				Return _BidNumber_W
			End Get
		End Property

		Public ReadOnly Property JobNameLong() As WhereParameter 
			Get
				If _JobNameLong_W Is Nothing Then
					_JobNameLong_W = TearOff.JobNameLong
				End If
				Return _JobNameLong_W
			End Get
		End Property

		Public ReadOnly Property ProductModel() As WhereParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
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

		Public ReadOnly Property Quantity() As WhereParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property JobLineStatus() As WhereParameter 
			Get
				If _JobLineStatus_W Is Nothing Then
					_JobLineStatus_W = TearOff.JobLineStatus
				End If
				Return _JobLineStatus_W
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

		''' <summary>
		''' Clears every cached WhereParameter and then flushes the Query's where list, so the cache
		''' and the Query stay in step.
		''' </summary>
		Public Sub WhereClauseReset()

		_JobLedgerId_W = Nothing
		_Created_W = Nothing
		_UserId_W = Nothing
		_JobStatus_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_JobNameLong_W = Nothing
		_ProductModel_W = Nothing
		_Action_W = Nothing
		_Quantity_W = Nothing
		_JobLineStatus_W = Nothing
		_Notes_W = Nothing
			' This flush runs after the cache fields are cleared. Without it, the Query would
			' still hold the old conditions while the next property read created and added new
			' ones, and both sets would apply.
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' One cache slot per column. Each slot stays Nothing until its property is first read, and
		''' WhereClauseReset sets it back to Nothing.
		''' </summary>
		Private _JobLedgerId_W As WhereParameter = Nothing
		Private _Created_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _JobStatus_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _BidNumber_W As WhereParameter = Nothing
		Private _JobNameLong_W As WhereParameter = Nothing
		Private _ProductModel_W As WhereParameter = Nothing
		Private _Action_W As WhereParameter = Nothing
		Private _Quantity_W As WhereParameter = Nothing
		Private _JobLineStatus_W As WhereParameter = Nothing
		Private _Notes_W As WhereParameter = Nothing

		''' <summary>
		''' The entity whose Query receives the where parameters. It is set only in the constructor.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	
#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Mirrors WhereClause, but with AggregateParameter objects that are added through
	''' AddAggregateParameter. Here too, each column property caches one parameter and the TearOff
	''' helper creates a new one on every read.
	''' </summary>
	Public class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		Public ReadOnly Property TearOff() As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each property creates an AggregateParameter for its column, with no operand, and adds it
		''' to the entity's Query at once. Repeated reads add repeated aggregates for that column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
		''' <summary>
		''' The local is named where, but it holds an AggregateParameter. It is passed to
		''' AddAggregateParameter, not to the where list.
		''' </summary>
		Public ReadOnly Property JobLedgerId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobLedgerId, Parameters.JobLedgerId)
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

		Public ReadOnly Property JobStatus() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobStatus, Parameters.JobStatus)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property BidId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidId, Parameters.BidId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property BidNumber() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidNumber, Parameters.BidNumber)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property JobNameLong() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobNameLong, Parameters.JobNameLong)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property ProductModel() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductModel, Parameters.ProductModel)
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

		Public ReadOnly Property Quantity() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Quantity, Parameters.Quantity)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property JobLineStatus() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.JobLineStatus, Parameters.JobLineStatus)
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
		''' Returns the cached aggregate parameter for this column, creating and registering it
		''' through TearOff only on the first read.
		''' </summary>
		Public ReadOnly Property JobLedgerId() As AggregateParameter 
			Get
				If _JobLedgerId_W Is Nothing Then
					_JobLedgerId_W = TearOff.JobLedgerId
				End If
				Return _JobLedgerId_W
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

		Public ReadOnly Property JobStatus() As AggregateParameter 
			Get
				If _JobStatus_W Is Nothing Then
					_JobStatus_W = TearOff.JobStatus
				End If
				Return _JobStatus_W
			End Get
		End Property

		Public ReadOnly Property BidId() As AggregateParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		Public ReadOnly Property BidNumber() As AggregateParameter 
			Get
				If _BidNumber_W Is Nothing Then
					_BidNumber_W = TearOff.BidNumber
				End If
				Return _BidNumber_W
			End Get
		End Property

		Public ReadOnly Property JobNameLong() As AggregateParameter 
			Get
				If _JobNameLong_W Is Nothing Then
					_JobNameLong_W = TearOff.JobNameLong
				End If
				Return _JobNameLong_W
			End Get
		End Property

		Public ReadOnly Property ProductModel() As AggregateParameter 
			Get
				If _ProductModel_W Is Nothing Then
					_ProductModel_W = TearOff.ProductModel
				End If
				Return _ProductModel_W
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

		Public ReadOnly Property Quantity() As AggregateParameter 
			Get
				If _Quantity_W Is Nothing Then
					_Quantity_W = TearOff.Quantity
				End If
				Return _Quantity_W
			End Get
		End Property

		Public ReadOnly Property JobLineStatus() As AggregateParameter 
			Get
				If _JobLineStatus_W Is Nothing Then
					_JobLineStatus_W = TearOff.JobLineStatus
				End If
				Return _JobLineStatus_W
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

		''' <summary>
		''' Nulls all cached AggregateParameter fields and then flushes the Query's aggregate list,
		''' following the same order as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_JobLedgerId_W = Nothing
		_Created_W = Nothing
		_UserId_W = Nothing
		_JobStatus_W = Nothing
		_BidId_W = Nothing
		_BidNumber_W = Nothing
		_JobNameLong_W = Nothing
		_ProductModel_W = Nothing
		_Action_W = Nothing
		_Quantity_W = Nothing
		_JobLineStatus_W = Nothing
		_Notes_W = Nothing
			' Flushing after the fields are cleared leaves neither a stale cache entry nor a stale
			' aggregate in the Query.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _JobLedgerId_W As AggregateParameter = Nothing
		Private _Created_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _JobStatus_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _BidNumber_W As AggregateParameter = Nothing
		Private _JobNameLong_W As AggregateParameter = Nothing
		Private _ProductModel_W As AggregateParameter = Nothing
		Private _Action_W As AggregateParameter = Nothing
		Private _Quantity_W As AggregateParameter = Nothing
		Private _JobLineStatus_W As AggregateParameter = Nothing
		Private _Notes_W As AggregateParameter = Nothing

		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	
#End Region	
	
#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter instead of a shared one. A SqlParameter can belong
	''' to only one SqlParameterCollection at a time, and each command and each where or aggregate
	''' entry adds its own instance.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property JobLedgerId As SqlParameter
			Get
				' A size of 0 on a fixed-width type such as Int leaves the length to the type
				' itself.
				Return New SqlParameter("@JobLedgerId", SqlDbType.Int, 0)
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

		Public Shared ReadOnly Property JobStatus As SqlParameter
			Get
				' The size argument caps the VarChar parameter at 1 character. A longer JobStatus
				' value sent through this parameter is limited by that size.
				Return New SqlParameter("@JobStatus", SqlDbType.VarChar, 1)
			End Get
		End Property

		Public Shared ReadOnly Property BidId As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BidNumber As SqlParameter
			Get
				Return New SqlParameter("@BidNumber", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property JobNameLong As SqlParameter
			Get
				' The NVarChar size of 25 here, and of 50 for ProductModel and Action, sets the
				' largest length each parameter carries.
				Return New SqlParameter("@JobNameLong", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property ProductModel As SqlParameter
			Get
				Return New SqlParameter("@ProductModel", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property Action As SqlParameter
			Get
				Return New SqlParameter("@Action", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property Quantity As SqlParameter
			Get
				Return New SqlParameter("@Quantity", SqlDbType.Float, 0)
			End Get
		End Property

		Public Shared ReadOnly Property JobLineStatus As SqlParameter
			Get
				Return New SqlParameter("@JobLineStatus", SqlDbType.VarChar, 2)
			End Get
		End Property

		Public Shared ReadOnly Property Notes As SqlParameter
			Get
				' The size equals Int32.MaxValue, so the Notes parameter is not held to a short
				' fixed length the way the other text columns are.
				Return New SqlParameter("@Notes", SqlDbType.VarChar, 2147483647)
			End Get
		End Property


	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' The constants here are the DataTable column names used by every Get, Set, IsColumnNull and
	''' SourceColumn call in this class. Renaming one changes which column those calls reach.
	''' </summary>
	Public class ColumnNames
		
		Public Const JobLedgerId As String = "JobLedgerId"
		Public Const Created As String = "Created"
		Public Const UserId As String = "UserId"
		Public Const JobStatus As String = "JobStatus"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const JobNameLong As String = "JobNameLong"
		Public Const ProductModel As String = "ProductModel"
		Public Const Action As String = "Action"
		Public Const Quantity As String = "Quantity"
		Public Const JobLineStatus As String = "JobLineStatus"
		Public Const Notes As String = "Notes"

		''' <summary>
		''' Maps a column name to its property name through a table that is built once and shared by
		''' all callers. A name that is not in the table returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock on the ColumnNames type makes sure only one caller builds the table, even
			' when the first calls come from several threads.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
		
				ht = new Hashtable
				
				ht(JobLedgerId) = _JobLedger.PropertyNames.JobLedgerId
				ht(Created) = _JobLedger.PropertyNames.Created
				ht(UserId) = _JobLedger.PropertyNames.UserId
				ht(JobStatus) = _JobLedger.PropertyNames.JobStatus
				ht(BidId) = _JobLedger.PropertyNames.BidId
				ht(BidNumber) = _JobLedger.PropertyNames.BidNumber
				ht(JobNameLong) = _JobLedger.PropertyNames.JobNameLong
				ht(ProductModel) = _JobLedger.PropertyNames.ProductModel
				ht(Action) = _JobLedger.PropertyNames.Action
				ht(Quantity) = _JobLedger.PropertyNames.Quantity
				ht(JobLineStatus) = _JobLedger.PropertyNames.JobLineStatus
				ht(Notes) = _JobLedger.PropertyNames.Notes

			End If
			End SyncLock
			
			' Hashtable returns Nothing for a missing key, and CType of Nothing to String stays
			' Nothing. An unknown column name therefore yields Nothing rather than an exception.
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' This table stays Nothing until the first ToPropertyName call, and after that it holds
		''' all twelve mappings.
		''' </summary>
		Shared private ht As Hashtable = Nothing		
	End Class
#End Region	
	
#Region "PropertyNames"
	''' <summary>
	''' Holds the property names as constants, which currently match the column names one to one.
	''' </summary>
	Public class PropertyNames
		
		Public Const JobLedgerId As String = "JobLedgerId"
		Public Const Created As String = "Created"
		Public Const UserId As String = "UserId"
		Public Const JobStatus As String = "JobStatus"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const JobNameLong As String = "JobNameLong"
		Public Const ProductModel As String = "ProductModel"
		Public Const Action As String = "Action"
		Public Const Quantity As String = "Quantity"
		Public Const JobLineStatus As String = "JobLineStatus"
		Public Const Notes As String = "Notes"


		''' <summary>
		''' The reverse of ColumnNames.ToPropertyName. It builds its own table once under a lock on
		''' PropertyNames and returns Nothing for an unknown property name.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable

				ht(JobLedgerId) = _JobLedger.ColumnNames.JobLedgerId
				ht(Created) = _JobLedger.ColumnNames.Created
				ht(UserId) = _JobLedger.ColumnNames.UserId
				ht(JobStatus) = _JobLedger.ColumnNames.JobStatus
				ht(BidId) = _JobLedger.ColumnNames.BidId
				ht(BidNumber) = _JobLedger.ColumnNames.BidNumber
				ht(JobNameLong) = _JobLedger.ColumnNames.JobNameLong
				ht(ProductModel) = _JobLedger.ColumnNames.ProductModel
				ht(Action) = _JobLedger.ColumnNames.Action
				ht(Quantity) = _JobLedger.ColumnNames.Quantity
				ht(JobLineStatus) = _JobLedger.ColumnNames.JobLineStatus
				ht(Notes) = _JobLedger.ColumnNames.Notes

			End If
			End SyncLock
			
			' The lookup runs only after the lock has been passed, so the table is already filled
			' when it is read.
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared private ht As Hashtable = Nothing		
	End Class
#End Region	

#Region "StringPropertyNames"
		''' <summary>
		''' These constants name the s_ string properties. For example, StringPropertyNames.Quantity
		''' gives "s_Quantity".
		''' </summary>
		Public Class StringPropertyNames
		
			Public Const JobLedgerId As String = "s_JobLedgerId"
			Public Const Created As String = "s_Created"
			Public Const UserId As String = "s_UserId"
			Public Const JobStatus As String = "s_JobStatus"
			Public Const BidId As String = "s_BidId"
			Public Const BidNumber As String = "s_BidNumber"
			Public Const JobNameLong As String = "s_JobNameLong"
			Public Const ProductModel As String = "s_ProductModel"
			Public Const Action As String = "s_Action"
			Public Const Quantity As String = "s_Quantity"
			Public Const JobLineStatus As String = "s_JobLineStatus"
			Public Const s_Notes As String = "s_Notes"

		End Class
#End Region		

#Region "Required Methods"
	''' <summary>
	''' Builds the insert command for the Insert stored procedure, with one parameter per column
	''' bound to the row's current values.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & MyBase.SchemaStoredProcedure & "proc_JobLedgerInsert]" 

		CreateParameters(cmd)	
		
		' Marking @JobLedgerId as Output lets the procedure hand back the new key. Because the
		' parameter's SourceColumn is JobLedgerId, ADO.NET can write that value back into the
		' inserted row. The name lookup uses a new SqlParameter only to obtain the string
		' @JobLedgerId.
		cmd.Parameters(Parameters.JobLedgerId.ParameterName).Direction = ParameterDirection.Output 
			
		
		Return cmd

	End Function
	
	''' <summary>
	''' Builds the update command for the Update stored procedure. Every column, key included, is
	''' sent as an input taken from the row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
         Dim cmd As SqlCommand = New SqlCommand
         cmd.CommandType = CommandType.StoredProcedure
         cmd.CommandText = "[" & MyBase.SchemaStoredProcedure & "proc_JobLedgerUpdate]" 

		' The same CreateParameters call as the insert, but @JobLedgerId keeps its default Input
		' direction here, so the existing key is passed in.
		CreateParameters(cmd) 

		Return cmd
		
	End Function	
	
	''' <summary>
	''' Builds the delete command, whose only parameter is the key.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

         Dim cmd As SqlCommand = New SqlCommand
         cmd.CommandType = CommandType.StoredProcedure
         cmd.CommandText = "[" & MyBase.SchemaStoredProcedure & "proc_JobLedgerDelete]" 

		Dim p As SqlParameter
		' The key is bound to the row's Current version, so the procedure receives the JobLedgerId
		' value the row holds at the time the command runs.
		p = cmd.Parameters.Add(Parameters.JobLedgerId)
		p.SourceColumn = ColumnNames.JobLedgerId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds all twelve column parameters in a fixed order, each with a SourceColumn and the Current
	''' row version, so ADO.NET fills them from the row when the command executes. Both the insert
	''' and the update command share this method.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobLedgerId)
		p.SourceColumn = ColumnNames.JobLedgerId
		' DataRowVersion.Current makes the command send each column's present value, not the value
		' it had when the row was first loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Created)
		p.SourceColumn = ColumnNames.Created
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobStatus)
		p.SourceColumn = ColumnNames.JobStatus
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidNumber)
		p.SourceColumn = ColumnNames.BidNumber
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobNameLong)
		p.SourceColumn = ColumnNames.JobNameLong
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ProductModel)
		p.SourceColumn = ColumnNames.ProductModel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Action)
		p.SourceColumn = ColumnNames.Action
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Quantity)
		p.SourceColumn = ColumnNames.Quantity
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobLineStatus)
		p.SourceColumn = ColumnNames.JobLineStatus
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Notes)
		p.SourceColumn = ColumnNames.Notes
		p.SourceVersion = DataRowVersion.Current


	End Sub	

#End Region	

End Class
End Namespace
