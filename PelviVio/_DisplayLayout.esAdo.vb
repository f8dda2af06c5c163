' Provides a MustInherit data-access entity for the DisplayLayout table on top of the dOOdads
' SqlClientEntity base. Rows are loaded through stored procedures. Values are read and written
' through typed properties and through string-typed "s_" properties, which map empty text to a
' database null. The lazily created Where and Aggregate clause objects register filter and
' aggregate parameters on the entity's Query, and FlushData discards both clause objects. The
' insert, update and delete command builders bind each SqlParameter to a row column, so one
' DataRow supplies every procedure argument.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Public MustInherit Class _DisplayLayout
	Inherits SqlClientEntity

    ''' <summary>
    ''' QuerySource and MappingName are both set to the same table name when the entity is
    ''' constructed, so every derived instance starts with them.
    ''' </summary>
    Public Sub New()
        QuerySource = "DisplayLayout"
        MappingName = "DisplayLayout"
    End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
			
	End Sub
	
	''' <summary>
	''' The cached clause objects are dropped before the base flush. The next read of Where or
	''' Aggregate then builds a fresh clause instead of returning parameter objects tied to earlier
	''' query state.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub

	''' <summary>
	''' No parameters are passed. The schema prefix goes inside the brackets, so a prefix "x." gives
	''' the command text "[x.proc_DisplayLayoutLoadAll]". The Boolean comes straight from
	''' LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
		Dim parameters As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_DisplayLayoutLoadAll]", parameters, CommandType.StoredProcedure)
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal DisplayLayoutId As Integer) As Boolean
		Dim parameters As ListDictionary = New ListDictionary
		parameters.Add(_DisplayLayout.Parameters.DisplayLayoutId, DisplayLayoutId)
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_DisplayLayoutLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)
	End Function
		
	#Region "Where Clause"
    ''' <summary>
    ''' Exposes one WhereParameter per column. Each is created on first read through TearOff, which
    ''' adds it to the entity's Query, and is cached so later reads return the same object.
    ''' </summary>
    Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Created once per WhereClause and kept for its lifetime.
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
		''' Unlike the cached properties of WhereClause, each property here builds and registers a
		''' new Equal-operand WhereParameter on every read. Reading DisplayLayoutId twice adds two
		''' conditions, which allows more than one condition on the same column.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property DisplayLayoutId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DisplayLayoutId, Parameters.DisplayLayoutId, WhereParameter.Operand.Equal)
					' Registration happens inside the getter, so merely reading the property adds
					' the condition to the query.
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

			Public ReadOnly Property GridName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.GridName, Parameters.GridName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ObjId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ObjId, Parameters.ObjId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DisplaySetting() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.DisplaySetting, Parameters.DisplaySetting, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read creates and registers the parameter through TearOff. Later reads reuse
		''' it, so the column is added to the query only once until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property DisplayLayoutId() As WhereParameter 
			Get
				If _DisplayLayoutId_W Is Nothing Then
					_DisplayLayoutId_W = TearOff.DisplayLayoutId
				End If
				Return _DisplayLayoutId_W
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

		Public ReadOnly Property GridName() As WhereParameter 
			Get
				If _GridName_W Is Nothing Then
					_GridName_W = TearOff.GridName
				End If
				Return _GridName_W
			End Get
		End Property

		Public ReadOnly Property ObjId() As WhereParameter 
			Get
				If _ObjId_W Is Nothing Then
					_ObjId_W = TearOff.ObjId
				End If
				Return _ObjId_W
			End Get
		End Property

		Public ReadOnly Property DisplaySetting() As WhereParameter 
			Get
				If _DisplaySetting_W Is Nothing Then
					_DisplaySetting_W = TearOff.DisplaySetting
				End If
				Return _DisplaySetting_W
			End Get
		End Property

		Private _DisplayLayoutId_W As WhereParameter = Nothing
		Private _UserId_W As WhereParameter = Nothing
		Private _GridName_W As WhereParameter = Nothing
		Private _ObjId_W As WhereParameter = Nothing
		Private _DisplaySetting_W As WhereParameter = Nothing

		''' <summary>
		''' Both steps are needed. Clearing only the cache would leave the old conditions in the
		''' Query. Flushing only the Query would let the cached properties return parameters that
		''' are no longer registered, so values set on them would not reach any query.
		''' </summary>
		Public Sub WhereClauseReset()

			_DisplayLayoutId_W = Nothing
			_UserId_W = Nothing
			_GridName_W = Nothing
			_ObjId_W = Nothing
			_DisplaySetting_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class

    ''' <summary>
    ''' The clause is bound to this entity on first access and kept until FlushData clears it.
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
    ''' Mirrors WhereClause for aggregates. Each column's AggregateParameter is created once through
    ''' TearOff, added to the entity's Query, and cached until AggregateClauseReset.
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
		''' Every property read creates and registers a new AggregateParameter, so repeated reads
		''' add repeated aggregates for the same column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property DisplayLayoutId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DisplayLayoutId, Parameters.DisplayLayoutId)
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

			Public ReadOnly Property GridName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.GridName, Parameters.GridName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property ObjId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ObjId, Parameters.ObjId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property DisplaySetting() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DisplaySetting, Parameters.DisplaySetting)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Private _clause as AggregateClause
		End Class
		#End Region	

        ''' <summary>
        ''' Cached after the first read, so the aggregate for this column is registered only once.
        ''' </summary>
        Public ReadOnly Property DisplayLayoutId() As AggregateParameter
            Get
                If _DisplayLayoutId_W Is Nothing Then
                    _DisplayLayoutId_W = TearOff.DisplayLayoutId
                End If
                Return _DisplayLayoutId_W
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

        Public ReadOnly Property GridName() As AggregateParameter
            Get
                If _GridName_W Is Nothing Then
                    _GridName_W = TearOff.GridName
                End If
                Return _GridName_W
            End Get
        End Property

        Public ReadOnly Property ObjId() As AggregateParameter
            Get
                If _ObjId_W Is Nothing Then
                    _ObjId_W = TearOff.ObjId
                End If
                Return _ObjId_W
            End Get
        End Property

        Public ReadOnly Property DisplaySetting() As AggregateParameter
            Get
                If _DisplaySetting_W Is Nothing Then
                    _DisplaySetting_W = TearOff.DisplaySetting
                End If
                Return _DisplaySetting_W
            End Get
        End Property

		Private _DisplayLayoutId_W As AggregateParameter = Nothing
		Private _UserId_W As AggregateParameter = Nothing
		Private _GridName_W As AggregateParameter = Nothing
		Private _ObjId_W As AggregateParameter = Nothing
		Private _DisplaySetting_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cache and flushes the Query's aggregate parameters together, for the same
		''' reason WhereClauseReset does both.
		''' </summary>
		Public Sub AggregateClauseReset()

			_DisplayLayoutId_W = Nothing
			_UserId_W = Nothing
			_GridName_W = Nothing
			_ObjId_W = Nothing
			_DisplaySetting_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class

    ''' <summary>
    ''' Created lazily for this entity and discarded by FlushData.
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

	''' <summary>
	''' All five parameters are bound to row columns. The key is switched to Output so the value set
	''' by the insert procedure flows back into the row's DisplayLayoutId column through its
	''' SourceColumn. The parameter is fetched from cmd by name because Parameters returns a new
	''' instance on each read, so changing Parameters.DisplayLayoutId directly would not affect this
	''' command.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd as SqlCommand
		cmd = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_DisplayLayoutInsert]" 

		CreateParameters(cmd)

		Dim p as SqlParameter 
		p = cmd.Parameters(Parameters.DisplayLayoutId.ParameterName)
		p.Direction = ParameterDirection.Output	

	
		Return cmd 
	
	End Function
	
	''' <summary>
	''' Every column, including the key, is sent as an input parameter from the row's current
	''' values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd as SqlCommand
		cmd = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_DisplayLayoutUpdate]" 

		CreateParameters(cmd)

	
		Return cmd 
	
	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd as SqlCommand
		cmd = new SqlCommand

		Dim p As SqlParameter
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_DisplayLayoutDelete]"

		p = cmd.Parameters.Add(Parameters.DisplayLayoutId)
		p.SourceColumn = ColumnNames.DisplayLayoutId 
		p.SourceVersion = DataRowVersion.Current	

	
		Return cmd 
	
	End Function		

	''' <summary>
	''' Adds the five parameters in a fixed order. SourceColumn and DataRowVersion.Current make each
	''' value come from the matching column of the row being saved.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd as SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.DisplayLayoutId)
		p.SourceColumn = ColumnNames.DisplayLayoutId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserId)
		p.SourceColumn = ColumnNames.UserId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.GridName)
		p.SourceColumn = ColumnNames.GridName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ObjId)
		p.SourceColumn = ColumnNames.ObjId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DisplaySetting)
		p.SourceColumn = ColumnNames.DisplaySetting
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	

	#Region "Parameters"
	''' <summary>
	''' Each getter returns a new SqlParameter. This lets every command own its own instances, since
	''' ADO.NET rejects adding one SqlParameter to a second parameter collection.
	''' </summary>
	Protected class Parameters
	
		Public Shared ReadOnly Property DisplayLayoutId As SqlParameter
			Get
				' The size is 0 because Int is a fixed-size type.
				Return New SqlParameter("@DisplayLayoutId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				Return New SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property GridName As SqlParameter
			Get
				' GridName values are declared as VarChar with a limit of 200.
				Return New SqlParameter("@GridName", SqlDbType.VarChar, 200)
			End Get
		End Property
		
		Public Shared ReadOnly Property ObjId As SqlParameter
			Get
				Return New SqlParameter("@ObjId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property DisplaySetting As SqlParameter
			Get
				' 2147483647 is Int32.MaxValue, giving the Image parameter the largest size a
				' SqlParameter can declare.
				Return New SqlParameter("@DisplaySetting", SqlDbType.Image, 2147483647)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Holds the database column names. ToPropertyName maps them to entity property names through a
	''' shared table.
	''' </summary>
	Public class ColumnNames
		
		Public Const DisplayLayoutId As String = "DisplayLayoutId"
		Public Const UserId As String = "UserId"
		Public Const GridName As String = "GridName"
		Public Const ObjId As String = "ObjId"
		Public Const DisplaySetting As String = "DisplaySetting"
	
		''' <summary>
		''' The table is built once, on first use, under a lock on the type. A name that is not in
		''' the table returns Nothing, because the Hashtable indexer yields Nothing for a missing
		''' key.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String
	
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(DisplayLayoutId) = _DisplayLayout.PropertyNames.DisplayLayoutId
				ht(UserId) = _DisplayLayout.PropertyNames.UserId
				ht(GridName) = _DisplayLayout.PropertyNames.GridName
				ht(ObjId) = _DisplayLayout.PropertyNames.ObjId
				ht(DisplaySetting) = _DisplayLayout.PropertyNames.DisplaySetting

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
					
		End Function
	
		Private Shared ht As Hashtable = Nothing			
		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Holds the property names. ToColumnName is the reverse lookup. All five property and column
	''' strings are identical here, so "GridName" maps to "GridName".
	''' </summary>
	Public class PropertyNames
		
		Public Const DisplayLayoutId As String = "DisplayLayoutId"
		Public Const UserId As String = "UserId"
		Public Const GridName As String = "GridName"
		Public Const ObjId As String = "ObjId"
		Public Const DisplaySetting As String = "DisplaySetting"
	
		''' <summary>
		''' Uses the same lazy, locked build as ToPropertyName. Unknown names return Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String
	
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(DisplayLayoutId) = _DisplayLayout.ColumnNames.DisplayLayoutId
				ht(UserId) = _DisplayLayout.ColumnNames.UserId
				ht(GridName) = _DisplayLayout.ColumnNames.GridName
				ht(ObjId) = _DisplayLayout.ColumnNames.ObjId
				ht(DisplaySetting) = _DisplayLayout.ColumnNames.DisplaySetting

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
					
		End Function
	
		Shared Private ht As Hashtable = Nothing
		
	End Class
	#End Region
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the string-typed "s_" properties, for callers that address them by name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const DisplayLayoutId As String = "s_DisplayLayoutId"
		Public Const UserId As String = "s_UserId"
		Public Const GridName As String = "s_GridName"
		Public Const ObjId As String = "s_ObjId"
		Public Const DisplaySetting As String = "s_DisplaySetting"

	End Class
	#End Region		
	
	#Region "Properties"
		''' <summary>
		''' Each typed property reads and writes through base accessors keyed by the column name, so
		''' a property and its column always use the same constant.
		''' </summary>
		Public Overridable Property DisplayLayoutId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.DisplayLayoutId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.DisplayLayoutId, Value)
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

		Public Overridable Property GridName As String
			Get
				Return MyBase.GetString(ColumnNames.GridName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.GridName, Value)
			End Set
		End Property

		Public Overridable Property ObjId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ObjId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ObjId, Value)
			End Set
		End Property

		''' <summary>
		''' DisplaySetting is exposed as a raw byte array, matching the Image parameter used for it
		''' in the commands.
		''' </summary>
		Public Overridable Property DisplaySetting As Byte()
			Get
				Return MyBase.GetByteArray(ColumnNames.DisplaySetting)
			End Get
			Set(ByVal Value As Byte())
				MyBase.SetByteArray(ColumnNames.DisplaySetting, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties"

		''' <summary>
		''' A null column reads as an empty string without calling the base conversion. A non-empty
		''' value is converted by SetIntegerAsString, and the result is stored through the typed
		''' property.
		''' </summary>
		Public Overridable Property s_DisplayLayoutId As String
			Get
				If Me.IsColumnNull(ColumnNames.DisplayLayoutId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.DisplayLayoutId)
				End If
			End Get
			Set(ByVal Value As String)
				' VB's string "=" treats Nothing as equal to String.Empty, so setting either "" or
				' Nothing makes the column null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DisplayLayoutId)
				Else
					Me.DisplayLayoutId = MyBase.SetIntegerAsString(ColumnNames.DisplayLayoutId, Value)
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

		''' <summary>
		''' Follows the same null-to-empty rule as the integer string properties. The text passes
		''' through SetStringAsString before being stored in GridName.
		''' </summary>
		Public Overridable Property s_GridName As String
			Get
				If Me.IsColumnNull(ColumnNames.GridName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.GridName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.GridName)
				Else
					Me.GridName = MyBase.SetStringAsString(ColumnNames.GridName, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Setting "" or Nothing clears ObjId to null. Any other text is converted and stored
		''' through the ObjId property.
		''' </summary>
		Public Overridable Property s_ObjId As String
			Get
				If Me.IsColumnNull(ColumnNames.ObjId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ObjId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ObjId)
				Else
					Me.ObjId = MyBase.SetIntegerAsString(ColumnNames.ObjId, Value)
				End If
			End Set
		End Property


	#End Region  	
	
	End Class
