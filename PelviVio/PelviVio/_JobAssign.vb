' Maps the JobAssign table onto a dOOdads SqlClient entity, exposing its seven columns as typed
' properties, as string properties, as query filters and as aggregate selectors. Loads run stored
' procedures whose names are the SchemaStoredProcedure prefix plus a fixed name, wrapped in square
' brackets. Inserts, updates and deletes are stored-procedure commands whose parameters are tied
' to row columns by name. ColumnNames and PropertyNames translate between column and property
' names, and Parameters supplies SqlParameter objects. WhereClause and AggregateClause cache
' per-column parameters that they register on the entity's Query object. FlushData drops both
' clause objects, so the next access to Where or Aggregate starts over.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so only a subclass can be created. The constructor sets both QuerySource
''' and MappingName to "JobAssign", which names the table the base entity reads and maps.
''' </summary>
Public MustInherit Class _JobAssign
	Inherits SqlClientEntity
		Public Sub New() 
			Me.QuerySource = "JobAssign"
			Me.MappingName = "JobAssign"
		End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Clearing both clause fields before the base flush makes the next Where or Aggregate access
	''' build a new clause object. Without this, the old clause and its cached per-column parameters
	''' would outlive the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' The load-all procedure is called with Nothing as its parameter dictionary, and the Boolean
	''' comes straight from LoadFromSql. For example, if SchemaStoredProcedure is "dbo." the command
	''' text becomes "[dbo.proc_JobAssignLoadAll]".
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parms As ListDictionary = Nothing
		
		
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobAssignLoadAll]", parms)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal JobAssignId As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		parms.Add(_JobAssign.Parameters.JobAssignId, JobAssignId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_JobAssignLoadByPrimaryKey]", parms)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every getter builds a new SqlParameter on each read, so no two callers or commands share
	''' one. This matters because ADO.NET lets a SqlParameter belong to only one parameter
	''' collection at a time. Integer parameters are sized 0; the text ones declare 25, 200 and 1
	''' characters.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property JobAssignId As SqlParameter
			Get
				Return New SqlParameter("@JobAssignId", SqlDbType.Int, 0)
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
				' Declared as NVarChar with size 25, while UserName and AssignNotify are VarChar.
				' Keep these types and sizes matched to the stored procedures that receive them.
				Return New SqlParameter("@JobNameLong", SqlDbType.NVarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				Return New SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserName As SqlParameter
			Get
				Return New SqlParameter("@UserName", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property AssignNotify As SqlParameter
			Get
				Return New SqlParameter("@AssignNotify", SqlDbType.VarChar, 1)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Holds the database column names. For this table each column name is spelled the same as its
	''' property name, so ToPropertyName returns its input for the seven known names.
	''' </summary>
	Public class ColumnNames
		
		Public Const JobAssignId As String = "JobAssignId"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const JobNameLong As String = "JobNameLong"
		Public Const UserId As String = "UserId"
		Public Const UserName As String = "UserName"
		Public Const AssignNotify As String = "AssignNotify"

		 ''' <summary>
		 ''' Maps a column name to a property name through a shared Hashtable built on first call.
		 ''' Hashtable keys are case-sensitive and a missing key yields Nothing, so
		 ''' ToPropertyName("BidId") gives "BidId" while ToPropertyName("bidid") gives Nothing.
		 ''' </summary>
		 Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' Locking on the class's Type object keeps racing first callers from both filling the
			' table. Once ht is set, later calls skip the build block.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(JobAssignId) = _JobAssign.PropertyNames.JobAssignId
				ht(BidId) = _JobAssign.PropertyNames.BidId
				ht(BidNumber) = _JobAssign.PropertyNames.BidNumber
				ht(JobNameLong) = _JobAssign.PropertyNames.JobNameLong
				ht(UserId) = _JobAssign.PropertyNames.UserId
				ht(UserName) = _JobAssign.PropertyNames.UserName
				ht(AssignNotify) = _JobAssign.PropertyNames.AssignNotify

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared across all instances and built lazily, once, by ToPropertyName.
		''' </summary>
		Shared Private ht  As Hashtable = Nothing		 
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const JobAssignId As String = "JobAssignId"
		Public Const BidId As String = "BidId"
		Public Const BidNumber As String = "BidNumber"
		Public Const JobNameLong As String = "JobNameLong"
		Public Const UserId As String = "UserId"
		Public Const UserName As String = "UserName"
		Public Const AssignNotify As String = "AssignNotify"

		 ''' <summary>
		 ''' Works the other way, from property name to column name. It uses the same lazy, locked
		 ''' build and its own separate shared table, so the two lookups never share state.
		 ''' </summary>
		 Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(JobAssignId) = _JobAssign.ColumnNames.JobAssignId
				ht(BidId) = _JobAssign.ColumnNames.BidId
				ht(BidNumber) = _JobAssign.ColumnNames.BidNumber
				ht(JobNameLong) = _JobAssign.ColumnNames.JobNameLong
				ht(UserId) = _JobAssign.ColumnNames.UserId
				ht(UserName) = _JobAssign.ColumnNames.UserName
				ht(AssignNotify) = _JobAssign.ColumnNames.AssignNotify

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)			
			
		End Function

		Shared Private ht  As Hashtable = Nothing		 
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, each being the property name prefixed with "s_", for code
	''' that refers to the string forms by name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const JobAssignId As String = "s_JobAssignId"
		Public Const BidId As String = "s_BidId"
		Public Const BidNumber As String = "s_BidNumber"
		Public Const JobNameLong As String = "s_JobNameLong"
		Public Const UserId As String = "s_UserId"
		Public Const UserName As String = "s_UserName"
		Public Const AssignNotify As String = "s_AssignNotify"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' The typed properties read and write the entity's current row through base getters and
		''' setters keyed by the ColumnNames constant, never by property name.
		''' </summary>
		Public Overridable Property JobAssignId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.JobAssignId)
			End Get
			Set(Byval Value As Integer)
				MyBase.SetInteger(ColumnNames.JobAssignId, Value)
			End Set
		End Property

		Public Overridable Property BidId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidId)
			End Get
			Set(Byval Value As Integer)
				MyBase.SetInteger(ColumnNames.BidId, Value)
			End Set
		End Property

		Public Overridable Property BidNumber As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.BidNumber)
			End Get
			Set(Byval Value As Integer)
				MyBase.SetInteger(ColumnNames.BidNumber, Value)
			End Set
		End Property

		Public Overridable Property JobNameLong As String
			Get
				Return MyBase.GetString(ColumnNames.JobNameLong)
			End Get
			Set(Byval Value As String)
				MyBase.SetString(ColumnNames.JobNameLong, Value)
			End Set
		End Property

		Public Overridable Property UserId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.UserId)
			End Get
			Set(Byval Value As Integer)
				MyBase.SetInteger(ColumnNames.UserId, Value)
			End Set
		End Property

		Public Overridable Property UserName As String
			Get
				Return MyBase.GetString(ColumnNames.UserName)
			End Get
			Set(Byval Value As String)
				MyBase.SetString(ColumnNames.UserName, Value)
			End Set
		End Property

		Public Overridable Property AssignNotify As String
			Get
				Return MyBase.GetString(ColumnNames.AssignNotify)
			End Get
			Set(Byval Value As String)
				MyBase.SetString(ColumnNames.AssignNotify, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' The getter checks for a null column first and returns an empty string, so it never asks
		''' GetIntegerAsString to render a null. For example, after s_JobAssignId = "" the column is
		''' null and reading it back gives "".
		''' </summary>
		Public Overridable Property s_JobAssignId As String
			Get
				If Me.IsColumnNull(ColumnNames.JobAssignId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.JobAssignId)
				End If
			End Get
			Set(Byval Value As String)
				' In Visual Basic, comparing a Nothing string with String.Empty using = is True.
				' So assigning either Nothing or "" makes the column null, and only other text
				' goes through SetIntegerAsString.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.JobAssignId)
				Else
					' The value SetIntegerAsString returns is assigned through the typed
					' JobAssignId property, so the write ends in SetInteger on the same column.
					Me.JobAssignId = MyBase.SetIntegerAsString(ColumnNames.JobAssignId, Value)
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
			Set(Byval Value As String)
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
			Set(Byval Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.BidNumber)
				Else
					Me.BidNumber = MyBase.SetIntegerAsString(ColumnNames.BidNumber, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The text columns follow the same null rule through GetStringAsString and
		''' SetStringAsString. As a result, an empty string can never be stored in JobNameLong
		''' through this property: it is turned into a null.
		''' </summary>
		Public Overridable Property s_JobNameLong As String
			Get
				If Me.IsColumnNull(ColumnNames.JobNameLong) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.JobNameLong)
				End If
			End Get
			Set(Byval Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.JobNameLong)
				Else
					Me.JobNameLong = MyBase.SetStringAsString(ColumnNames.JobNameLong, Value)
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
			Set(Byval Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserId)
				Else
					Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_UserName As String
			Get
				If Me.IsColumnNull(ColumnNames.UserName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserName)
				End If
			End Get
			Set(Byval Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserName)
				Else
					Me.UserName = MyBase.SetStringAsString(ColumnNames.UserName, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' AssignNotify's parameter is one character wide. Through this property, "" or Nothing
		''' becomes a null column, and any other text goes through SetStringAsString.
		''' </summary>
		Public Overridable Property s_AssignNotify As String
			Get
				If Me.IsColumnNull(ColumnNames.AssignNotify) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.AssignNotify)
				End If
			End Get
			Set(Byval Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.AssignNotify)
				Else
					Me.AssignNotify = MyBase.SetStringAsString(ColumnNames.AssignNotify, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' Creates one WhereClause tied to this entity on first access and keeps returning it until
    ''' FlushData clears the field.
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
	
	''' <summary>
	''' Each column property caches the first WhereParameter it gets from TearOff. Repeated reads
	''' of, say, Where.BidId therefore return one object that was registered on Query once. Reading
	''' through TearOff instead registers a new parameter every time, which lets the same column be
	''' filtered more than once.
	''' </summary>
	Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Created on first use and then reused for the life of this clause. WhereClauseReset does
		''' not clear it.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' Holds the clause it was made for and reaches that clause's entity through it, so every
        ''' parameter it creates lands on the same entity's Query.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
	
			''' <summary>
			''' Each read pairs the column name with a new SqlParameter, adds the result to the
			''' entity's Query with AddWhereParemeter, and returns it. Two reads add two separate
			''' parameters.
			''' </summary>
			Public ReadOnly Property JobAssignId() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.JobAssignId, Parameters.JobAssignId)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property BidId() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property BidNumber() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.BidNumber, Parameters.BidNumber)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property JobNameLong() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.JobNameLong, Parameters.JobNameLong)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property UserId() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property UserName() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.UserName, Parameters.UserName)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property AssignNotify() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.AssignNotify, Parameters.AssignNotify)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		
		''' <summary>
		''' On the first read, TearOff.JobAssignId registers one parameter and the result is stored
		''' in _JobAssignId_W. Later reads return that same object without registering again.
		''' </summary>
		Public ReadOnly Property JobAssignId() As WhereParameter 
			Get
				If _JobAssignId_W Is Nothing Then
					_JobAssignId_W = TearOff.JobAssignId
				End If
				Return _JobAssignId_W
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

		Public ReadOnly Property UserId() As WhereParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property UserName() As WhereParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

		Public ReadOnly Property AssignNotify() As WhereParameter 
			Get
				If _AssignNotify_W Is Nothing Then
					_AssignNotify_W = TearOff.AssignNotify
				End If
				Return _AssignNotify_W
			End Get
		End Property

		Private _JobAssignId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _BidNumber_W As WhereParameter = Nothing
		Private _JobNameLong_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _UserName_W As WhereParameter = Nothing
		Private _AssignNotify_W As WhereParameter = Nothing

			''' <summary>
			''' Clears all seven cached fields and then flushes the Query's where parameters, so the
			''' next column read creates and registers a new one. Both steps are needed: clearing
			''' only the fields would leave the old parameters registered, and flushing only would
			''' leave cached objects that are no longer registered.
			''' </summary>
			Public Sub WhereClauseReset()

			_JobAssignId_W = Nothing
			_BidId_W = Nothing
			_BidNumber_W = Nothing
			_JobNameLong_W = Nothing
			_UserId_W = Nothing
			_UserName_W = Nothing
			_AssignNotify_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
		Private _entity As BusinessEntity
    End Class	
    #End Region	

	#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors Where: one AggregateClause is created per entity on first access and is dropped by
    ''' FlushData.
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
	
    ''' <summary>
    ''' Same caching scheme as WhereClause, but it creates AggregateParameter objects and registers
    ''' them with AddAggregateParameter. The cache fields keep the _W suffix even though they hold
    ''' aggregate parameters.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffAggregateParameter

        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
	
		''' <summary>
		''' Each read creates and registers a new aggregate parameter for this column. The caching
		''' happens only in the outer clause's properties.
		''' </summary>
		Public ReadOnly Property JobAssignId() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.JobAssignId, Parameters.JobAssignId)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property BidId() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.BidId, Parameters.BidId)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property BidNumber() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.BidNumber, Parameters.BidNumber)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property JobNameLong() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.JobNameLong, Parameters.JobNameLong)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property UserId() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property UserName() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.UserName, Parameters.UserName)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property

		Public ReadOnly Property AssignNotify() As AggregateParameter
			Get
				Dim param As AggregateParameter = New AggregateParameter(ColumnNames.AssignNotify, Parameters.AssignNotify)
				Me._clause._entity.Query.AddAggregateParameter(param)				
				Return param
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		
		''' <summary>
		''' The first read registers through TearOff and caches the result; later reads return the
		''' cached parameter unchanged.
		''' </summary>
		Public ReadOnly Property JobAssignId() As AggregateParameter 
			Get
				If _JobAssignId_W Is Nothing Then
					_JobAssignId_W = TearOff.JobAssignId
				End If
				Return _JobAssignId_W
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

		Public ReadOnly Property UserId() As AggregateParameter 
			Get
				If _UserId_W Is Nothing Then
					_UserId_W = TearOff.UserId
				End If
				Return _UserId_W
			End Get
		End Property

		Public ReadOnly Property UserName() As AggregateParameter 
			Get
				If _UserName_W Is Nothing Then
					_UserName_W = TearOff.UserName
				End If
				Return _UserName_W
			End Get
		End Property

		Public ReadOnly Property AssignNotify() As AggregateParameter 
			Get
				If _AssignNotify_W Is Nothing Then
					_AssignNotify_W = TearOff.AssignNotify
				End If
				Return _AssignNotify_W
			End Get
		End Property

		Private _JobAssignId_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _BidNumber_W As AggregateParameter = Nothing
		Private _JobNameLong_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _UserName_W As AggregateParameter = Nothing
		Private _AssignNotify_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the seven cached aggregate parameters and flushes them from the Query, in the
			''' same order and for the same reason as WhereClauseReset.
			''' </summary>
			Public Sub AggregateClauseReset()

			_JobAssignId_W = Nothing
			_BidId_W = Nothing
			_BidNumber_W = Nothing
			_JobNameLong_W = Nothing
			_UserId_W = Nothing
			_UserName_W = Nothing
			_AssignNotify_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

			End Sub
	
		Private _entity As BusinessEntity
    End Class	
    #End Region	
	
    Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand  = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobAssignInsert]"
			
		CreateParameters(cmd)

		' Parameters.JobAssignId builds a throwaway SqlParameter only to obtain the name
		' "@JobAssignId", which is then used to index the parameter already added to this command.
		cmd.Parameters(Parameters.JobAssignId.ParameterName).Direction = ParameterDirection.Output
					
		Return cmd
	
    End Function
	
    ''' <summary>
    ''' Same seven parameters as the insert, all left as input, so the procedure receives every
    ''' column of the row, the key included.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand  = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobAssignUpdate]"
		
		CreateParameters(cmd) 

		Return cmd
		
    End Function	
	
    Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand  = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_JobAssignDelete]"

		Dim p As SqlParameter
		' Each call to Parameters.JobAssignId returns a new object, so this parameter is never the
		' one another command already holds.
		p = cmd.Parameters.Add(Parameters.JobAssignId)
		p.SourceColumn = ColumnNames.JobAssignId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
    End Function	
	
	''' <summary>
	''' Adds the seven parameters in a fixed order. Each SourceColumn ties a parameter to the
	''' same-named column, and DataRowVersion.Current tells ADO.NET to take the row's current value
	''' rather than its original one.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobAssignId)
		p.SourceColumn = ColumnNames.JobAssignId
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

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserName)
		p.SourceColumn = ColumnNames.UserName
		p.SourceVersion = DataRowVersion.Current

		' The last parameter added is @AssignNotify; the insert and update commands both rely on
		' this full set of seven.
		p = cmd.Parameters.Add(Parameters.AssignNotify)
		p.SourceColumn = ColumnNames.AssignNotify
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
End Class
End Namespace
