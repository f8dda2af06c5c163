' Defines an abstract data entity for the PaymentPlan table on top of the dOOdads SqlClientEntity
' base. Its seven typed properties read and write columns by name through the base getters and
' setters. The s_ string twins treat an empty string as a database null. The Where and Aggregate
' clause objects are created lazily; each clause caches one parameter per column and registers it
' with the entity's Query the first time it is read. Loading, inserting, updating and deleting all
' run stored procedures whose names start with SchemaStoredProcedure, and each binds freshly built
' SqlParameters to row columns.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so only a concrete subclass can be instantiated; that subclass inherits
''' every query, load and save member below.
''' </summary>
Public MustInherit Class _PaymentPlan
	Inherits SqlClientEntity

	Public Sub New()
		' The query source and the mapping name both point at the same PaymentPlan table, so reads
		' and saves target one table.
		Me.QuerySource = "PaymentPlan"
		Me.MappingName = "PaymentPlan"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Exposes one cached WhereParameter per column, so repeated reads of the same property refer
    ''' to a single condition until WhereClauseReset runs.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
			''' <summary>
			''' Unlike the cached properties of WhereClause, every read here builds a new parameter
			''' and adds it to the query. Reading BidId twice therefore yields two separate
			''' conditions on BidId, which allows more than one test on a column.
			''' </summary>
			Public class TearOffWhereParameter

				Public Sub New(ByVal clause As WhereClause)
					Me._clause = clause
				End Sub
			
	
				Public ReadOnly Property PaymentPlanId() As WhereParameter
					Get
						' The SqlParameter comes from Parameters and is new on every call; the
						' operand starts as Equal and can be changed on the returned object.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.PaymentPlanId, Parameters.PaymentPlanId, WhereParameter.Operand.Equal)
						' The condition joins the owning entity's query at the moment the property
						' is read, not when it is later given a value.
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

				Public ReadOnly Property PlanNo() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.PlanNo, Parameters.PlanNo, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Percentage() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Percentage, Parameters.Percentage, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Amount() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Amount, Parameters.Amount, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property DueDate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.DueDate, Parameters.DueDate, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property Status() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.Status, Parameters.Status, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property


				''' <summary>
				''' Back reference used to reach the owning clause's entity and its Query.
				''' </summary>
				Private _clause as WhereClause
			End Class
#End Region	

		Public ReadOnly Property PaymentPlanId() As WhereParameter 
			Get
				' Lazy cache: the first read of Where.PaymentPlanId creates and registers one
				' condition through TearOff. A second read returns that same object and adds
				' nothing further to the query.
				If _PaymentPlanId_W Is Nothing Then
					_PaymentPlanId_W = TearOff.PaymentPlanId
				End If
				Return _PaymentPlanId_W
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

		Public ReadOnly Property PlanNo() As WhereParameter 
			Get
				If _PlanNo_W Is Nothing Then
					_PlanNo_W = TearOff.PlanNo
				End If
				Return _PlanNo_W
			End Get
		End Property

		Public ReadOnly Property Percentage() As WhereParameter 
			Get
				If _Percentage_W Is Nothing Then
					_Percentage_W = TearOff.Percentage
				End If
				Return _Percentage_W
			End Get
		End Property

		Public ReadOnly Property Amount() As WhereParameter 
			Get
				If _Amount_W Is Nothing Then
					_Amount_W = TearOff.Amount
				End If
				Return _Amount_W
			End Get
		End Property

		Public ReadOnly Property DueDate() As WhereParameter 
			Get
				If _DueDate_W Is Nothing Then
					_DueDate_W = TearOff.DueDate
				End If
				Return _DueDate_W
			End Get
		End Property

		Public ReadOnly Property Status() As WhereParameter 
			Get
				If _Status_W Is Nothing Then
					_Status_W = TearOff.Status
				End If
				Return _Status_W
			End Get
		End Property

#Region "Where Clause Nested Class"


		''' <summary>
		''' Each field stays Nothing until its property is first read, and WhereClauseReset sets
		''' them back to Nothing.
		''' </summary>
		Private _PaymentPlanId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _PlanNo_W As WhereParameter = Nothing
		Private _Percentage_W As WhereParameter = Nothing
		Private _Amount_W As WhereParameter = Nothing
		Private _DueDate_W As WhereParameter = Nothing
		Private _Status_W As WhereParameter = Nothing

		''' <summary>
		''' Both steps are needed. Clearing only the fields would leave the old conditions in Query,
		''' and flushing only Query would leave the properties returning parameters that no longer
		''' belong to it.
		''' </summary>
		Public Sub WhereClauseReset()

		_PaymentPlanId_W = Nothing
		_BidId_W = Nothing
		_PlanNo_W = Nothing
		_Percentage_W = Nothing
		_Amount_W = Nothing
		_DueDate_W = Nothing
		_Status_W = Nothing
			' After the flush, the next read of any property registers a fresh condition on the
			' now empty where list.
			Me._entity.Query.FlushWhereParameters()

		End Sub

#End Region	

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub		
		
		''' <summary>
		''' One tear-off instance per clause, made on first use; it holds no per-column state, so it
		''' can be shared.
		''' </summary>
		Private _tearOff As TearOffWhereParameter = Nothing
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _entity As BusinessEntity
	End Class	

	''' <summary>
	''' Mirrors WhereClause for aggregate parameters: the cached properties add each column once,
	''' and TearOff adds a new aggregate on every read.
	''' </summary>
	Public Class AggregateClause

#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property PaymentPlanId() As AggregateParameter
			Get
				' Aggregate parameters take no comparison operand, only the column name and its
				' SqlParameter.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PaymentPlanId, Parameters.PaymentPlanId)
				' The aggregate is added to the entity's Query as soon as the property is read.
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

		Public ReadOnly Property PlanNo() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PlanNo, Parameters.PlanNo)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Percentage() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Percentage, Parameters.Percentage)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Amount() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Amount, Parameters.Amount)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property DueDate() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DueDate, Parameters.DueDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property Status() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Status, Parameters.Status)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class	
#End Region	

		''' <summary>
		''' The first read registers the aggregate through TearOff, and later reads return the same
		''' cached object.
		''' </summary>
		Public ReadOnly Property PaymentPlanId() As AggregateParameter 
			Get
				If _PaymentPlanId_W Is Nothing Then
					_PaymentPlanId_W = TearOff.PaymentPlanId
				End If
				Return _PaymentPlanId_W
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

		Public ReadOnly Property PlanNo() As AggregateParameter 
			Get
				If _PlanNo_W Is Nothing Then
					_PlanNo_W = TearOff.PlanNo
				End If
				Return _PlanNo_W
			End Get
		End Property

		Public ReadOnly Property Percentage() As AggregateParameter 
			Get
				If _Percentage_W Is Nothing Then
					_Percentage_W = TearOff.Percentage
				End If
				Return _Percentage_W
			End Get
		End Property

		Public ReadOnly Property Amount() As AggregateParameter 
			Get
				If _Amount_W Is Nothing Then
					_Amount_W = TearOff.Amount
				End If
				Return _Amount_W
			End Get
		End Property

		Public ReadOnly Property Status() As AggregateParameter 
			Get
				If _Status_W Is Nothing Then
					_Status_W = TearOff.Status
				End If
				Return _Status_W
			End Get
		End Property

		Private _PaymentPlanId_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _PlanNo_W As AggregateParameter = Nothing
		Private _Percentage_W As AggregateParameter = Nothing
		Private _Amount_W As AggregateParameter = Nothing
		Private _DueDate_W As AggregateParameter = Nothing
		Private _Status_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached aggregate fields and flushes the aggregate list from Query, so that
		''' the next reads start a new aggregate set.
		''' </summary>
		Public Sub AggregateClauseReset()

		_PaymentPlanId_W = Nothing
		_BidId_W = Nothing
		_PlanNo_W = Nothing
		_Percentage_W = Nothing
		_Amount_W = Nothing
		_DueDate_W = Nothing
		_Status_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' Stores the entity whose Query receives every aggregate this clause creates.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Created lazily and kept for the life of this clause.
		''' </summary>
		Private _tearOff As TearOffAggregateParameter = Nothing
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _entity As BusinessEntity
	End Class	
	
#End Region	

	''' <summary>
	''' Adds no column defaults of its own; row creation is left entirely to the base class.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()

	End Sub

	''' <summary>
	''' Dropping both clause references means the next access to Where or Aggregate builds new
	''' clause objects whose per-column caches start empty. Cached parameters from before the flush
	''' are then never handed out again.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub

	Public Function LoadAll() As Boolean

		' The load-all procedure takes no arguments, so no parameter list is built.
		Dim paramList As ListDictionary = Nothing

		
		' The schema prefix is placed inside the square brackets ahead of the procedure name, and
		' the Boolean the base load reports is passed straight back.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PaymentPlanLoadAll]", paramList, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' Overridable, so a subclass can change how a single row is looked up by its key.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal PaymentPlanId As Integer) As Boolean

		Dim paramList As ListDictionary = New ListDictionary()
		' The key of the entry is a SqlParameter object, giving the name @PaymentPlanId and Int
		' type, and the value is the id being sought.
		paramList.Add(_PaymentPlan.Parameters.PaymentPlanId, PaymentPlanId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PaymentPlanLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a brand-new SqlParameter on every read. An ADO.NET parameter can
	''' belong to only one command's collection, so reusing one object across commands would fail. A
	''' size of 0 is passed for fixed-size types.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property PaymentPlanId As SqlParameter
			Get
				Return New SqlParameter("@PaymentPlanId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property BidId As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property PlanNo As SqlParameter
			Get
				Return New SqlParameter("@PlanNo", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Percentage As SqlParameter
			Get
				Return New SqlParameter("@Percentage", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Amount As SqlParameter
			Get
				Return New SqlParameter("@Amount", SqlDbType.Money, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property DueDate As SqlParameter
			Get
				Return New SqlParameter("@DueDate", SqlDbType.DateTime, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Status As SqlParameter
			Get
				' Status is the only variable-length column, and its parameter is sized to 100
				' NVarChar characters.
				Return New SqlParameter("@Status", SqlDbType.NVarChar, 100)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Database column names, used as keys for every base getter and setter and as parameter
	''' SourceColumn values.
	''' </summary>
	Public class ColumnNames
		
		Public Const PaymentPlanId As String = "PaymentPlanId"
		Public Const BidId As String = "BidId"
		Public Const PlanNo As String = "PlanNo"
		Public Const Percentage As String = "Percentage"
		Public Const Amount As String = "Amount"
		Public Const DueDate As String = "DueDate"
		Public Const Status As String = "Status"

		''' <summary>
		''' Maps a column name to its property name through a table built on first call. An unknown
		''' name returns Nothing because a Hashtable lookup of a missing key yields Nothing. For
		''' these seven columns the mapping returns the same text it is given.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locking on the type object means two threads arriving together cannot both build the
			' table; the lookup below runs after the lock is released.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(PaymentPlanId) = _PaymentPlan.PropertyNames.PaymentPlanId
				ht(BidId) = _PaymentPlan.PropertyNames.BidId
				ht(PlanNo) = _PaymentPlan.PropertyNames.PlanNo
				ht(Percentage) = _PaymentPlan.PropertyNames.Percentage
				ht(Amount) = _PaymentPlan.PropertyNames.Amount
				ht(DueDate) = _PaymentPlan.PropertyNames.DueDate
				ht(Status) = _PaymentPlan.PropertyNames.Status

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)

		End Function

		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const PaymentPlanId As String = "PaymentPlanId"
		Public Const BidId As String = "BidId"
		Public Const PlanNo As String = "PlanNo"
		Public Const Percentage As String = "Percentage"
		Public Const Amount As String = "Amount"
		Public Const DueDate As String = "DueDate"
		Public Const Status As String = "Status"

		''' <summary>
		''' Reverse of ColumnNames.ToPropertyName, built lazily under its own lock with its own
		''' table; a name it does not know also returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = new Hashtable

				ht(PaymentPlanId) = _PaymentPlan.ColumnNames.PaymentPlanId
				ht(BidId) = _PaymentPlan.ColumnNames.BidId
				ht(PlanNo) = _PaymentPlan.ColumnNames.PlanNo
				ht(Percentage) = _PaymentPlan.ColumnNames.Percentage
				ht(Amount) = _PaymentPlan.ColumnNames.Amount
				ht(DueDate) = _PaymentPlan.ColumnNames.DueDate
				ht(Status) = _PaymentPlan.ColumnNames.Status

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)

		End Function

		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region		

	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, each being the property name with an s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const PaymentPlanId As String = "s_PaymentPlanId"
		Public Const BidId As String = "s_BidId"
		Public Const PlanNo As String = "s_PlanNo"
		Public Const Percentage As String = "s_Percentage"
		Public Const Amount As String = "s_Amount"
		Public Const DueDate As String = "s_DueDate"
		Public Const Status As String = "s_Status"
	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Each typed property stores its value in the current row by column name through the
		''' matching base getter or setter.
		''' </summary>
		Public Overridable Property PaymentPlanId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PaymentPlanId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PaymentPlanId, value)
			End Set
		End Property

		Public Overridable Property BidId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.BidId, value)
			End Set
		End Property

		Public Overridable Property PlanNo As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.PlanNo)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.PlanNo, value)
			End Set
		End Property

		''' <summary>
		''' Percentage is a Double here and a Float parameter below, while Amount is a Decimal sent
		''' as Money.
		''' </summary>
		Public Overridable Property Percentage As Double
			Get
				Return MyBase.GetDouble(ColumnNames.Percentage)
			End Get
			Set(ByVal Value As Double)
				MyBase.SetDouble(ColumnNames.Percentage, value)
			End Set
		End Property

		Public Overridable Property Amount As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.Amount)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.Amount, value)
			End Set
		End Property

		Public Overridable Property DueDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.DueDate)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.DueDate, value)
			End Set
		End Property

		Public Overridable Property Status As String
			Get
				Return MyBase.GetString(ColumnNames.Status)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Status, value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The getter checks for null first and returns an empty string, so the formatting call
		''' below never sees a null column.
		''' </summary>
		Public Overridable Property s_PaymentPlanId As String
			Get
				If Me.IsColumnNull(ColumnNames.PaymentPlanId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PaymentPlanId)
				End If
			End Get
			Set(ByVal Value As String)
				' In VB, String.Empty = Nothing is True, so assigning either "" or Nothing sets
				' the column to null.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PaymentPlanId)		
				Else
					' The value returned by SetIntegerAsString is written back through the typed
					' property. For example, s_PlanNo = "" nulls PlanNo, while s_PlanNo = "3"
					' routes "3" through the base converter and then through the PlanNo setter.
					Me.PaymentPlanId = MyBase.SetIntegerAsString(ColumnNames.PaymentPlanId, Value)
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
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.BidId)		
				Else
					Me.BidId = MyBase.SetIntegerAsString(ColumnNames.BidId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_PlanNo As String
			Get
				If Me.IsColumnNull(ColumnNames.PlanNo) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.PlanNo)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.PlanNo)		
				Else
					Me.PlanNo = MyBase.SetIntegerAsString(ColumnNames.PlanNo, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Percentage As String
			Get
				If Me.IsColumnNull(ColumnNames.Percentage) Then
					Return String.Empty
				Else
					Return MyBase.GetDoubleAsString(ColumnNames.Percentage)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Percentage)		
				Else
					' Same null rule as the other s_ setters. The text goes through
					' SetDoubleAsString, and the result is stored through Percentage.
					Me.Percentage = MyBase.SetDoubleAsString(ColumnNames.Percentage, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Amount As String
			Get
				If Me.IsColumnNull(ColumnNames.Amount) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.Amount)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Amount)		
				Else
					Me.Amount = MyBase.SetDecimalAsString(ColumnNames.Amount, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_DueDate As String
			Get
				If Me.IsColumnNull(ColumnNames.DueDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.DueDate)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.DueDate)		
				Else
					' An empty string clears DueDate; any other text passes through
					' SetDateTimeAsString before being stored through the DueDate setter.
					Me.DueDate = MyBase.SetDateTimeAsString(ColumnNames.DueDate, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Status As String
			Get
				If Me.IsColumnNull(ColumnNames.Status) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Status)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Status)		
				Else
					' Even for a string column, the value passes through SetStringAsString before
					' the Status setter stores it.
					Me.Status = MyBase.SetStringAsString(ColumnNames.Status, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
	''' <summary>
	''' Created on first access and kept until FlushData clears it, so conditions built through it
	''' accumulate on this entity's Query.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	
	Private _whereClause As WhereClause= Nothing	
	#End Region	

	#Region "Aggregate Clause"	
	''' <summary>
	''' Lazily created like Where, and also discarded by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause= Nothing	
	#End Region	

	#Region "IBusinessEntity Members"

	''' <summary>
	''' Builds the insert procedure call with all seven columns bound to the current row values.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
		
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PaymentPlanInsert]"
		
		CreateParameters(cmd)
		
		' A fresh Parameters.PaymentPlanId instance is made here only to supply the name
		' @PaymentPlanId. Marking that parameter as Output lets the key the procedure returns flow
		' back into the row's PaymentPlanId column when a data adapter runs the command.
		cmd.Parameters(Parameters.PaymentPlanId.ParameterName).Direction = ParameterDirection.Output		
		
		Return cmd
	
	End Function
	
	''' <summary>
	''' Unlike insert, every parameter stays an input, including the key, so the procedure receives
	''' the row's current PaymentPlanId.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PaymentPlanUpdate]"
		
		CreateParameters(cmd)
		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' A delete needs only the key, so just PaymentPlanId is bound, taken from the row's current
	''' version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PaymentPlanDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PaymentPlanId)
		p.SourceColumn = ColumnNames.PaymentPlanId
		p.SourceVersion = DataRowVersion.Current

		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds each parameter to its column through SourceColumn with DataRowVersion.Current, so the
	''' values sent are the row's edited ones rather than those originally loaded. Insert and update
	''' share this method, so a column added here reaches both commands.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PaymentPlanId)
		p.SourceColumn = ColumnNames.PaymentPlanId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PlanNo)
		p.SourceColumn = ColumnNames.PlanNo
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Percentage)
		p.SourceColumn = ColumnNames.Percentage
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Amount)
		p.SourceColumn = ColumnNames.Amount
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DueDate)
		p.SourceColumn = ColumnNames.DueDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Status)
		p.SourceColumn = ColumnNames.Status
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	#End Region	
	
	
End Class
End Namespace
