' Maps rows of the GlobalSetting table, each with an integer SettingId, a ParamName, a ParamValue
' and a Secure flag, onto a dOOdads SqlClientEntity that loads, inserts, updates and deletes
' through stored procedures. Rows are read with LoadAll or LoadByPrimaryKey and then exposed
' through typed properties or string properties. Those string properties turn an empty string into
' a database null. The nested Where and Aggregate clauses add parameters to the entity's shared
' Query object, and FlushData drops both clause objects. The insert, update and delete command
' builders bind their SqlParameters to row columns by name, so the base class can push changed
' rows back.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Public MustInherit Class _GlobalSetting
    Inherits SqlClientEntity

	''' <summary>
	''' Both the query source and the mapping name point at the GlobalSetting table, so dynamic
	''' queries and column mapping use the same name.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "GlobalSetting"
		Me.MappingName = "GlobalSetting"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality filters for dynamic queries. Every parameter it hands out is already
    ''' registered on the owning entity's Query, so callers only set a value on it.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

		''' <summary>
		''' Created lazily and kept, so every caller shares one tear-off bound to this clause and
		''' its entity.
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
		''' Unlike the cached properties of WhereClause, each read here creates a new parameter and
		''' adds it to the Query. Reading SettingId twice adds two separate filters on the same
		''' column, for example to bound it on both sides.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property SettingId() As WhereParameter
				Get
					' The default operand is Equal, and the SQL type and size come from a fresh
					' Parameters.SettingId instance.
					Dim param As WhereParameter = New WhereParameter(ColumnNames.SettingId, Parameters.SettingId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property ParamName() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.ParamName, Parameters.ParamName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property ParamValue() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.ParamValue, Parameters.ParamValue, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property Secure() As WhereParameter
				Get
					Dim param As WhereParameter = New WhereParameter(ColumnNames.Secure, Parameters.Secure, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(param)
					Return param
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

    	''' <summary>
    	''' Caches the first tear-off parameter. Repeated reads return that same object, so setting
    	''' its value twice changes one filter instead of adding a second.
    	''' </summary>
    	Public ReadOnly Property SettingId() As WhereParameter 
			Get
				If _SettingId_W Is Nothing Then
					_SettingId_W = TearOff.SettingId
				End If
				Return _SettingId_W
			End Get
		End Property

		Public ReadOnly Property ParamName() As WhereParameter 
			Get
				If _ParamName_W Is Nothing Then
					_ParamName_W = TearOff.ParamName
				End If
				Return _ParamName_W
			End Get
		End Property

		Public ReadOnly Property ParamValue() As WhereParameter 
			Get
				If _ParamValue_W Is Nothing Then
					_ParamValue_W = TearOff.ParamValue
				End If
				Return _ParamValue_W
			End Get
		End Property

		Public ReadOnly Property Secure() As WhereParameter 
			Get
				If _Secure_W Is Nothing Then
					_Secure_W = TearOff.Secure
				End If
				Return _Secure_W
			End Get
		End Property

		Private _SettingId_W As WhereParameter = Nothing
		Private _ParamName_W As WhereParameter = Nothing
		Private _ParamValue_W As WhereParameter = Nothing
		Private _Secure_W As WhereParameter = Nothing

		''' <summary>
		''' The caches and the Query's where list must be cleared together. If only the caches were
		''' cleared, the old parameters would stay in the query. If only the Query were flushed, the
		''' next read would return a cached parameter that is no longer part of it.
		''' </summary>
		Public Sub WhereClauseReset()

		_SettingId_W = Nothing
		_ParamName_W = Nothing
		_ParamValue_W = Nothing
		_Secure_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Created on first use and kept until FlushData clears it, so filters added through it pile up
    ''' on the same Query.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property
	
	Private _whereClause as WhereClause = Nothing	
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregate columns. Parameters are added with the base library's
    ''' default aggregate settings, since no function is chosen here.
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
		''' Each read creates and registers a new AggregateParameter, so the same column can be
		''' aggregated more than once.
		''' </summary>
		Public class TearOffAggregateParameter

		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub
		
			Public ReadOnly Property SettingId() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.SettingId, Parameters.SettingId)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property ParamName() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.ParamName, Parameters.ParamName)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property ParamValue() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.ParamValue, Parameters.ParamValue)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property

			Public ReadOnly Property Secure() As AggregateParameter
				Get
					Dim param As AggregateParameter = New AggregateParameter(ColumnNames.Secure, Parameters.Secure)
					Me._clause._entity.Query.AddAggregateParameter(param)
					Return param
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Caches the first tear-off parameter, so repeated reads return the one already registered
		''' with the Query.
		''' </summary>
		Public ReadOnly Property SettingId() As AggregateParameter 
			Get
				If _SettingId_W Is Nothing Then
					_SettingId_W = TearOff.SettingId
				End If
				Return _SettingId_W
			End Get
		End Property

		Public ReadOnly Property ParamName() As AggregateParameter 
			Get
				If _ParamName_W Is Nothing Then
					_ParamName_W = TearOff.ParamName
				End If
				Return _ParamName_W
			End Get
		End Property

		Public ReadOnly Property ParamValue() As AggregateParameter 
			Get
				If _ParamValue_W Is Nothing Then
					_ParamValue_W = TearOff.ParamValue
				End If
				Return _ParamValue_W
			End Get
		End Property

		Public ReadOnly Property Secure() As AggregateParameter 
			Get
				If _Secure_W Is Nothing Then
					_Secure_W = TearOff.Secure
				End If
				Return _Secure_W
			End Get
		End Property

		Private _SettingId_W As AggregateParameter = Nothing
		Private _ParamName_W As AggregateParameter = Nothing
		Private _ParamValue_W As AggregateParameter = Nothing
		Private _Secure_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and the Query's aggregate list together, for the same
		''' reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_SettingId_W = Nothing
		_ParamName_W = Nothing
		_ParamValue_W = Nothing
		_Secure_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    ''' <summary>
    ''' Built lazily against this entity and shared until FlushData discards it.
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

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' The clause objects are dropped before the base flush, so the next Where or Aggregate access
	''' builds fresh clause objects for the entity's new state.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' A Nothing parameter list means the procedure is called with no arguments. The Boolean result
	''' is passed straight through from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
    	Dim params As ListDictionary = Nothing
    	
    				
		' The schema prefix is placed inside the square brackets, directly in front of the
		' procedure name.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_GlobalSettingLoadAll]", params, CommandType.StoredProcedure)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal SettingId As Integer) As Boolean

		Dim params As ListDictionary = New ListDictionary()
		' The dictionary key is a new SqlParameter object that carries the name and type, and the
		' value is the requested id.
		params.Add(_GlobalSetting.Parameters.SettingId, SettingId)

		

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_GlobalSettingLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter on each read. Commands and where or aggregate
	''' parameters therefore never share an instance, which matters because ADO.NET lets one
	''' SqlParameter belong to only one collection at a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property SettingId As SqlParameter
			Get
				' A size of 0 is used for fixed-size types such as Int and Bit, while the NVarChar
				' parameters below carry their lengths of 50 and 255.
				Return New SqlParameter("@SettingId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property ParamName As SqlParameter
			Get
				Return New SqlParameter("@ParamName", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property ParamValue As SqlParameter
			Get
				Return New SqlParameter("@ParamValue", SqlDbType.NVarChar, 255)
			End Get
		End Property
		
		Public Shared ReadOnly Property Secure As SqlParameter
			Get
				Return New SqlParameter("@Secure", SqlDbType.Bit, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const SettingId As String = "SettingId"
		Public Const ParamName As String = "ParamName"
		Public Const ParamValue As String = "ParamValue"
		Public Const Secure As String = "Secure"

		Shared Private ht As Hashtable = Nothing		
		''' <summary>
		''' Builds the lookup table once, under a lock on the type, the first time it is called. A
		''' name not in the table returns Nothing. Column and property names are equal here, so
		''' every known name maps to itself.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(SettingId) = _GlobalSetting.PropertyNames.SettingId
				ht(ParamName) = _GlobalSetting.PropertyNames.ParamName
				ht(ParamValue) = _GlobalSetting.PropertyNames.ParamValue
				ht(Secure) = _GlobalSetting.PropertyNames.Secure

			End If
			End SyncLock
			
			' The Hashtable indexer gives Nothing for an unknown key, and CType then passes that
			' Nothing through as a String.
			Return CType(ht(columnName), String)
			
		End Function
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const SettingId As String = "SettingId"
		Public Const ParamName As String = "ParamName"
		Public Const ParamValue As String = "ParamValue"
		Public Const Secure As String = "Secure"

		Shared Private ht As Hashtable = Nothing

		''' <summary>
		''' The reverse of ColumnNames.ToPropertyName, built lazily under its own lock. Unknown
		''' property names give Nothing.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(SettingId) = _GlobalSetting.ColumnNames.SettingId
				ht(ParamName) = _GlobalSetting.ColumnNames.ParamName
				ht(ParamValue) = _GlobalSetting.ColumnNames.ParamValue
				ht(Secure) = _GlobalSetting.ColumnNames.Secure

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
	End Class
	#End Region		
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Holds the names of the s_ string properties below, so callers can refer to them without
	''' writing the literals.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const SettingId As String = "s_SettingId"
		Public Const ParamName As String = "s_ParamName"
		Public Const ParamValue As String = "s_ParamValue"
		Public Const Secure As String = "s_Secure"

	End Class
	#End Region	
	
#Region "Properties" 
		''' <summary>
		''' Reads and writes go through the base class by column name, so the value lives in the
		''' entity's current data row.
		''' </summary>
		Public Overridable Property SettingId As Integer 
			Get
				Return MyBase.GetInteger(ColumnNames.SettingId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.SettingId, Value)
			End Set
		End Property

		Public Overridable Property ParamName As String 
			Get
				Return MyBase.GetString(ColumnNames.ParamName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.ParamName, Value)
			End Set
		End Property

		Public Overridable Property ParamValue As String 
			Get
				Return MyBase.GetString(ColumnNames.ParamValue)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.ParamValue, Value)
			End Set
		End Property

		Public Overridable Property Secure As Boolean 
			Get
				Return MyBase.GetBoolean(ColumnNames.Secure)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.Secure, Value)
			End Set
		End Property


	
#End Region	

#Region "String Properties" 

		''' <summary>
		''' An empty string stands for a database null in both directions. Setting "42" parses to 42
		''' through SetIntegerAsString and is then assigned through the overridable SettingId
		''' setter. Because VB string equality treats Nothing as equal to an empty string, assigning
		''' Nothing also stores a null.
		''' </summary>
		Public Overridable Property s_SettingId As String 
			Get
				If Me.IsColumnNull(ColumnNames.SettingId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.SettingId)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.SettingId)
				Else
					' Going through Me.SettingId rather than writing the column directly means any
					' override of the typed setter still runs.
					Me.SettingId = MyBase.SetIntegerAsString(ColumnNames.SettingId, value)
				End If
			End Set
		End Property

		Public Overridable Property s_ParamName As String 
			Get
				If Me.IsColumnNull(ColumnNames.ParamName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ParamName)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ParamName)
				Else
					Me.ParamName = MyBase.SetStringAsString(ColumnNames.ParamName, value)
				End If
			End Set
		End Property

		Public Overridable Property s_ParamValue As String 
			Get
				If Me.IsColumnNull(ColumnNames.ParamValue) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.ParamValue)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ParamValue)
				Else
					Me.ParamValue = MyBase.SetStringAsString(ColumnNames.ParamValue, value)
				End If
			End Set
		End Property

		''' <summary>
		''' An empty string maps to and from a null Secure column. Any other text goes through
		''' SetBooleanAsString and then the Secure setter.
		''' </summary>
		Public Overridable Property s_Secure As String 
			Get
				If Me.IsColumnNull(ColumnNames.Secure) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.Secure)
				End If
			End Get
			Set(ByVal value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Secure)
				Else
					Me.Secure = MyBase.SetBooleanAsString(ColumnNames.Secure, value)
				End If
			End Set
		End Property


	
#End Region	

	''' <summary>
	''' All four columns are passed, but SettingId is switched to Output, so the value the procedure
	''' returns is written back into the row's SettingId.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GlobalSettingInsert]" 

		CreateParameters(cmd)
				
		' The lookup uses the name of a fresh Parameters.SettingId instance, which is @SettingId,
		' to find the parameter that CreateParameters already added.
		cmd.Parameters(Parameters.SettingId.ParameterName).Direction = ParameterDirection.Output

		Return cmd
	
	End Function
	
	''' <summary>
	''' Every column, including the key, is sent as input from the row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GlobalSettingUpdate]"

		CreateParameters(cmd)
		
		Return cmd
	
	End Function
	
	''' <summary>
	''' Only the key is needed to delete, and it is taken from the row's current version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_GlobalSettingDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SettingId)
		p.SourceColumn = ColumnNames.SettingId
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds each parameter to its column through SourceColumn and the Current row version, so the
	''' base class's update can fill the values from each changed row. The insert and update
	''' commands both depend on this shared list.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SettingId)
		p.SourceColumn = ColumnNames.SettingId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ParamName)
		p.SourceColumn = ColumnNames.ParamName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ParamValue)
		p.SourceColumn = ColumnNames.ParamValue
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Secure)
		p.SourceColumn = ColumnNames.Secure
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
