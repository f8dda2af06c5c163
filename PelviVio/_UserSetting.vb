' Maps rows of the UserSetting table onto a dOOdads SqlClientEntity. Loads run stored procedures
' whose names are built from SchemaStoredProcedure, and the typed and string properties read and
' write columns of the loaded row by column name. Filters and aggregates are built through the
' Where and Aggregate properties, whose clause objects create parameters on demand and register
' them on the entity's Query. Inserts, updates and deletes are stored-procedure commands whose
' parameters CreateParameters binds to row columns. The nested Parameters and ColumnNames classes
' supply the parameter definitions and column names the other members rely on.
Imports MyGeneration.dOOdads

Public MustInherit Class _UserSetting
	Inherits SqlClientEntity

		''' <summary>
		''' The table name is used both as the query source and as the mapping name for the base
		''' entity.
		''' </summary>
		Public Sub New() 
			Me.QuerySource = "UserSetting"
			Me.MappingName = "UserSetting"
		End Sub

	'=================================================================
	'  Public Overrides Sub AddNew()
	'=================================================================
	Public Overrides Sub AddNew()
        MyBase.AddNew()
			End Sub

	''' <summary>
	''' Drops the cached Where and Aggregate clause objects before clearing the base data, so the
	''' next access to Where or Aggregate builds a fresh clause with empty per-column caches instead
	''' of returning parameter objects from an earlier query.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing		
		MyBase.FlushData()
	End Sub
		
	#Region "LoadAll - Loads all of the records"
    ''' <summary>
    ''' Loads all of the records into the object from the UserSetting table.
    ''' </summary>
    Public Function LoadAll() As Boolean
    	
        ' No parameters are sent, so Nothing is passed in place of a dictionary.
        Dim parms As System.Collections.Specialized.ListDictionary = Nothing
            
        ' The command text is the schema prefix followed by the fixed procedure name, wrapped in
        ' square brackets.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserSettingLoadAll]", parms, CommandType.StoredProcedure)
                
                
	End Function
		#End Region
		
	#Region "LoadByPrimaryKey - Loads a single record based on the Primary Key"
    ''' <summary>
    ''' Loads a single record from the UserSetting table.
    ''' </summary>
	''' <param name="SettingId">SettingId</param>
    ''' <returns>Returns True on success, False on failure.</returns>
    Public Overridable Function LoadByPrimaryKey(ByVal SettingId As Int32) As Boolean

        ' The key value is stored under the @SettingId parameter object taken from the nested
        ' Parameters class.
        Dim parms As System.Collections.Specialized.ListDictionary = New System.Collections.Specialized.ListDictionary()
        parms.Add(_UserSetting.Parameters.SettingId, SettingId)    	

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UserSettingLoadByPrimaryKey]", parms, CommandType.StoredProcedure)
                
					
    End Function
		#End Region

	#Region "Properies"
		''' <summary>
		''' Each typed property reads and writes the column of the same name in the current row
		''' through the base getters and setters.
		''' </summary>
		Public Overridable Property SettingId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.SettingId)
			End Get
			Set(Value as Integer)
				MyBase.SetInteger(ColumnNames.SettingId, Value)
			End Set
		End Property

		Public Overridable Property UserId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.UserId)
			End Get
			Set(Value as Integer)
				MyBase.SetInteger(ColumnNames.UserId, Value)
			End Set
		End Property

		Public Overridable Property ParamName As String
			Get
				Return MyBase.GetString(ColumnNames.ParamName)
			End Get
			Set(Value as String)
				MyBase.SetString(ColumnNames.ParamName, Value)
			End Set
		End Property

		Public Overridable Property ParamValue As String
			Get
				Return MyBase.GetString(ColumnNames.ParamValue)
			End Get
			Set(Value as String)
				MyBase.SetString(ColumnNames.ParamValue, Value)
			End Set
		End Property


	#End Region	

	#Region "String Properies"

		''' <summary>
		''' The s_ properties expose each column as text. A null column reads as String.Empty.
		''' Assigning String.Empty, or Nothing, since VB's = treats Nothing as an empty string, sets
		''' the column to null instead of converting the text.
		''' </summary>
		Public Overridable Property s_SettingId As String
			Get
				If Me.IsColumnNull(ColumnNames.SettingId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.SettingId)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value
					Me.SetColumnNull(ColumnNames.SettingId)
				Else
					' Non-empty text passes through SetIntegerAsString, and its result is stored
					' through the typed SettingId property.
					Me.SettingId = MyBase.SetIntegerAsString(ColumnNames.SettingId, Value)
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
			Set(Value As String)
				If String.Empty = value
					Me.SetColumnNull(ColumnNames.UserId)
				Else
					' Same pattern as s_SettingId: converted text is stored through the typed
					' UserId property.
					Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, Value)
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
			Set(Value As String)
				If String.Empty = value
					Me.SetColumnNull(ColumnNames.ParamName)
				Else
					' String columns follow the same path: non-empty text goes through
					' SetStringAsString and then the typed property.
					Me.ParamName = MyBase.SetStringAsString(ColumnNames.ParamName, Value)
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
			Set(Value As String)
				If String.Empty = value
					Me.SetColumnNull(ColumnNames.ParamValue)
				Else
					Me.ParamValue = MyBase.SetStringAsString(ColumnNames.ParamValue, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    ''' <summary>
    ''' The clause is created on first access and reused until FlushData discards it.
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
    ''' Each column property creates its WhereParameter on first access and caches it, so reading
    ''' Where.UserId twice refers to one condition. TearOff gives a new condition on every read, for
    ''' when one column needs more than one condition.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Only one tear-off object is created for each clause.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        #Region "TearOff's"
        ''' <summary>
        ''' Every property read on the tear-off builds a new equality WhereParameter and adds it to
        ''' the entity's Query at once. Reading TearOff.UserId twice therefore registers two
        ''' separate UserId conditions.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
        
            Public ReadOnly Property SettingId() As WhereParameter
                Get
                    ' The parameter pairs the column name with a new @SettingId SqlParameter and
                    ' starts with the Equal operand.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SettingId, Parameters.SettingId, WhereParameter.Operand.Equal)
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

            Public ReadOnly Property ParamName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ParamName, Parameters.ParamName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ParamValue() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ParamValue, Parameters.ParamValue, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            Private _clause as WhereClause
        End Class
        #End Region	

		Public ReadOnly Property SettingId() As WhereParameter 
			Get
				If _SettingId_W Is Nothing Then
					' The cached parameter comes from the tear-off, so it is registered on the
					' Query when it is first created here.
					_SettingId_W = TearOff.SettingId
				End If
				Return _SettingId_W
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

		Private _SettingId_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _ParamName_W As WhereParameter = Nothing
		Private _ParamValue_W As WhereParameter = Nothing

			''' <summary>
			''' Clears the cached parameters and flushes the Query's where parameters together.
			''' Clearing only the cache would leave old conditions on the Query while the next
			''' column access added new ones.
			''' </summary>
			Public Sub WhereClauseReset()

			_SettingId_W = Nothing
			_UserId_W = Nothing
			_ParamName_W = Nothing
			_ParamValue_W = Nothing
				Me._entity.Query.FlushWhereParameters()
	
			End Sub
	
		''' <summary>
		''' The entity whose Query receives the parameters; tear-off properties reach it through
		''' their clause.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	
	#End Region

    ''' <summary>
    ''' Built on first access and kept until FlushData discards it, the same way as Where.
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
    ''' Works like WhereClause. The column properties return one cached parameter per column,
    ''' TearOff returns a new one on each read, and every created parameter is added through
    ''' AddAggregateParameter.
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

        #Region "AggregateParameter TearOff's"
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        
        Public ReadOnly Property SettingId() As AggregateParameter
            Get
                ' Aggregate parameters carry only the column name and SQL parameter; no operand is
                ' given.
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SettingId, Parameters.SettingId)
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

        Public ReadOnly Property ParamName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ParamName, Parameters.ParamName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ParamValue() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ParamValue, Parameters.ParamValue)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

			
            Private _clause as AggregateClause
        End Class
        #End Region	

		Public ReadOnly Property SettingId() As AggregateParameter 
			Get
				' The first read creates the parameter through the tear-off, which registers it on
				' the Query; later reads return the same object.
				If _SettingId_W Is Nothing Then
					_SettingId_W = TearOff.SettingId
				End If
				Return _SettingId_W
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

		Private _SettingId_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _ParamName_W As AggregateParameter = Nothing
		Private _ParamValue_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregate parameters and flushes them from the Query, so the two
			''' stay consistent.
			''' </summary>
			Public Sub AggregateClauseReset()

		_SettingId_W = Nothing
		_UserId_W = Nothing
		_ParamName_W = Nothing
		_ParamValue_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

			End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

	
	Protected Overrides Function GetInsertCommand() As IDbCommand
		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand()		
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserSettingInsert]"		
		CreateParameters(cmd)
		
		Dim p As SqlClient.SqlParameter
		' The lookup by name works because CreateParameters added a parameter named "@SettingId".
		' The new Parameters.SettingId object is used here only for its name.
		p = cmd.Parameters(Parameters.SettingId.ParameterName)
		p.Direction = ParameterDirection.Output

		Return cmd
	End Function
	
	''' <summary>
	''' The update sends all four columns, with SettingId as an input that the procedure receives
	''' with the other values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() as IDbCommand
		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserSettingUpdate]"	
		CreateParameters(cmd)
		Return cmd	
	End Function

	''' <summary>
	''' Delete binds only SettingId and takes it from the row's current version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand()

		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UserSettingDelete]"

		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.SettingId)
		p.SourceColumn = ColumnNames.SettingId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function		
	
	''' <summary>
	''' Binds each parameter to its source column with DataRowVersion.Current, so values come from
	''' the row as it was last edited. Insert and update both build their parameter lists here, so a
	''' column added to one needs adding here for both.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)
	
		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.SettingId)
		p.SourceColumn = ColumnNames.SettingId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ParamName)
		p.SourceColumn = ColumnNames.ParamName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ParamValue)
		p.SourceColumn = ColumnNames.ParamValue
		p.SourceVersion = DataRowVersion.Current


	End Sub	

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every access. This lets the same definition be
	''' added to several commands, since an SqlParameter can belong to only one parameter collection
	''' at a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property SettingId As SqlClient.SqlParameter
			Get
				Return New SqlClient.SqlParameter("@SettingId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property UserId As SqlClient.SqlParameter
			Get
				Return New SqlClient.SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property ParamName As SqlClient.SqlParameter
			Get
				' The parameter size caps ParamName at 50 characters.
				Return New SqlClient.SqlParameter("@ParamName", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property ParamValue As SqlClient.SqlParameter
			Get
				Return New SqlClient.SqlParameter("@ParamValue", SqlDbType.NVarChar, 1073741823)
			End Get
		End Property


	End Class
	#End Region	
	
	#Region "ColumnNames"
	''' <summary>
	''' The column names serve as keys for the base getters and setters, as WhereParameter and
	''' AggregateParameter columns, and as SourceColumn values.
	''' </summary>
	Public class ColumnNames
		
        Public Const SettingId As String = "SettingId"
        Public Const UserId As String = "UserId"
        Public Const ParamName As String = "ParamName"
        Public Const ParamValue As String = "ParamValue"

		''' <summary>
		''' Builds the lookup table once, under a lock on the type. Column and property names are
		''' identical here, so each known name maps to itself, and an unknown name returns Nothing
		''' because a Hashtable lookup on a missing key yields Nothing.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				ht = new Hashtable()
				
				ht(SettingId) = ColumnNames.SettingId
				ht(UserId) = ColumnNames.UserId
				ht(ParamName) = ColumnNames.ParamName
				ht(ParamValue) = ColumnNames.ParamValue

			End If
			End SyncLock
			Return CType(ht(columnName), String)
		End Function
		
		Private Shared ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
        Public Const SettingId As String = "SettingId"
        Public Const UserId As String = "UserId"
        Public Const ParamName As String = "ParamName"
        Public Const ParamValue As String = "ParamValue"

		''' <summary>
		''' The reverse lookup of ToPropertyName, built the same way. "UserId" returns "UserId", and
		''' any other text returns Nothing.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				ht = new Hashtable()
				
				ht(SettingId) = PropertyNames.SettingId
				ht(UserId) = PropertyNames.UserId
				ht(ParamName) = PropertyNames.ParamName
				ht(ParamValue) = PropertyNames.ParamValue

			End If
			End SyncLock
			Return CType(ht(propertyName), String)
		End Function
		
		Private Shared ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed s_ properties, for callers that refer to those properties by name.
	''' </summary>
	Public class StringPropertyNames
		
        Public Const SettingId As String = "s_SettingId"
        Public Const UserId As String = "s_UserId"
        Public Const ParamName As String = "s_ParamName"
        Public Const ParamValue As String = "s_ParamValue"

	End Class
	#End Region		
	
End Class
