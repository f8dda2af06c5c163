' Maps rows of the BidSystems table onto a dOOdads entity. Typed and string-form properties read
' and write the current row's columns. The load methods and the insert, update and delete commands
' all call stored procedures whose names are built from SchemaStoredProcedure. Where and Aggregate
' lazily create clause objects that push WhereParameter or AggregateParameter objects into the
' entity's Query, so filters accumulate until a reset or FlushData clears them. Parameters hands
' out a new SqlParameter per column on every access, CreateParameters binds those to source
' columns, and ColumnNames and PropertyNames translate names through lazily built shared tables.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Declared MustInherit, so a concrete subclass is needed before any of this can be instantiated.
''' </summary>
Public MustInherit Class _BidSystems
	Inherits SqlClientEntity

	''' <summary>
	''' The same table name serves as both the query source and the mapping name.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "BidSystems"
		Me.MappingName = "BidSystems"
	End Sub

	'=================================================================
	'  Public Overrides Sub AddNew()
	'=================================================================
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' Dropping the cached clause objects before the base flush means the next Where or Aggregate
	''' access builds new ones, instead of handing back parameter objects cached before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Each typed property creates its WhereParameter once and adds it to the Query, then returns
    ''' that same object, so assigning a value through it repeatedly never adds a second filter on
    ''' the column.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' TearOff is created once per clause and holds a back-reference so its properties can
		''' reach the entity's Query.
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
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Unlike the cached properties of the outer clause, every read of a TearOff property
			''' adds another WhereParameter to the Query, which is how one column can carry two
			''' conditions, such as both ends of a range.
			''' </summary>
			Public ReadOnly Property BidSystemID() As WhereParameter
				Get
					' Equal is only the starting operand; the caller can change it on the returned
					' object because that same instance is the one registered in the Query.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.BidSystemID, Parameters.BidSystemID, WhereParameter.Operand.Equal)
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

			Public ReadOnly Property SystemNameCode() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SystemNameCode, Parameters.SystemNameCode, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Rank() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Rank, Parameters.Rank, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
	#End Region	

		Public ReadOnly Property BidSystemID() As WhereParameter 
			Get
				' On the first read, the parameter comes from TearOff and is therefore already
				' registered; later reads reuse it.
				If _BidSystemID_W Is Nothing Then
					_BidSystemID_W = TearOff.BidSystemID
				End If
				Return _BidSystemID_W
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

		Public ReadOnly Property SystemNameCode() As WhereParameter 
			Get
				If _SystemNameCode_W Is Nothing Then
					_SystemNameCode_W = TearOff.SystemNameCode
				End If
				Return _SystemNameCode_W
			End Get
		End Property

		Public ReadOnly Property Rank() As WhereParameter 
			Get
				If _Rank_W Is Nothing Then
					_Rank_W = TearOff.Rank
				End If
				Return _Rank_W
			End Get
		End Property

		Private _BidSystemID_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _SystemNameCode_W As WhereParameter = Nothing
		Private _Rank_W As WhereParameter = Nothing

		''' <summary>
		''' Both halves are needed: clearing only the cache would leave old filters in the Query,
		''' and flushing only the Query would leave cached objects that are no longer registered, so
		''' values set on them would not filter.
		''' </summary>
		Public Sub WhereClauseReset()

		_BidSystemID_W = Nothing
		_BidId_W = Nothing
		_SystemNameCode_W = Nothing
		_Rank_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

	''' <summary>
	''' Mirrors WhereClause for aggregates: the cached properties register one AggregateParameter
	''' per column, while TearOff registers a new one on every read.
	''' </summary>
	Public class AggregateClause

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
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property BidSystemID() As AggregateParameter
				Get
					' No operand is passed here, unlike the where parameters; the column and its
					' SqlParameter are all that is given.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidSystemID, Parameters.BidSystemID)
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

			Public ReadOnly Property SystemNameCode() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SystemNameCode, Parameters.SystemNameCode)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Rank() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Rank, Parameters.Rank)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
	#End Region	

		Public ReadOnly Property BidSystemID() As AggregateParameter 
			Get
				If _BidSystemID_W Is Nothing Then
					_BidSystemID_W = TearOff.BidSystemID
				End If
				Return _BidSystemID_W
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

		Public ReadOnly Property SystemNameCode() As AggregateParameter 
			Get
				If _SystemNameCode_W Is Nothing Then
					_SystemNameCode_W = TearOff.SystemNameCode
				End If
				Return _SystemNameCode_W
			End Get
		End Property

		Public ReadOnly Property Rank() As AggregateParameter 
			Get
				If _Rank_W Is Nothing Then
					_Rank_W = TearOff.Rank
				End If
				Return _Rank_W
			End Get
		End Property

		Private _BidSystemID_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _SystemNameCode_W As AggregateParameter = Nothing
		Private _Rank_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and the Query's aggregate list together, for the same
		''' reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_BidSystemID_W = Nothing
		_BidId_W = Nothing
		_SystemNameCode_W = Nothing
		_Rank_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	End Class	

#End Region	

	''' <summary>
	''' Built on first use and kept until FlushData, so successive Where calls add to the same
	''' clause.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	
	
	Private _whereClause as WhereClause = Nothing
	Private _aggregateClause as AggregateClause = Nothing

	''' <summary>
	''' Passes Nothing for the parameters because the procedure takes none. The name is wrapped in
	''' brackets after prefixing SchemaStoredProcedure; for example, a prefix of "dbo." gives
	''' "[dbo.proc_BidSystemsLoadAll]".
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidSystemsLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal BidSystemID As Integer) As Boolean

		' The key is a fresh SqlParameter from Parameters, so the dictionary maps that parameter
		' object to the ID value passed in.
		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_BidSystems.Parameters.BidSystemID, BidSystemID)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_BidSystemsLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Properties" 
		''' <summary>
		''' Typed accessors read and write the column through the base class by its ColumnNames
		''' constant.
		''' </summary>
		Public Overridable Property BidSystemID As Integer
			Get
				return MyBase.GetInteger(ColumnNames.BidSystemID)
			End Get
			Set(ByVal Value As integer)
				MyBase.SetInteger(ColumnNames.BidSystemID, Value)
			End Set
		End Property

		Public Overridable Property BidId As Integer
			Get
				return MyBase.GetInteger(ColumnNames.BidId)
			End Get
			Set(ByVal Value As integer)
				MyBase.SetInteger(ColumnNames.BidId, Value)
			End Set
		End Property

		Public Overridable Property SystemNameCode As String
			Get
				return MyBase.GetString(ColumnNames.SystemNameCode)
			End Get
			Set(ByVal Value As string)
				MyBase.SetString(ColumnNames.SystemNameCode, Value)
			End Set
		End Property

		Public Overridable Property Rank As Integer
			Get
				return MyBase.GetInteger(ColumnNames.Rank)
			End Get
			Set(ByVal Value As integer)
				MyBase.SetInteger(ColumnNames.Rank, Value)
			End Set
		End Property


	#End Region	

	#Region "String Properties" 
			
		''' <summary>
		''' The string forms map database null to String.Empty on read, and String.Empty to null on
		''' write. Because VB string equality treats Nothing as empty, assigning Nothing also sets
		''' the column null.
		''' </summary>
		Public Overridable Property s_BidSystemID As String
			Get
				If Me.IsColumnNull(ColumnNames.BidSystemID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.BidSystemID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.BidSystemID)
				Else
					' The value returned by SetIntegerAsString is then written again through the
					' typed BidSystemID property.
					Me.BidSystemID = MyBase.SetIntegerAsString(ColumnNames.BidSystemID, Value)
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

		Public Overridable Property s_SystemNameCode As String
			Get
				If Me.IsColumnNull(ColumnNames.SystemNameCode) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.SystemNameCode)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.SystemNameCode)
				Else
					' Same pattern as the integer columns, but it goes through the string
					' converters of the base class.
					Me.SystemNameCode = MyBase.SetStringAsString(ColumnNames.SystemNameCode, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Rank As String
			Get
				If Me.IsColumnNull(ColumnNames.Rank) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.Rank)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Rank)
				Else
					Me.Rank = MyBase.SetIntegerAsString(ColumnNames.Rank, Value)
				End If
			End Set
		End Property


	#End Region  
		
	''' <summary>
	''' Sends all four columns, taking each value from the current version of the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidSystemsInsert]" 
    
		Me.CreateParameters(cmd)
		' Looked up by its name "@BidSystemID". Marking the parameter Output lets the procedure
		' pass a value back into it rather than only receive one.
		cmd.Parameters(Parameters.BidSystemID.ParameterName).Direction = ParameterDirection.Output 

		Return cmd
	
	End Function

	''' <summary>
	''' Uses the same four parameters as insert, but all of them stay input, so the row's current
	''' BidSystemID identifies the row being updated.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand    
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidSystemsUpdate]" 
		Me.CreateParameters(cmd)
		
		return cmd    
		
	End Function
	
	''' <summary>
	''' Only the key is bound, because the delete procedure needs nothing but the row's ID.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand

		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_BidSystemsDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.BidSystemID)
		p.SourceColumn = ColumnNames.BidSystemID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	  
	End Function	
	
	''' <summary>
	''' Shared by insert and update. Each SourceColumn ties a parameter to its DataRow column, and
	''' SourceVersion Current makes it take the row's present values rather than the originally
	''' loaded ones.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.BidSystemID)
		p.SourceColumn = ColumnNames.BidSystemID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SystemNameCode)
		p.SourceColumn = ColumnNames.SystemNameCode
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Rank)
		p.SourceColumn = ColumnNames.Rank
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	''' <summary>
	''' Every property returns a new SqlParameter, because ADO.NET lets a parameter belong to only
	''' one command's collection at a time; a shared instance would fail on the second command.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property BidSystemID As SqlParameter
			Get
				' Size 0 is passed for the Int parameters, where the type already fixes the width.
				Return New SqlParameter("@BidSystemID", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property BidId As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property SystemNameCode As SqlParameter
			Get
				' The NVarChar parameter is sized to 3 characters.
				Return New SqlParameter("@SystemNameCode", SqlDbType.NVarChar, 3)
			End Get
		End Property
		
		Public Shared ReadOnly Property Rank As SqlParameter
			Get
				Return New SqlParameter("@Rank", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	
	
	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const BidSystemID As String = "BidSystemID"
		Public Const BidId As String = "BidId"
		Public Const SystemNameCode As String = "SystemNameCode"
		Public Const Rank As String = "Rank"

		''' <summary>
		''' The table is built once under a lock on the type so concurrent first calls cannot race.
		''' Lookups happen after the lock is released, and an unknown column name yields Nothing
		''' because the Hashtable indexer returns Nothing for a missing key.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(BidSystemID) = _BidSystems.PropertyNames.BidSystemID
				ht(BidId) = _BidSystems.PropertyNames.BidId
				ht(SystemNameCode) = _BidSystems.PropertyNames.SystemNameCode
				ht(Rank) = _BidSystems.PropertyNames.Rank

			End If			
			End SyncLock
			
			Return CType(ht(columnName),String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const BidSystemID As String = "BidSystemID"
		Public Const BidId As String = "BidId"
		Public Const SystemNameCode As String = "SystemNameCode"
		Public Const Rank As String = "Rank"

		''' <summary>
		''' Inverse of ColumnNames.ToPropertyName, with the same lazy, locked construction and the
		''' same Nothing result for unknown names.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(BidSystemID) = _BidSystems.ColumnNames.BidSystemID
				ht(BidId) = _BidSystems.ColumnNames.BidId
				ht(SystemNameCode) = _BidSystems.ColumnNames.SystemNameCode
				ht(Rank) = _BidSystems.ColumnNames.Rank

			End If			
			End SyncLock
			
			Return CType(ht(propertyName),String)

		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Gives the names of the s_ string-form properties, each being the plain property name
	''' prefixed with "s_".
	''' </summary>
	Public class StringPropertyNames
	
		Public Const BidSystemID As String = "s_BidSystemID"
		Public Const BidId As String = "s_BidId"
		Public Const SystemNameCode As String = "s_SystemNameCode"
		Public Const Rank As String = "s_Rank"

	End Class
	#End Region		
	
End Class
