' Maps the SystemName table onto a dOOdads SqlClientEntity for SQL Server. Typed and string-form
' properties read and write the current row by column name. Where and Aggregate hand out lazily
' built clause objects, and their column properties register parameters on the entity's Query.
' LoadAll and LoadByPrimaryKey fill the entity through stored procedures. The insert, update and
' delete command builders bind stored-procedure parameters to row columns so the base class can
' save changes.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Public MustInherit Class _SystemName
	Inherits SqlClientEntity

	''' <summary>
	''' Both QuerySource and MappingName are set to the same table name; the base class uses them
	''' when it builds dynamic queries and maps the loaded table.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "SystemName"
		Me.MappingName = "SystemName"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Built on demand by the entity's Where property. Each column property creates its
    ''' WhereParameter once, caches it and registers it on the entity's Query, so later reads change
    ''' that same condition rather than adding another.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Unlike the cached properties on WhereClause, every read of a property here builds a new
		''' WhereParameter and adds it to the Query. Reading SystemNameId twice therefore yields two
		''' separate conditions on that column, which lets one column be filtered more than once.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property SystemNameId() As WhereParameter
				Get
					' Equal is only the starting operand; the caller may change operator and value
					' on the returned object, since it is the same instance the Query holds.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SystemNameId, Parameters.SystemNameId, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property		
	
			Public ReadOnly Property SystemName() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SystemName, Parameters.SystemName, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property		
	
			Public ReadOnly Property Code() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Code, Parameters.Code, WhereParameter.Operand.Equal)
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
	
			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property		


			Private _clause as WhereClause
		End Class
#End Region

		''' <summary>
		''' The first read calls TearOff.SystemNameId, which also registers the parameter; later
		''' reads return the cached instance without adding another.
		''' </summary>
		Public ReadOnly Property SystemNameId() As WhereParameter 
			Get
				If _SystemNameId_W Is Nothing Then
					_SystemNameId_W = TearOff.SystemNameId
				End If
				Return _SystemNameId_W
			End Get
		End Property

		Public ReadOnly Property SystemName() As WhereParameter 
			Get
				If _SystemName_W Is Nothing Then
					_SystemName_W = TearOff.SystemName
				End If
				Return _SystemName_W
			End Get
		End Property

		Public ReadOnly Property Code() As WhereParameter 
			Get
				If _Code_W Is Nothing Then
					_Code_W = TearOff.Code
				End If
				Return _Code_W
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

		Public ReadOnly Property Description() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Private _SystemNameId_W As WhereParameter = Nothing
		Private _SystemName_W As WhereParameter = Nothing
		Private _Code_W As WhereParameter = Nothing
		Private _Rank_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

		''' <summary>
		''' The cached parameters and the Query's where list must be cleared together. Clearing only
		''' the cache would leave old conditions in the Query while the next property read adds a
		''' duplicate alongside them.
		''' </summary>
		Public Sub WhereClauseReset()

			Me._SystemNameId_W = Nothing
			Me._SystemName_W = Nothing
			Me._Code_W = Nothing
			Me._Rank_W = Nothing
			Me._Description_W = Nothing

			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _tearOff As TearOffWhereParameter = Nothing
		''' <summary>
		''' One tear-off object per clause; it holds no per-column state, so sharing it is enough.
		''' </summary>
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
#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Mirrors WhereClause for aggregate columns. Cached properties add one AggregateParameter per
	''' column, while TearOff adds a new one on each read.
	''' </summary>
	Public class AggregateClause

#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property SystemNameId() As AggregateParameter
				Get
					' Unlike the where parameters, no operand is passed; the aggregate function is
					' chosen on the returned parameter by the caller.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SystemNameId, Parameters.SystemNameId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SystemName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SystemName, Parameters.SystemName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Code() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Code, Parameters.Code)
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

			Public ReadOnly Property Description() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
#End Region

		''' <summary>
		''' Same lazy cache pattern as WhereClause: the first read registers through TearOff, later
		''' reads reuse that instance.
		''' </summary>
		Public ReadOnly Property SystemNameId() As AggregateParameter 
			Get
				If _SystemNameId_W Is Nothing Then
					_SystemNameId_W = TearOff.SystemNameId
				End If
				Return _SystemNameId_W
			End Get
		End Property

		Public ReadOnly Property SystemName() As AggregateParameter 
			Get
				If _SystemName_W Is Nothing Then
					_SystemName_W = TearOff.SystemName
				End If
				Return _SystemName_W
			End Get
		End Property

		Public ReadOnly Property Code() As AggregateParameter 
			Get
				If _Code_W Is Nothing Then
					_Code_W = TearOff.Code
				End If
				Return _Code_W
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

		Public ReadOnly Property Description() As AggregateParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.Description
				End If
				Return _Description_W
			End Get
		End Property

		Private _SystemNameId_W As AggregateParameter = Nothing
		Private _SystemName_W As AggregateParameter = Nothing
		Private _Code_W As AggregateParameter = Nothing
		Private _Rank_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cache and the Query's aggregate list together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

			Me._SystemNameId_W = Nothing
			Me._SystemName_W = Nothing
			Me._Code_W = Nothing
			Me._Rank_W = Nothing
			Me._Description_W = Nothing

			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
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

#Region "Where Clause Property"
	
	''' <summary>
	''' Lazily creates one WhereClause bound to this entity; FlushData sets the field back to
	''' Nothing so the next read starts with an empty cache.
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

#Region "Aggregate Clause Property"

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

	Public Overrides Sub AddNew()
		MyBase.AddNew()
					
	End Sub

	''' <summary>
	''' Both clause objects are dropped before the base flush. Their cached parameters would
	''' otherwise survive into the next use of the entity.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' A Nothing parameter list sends the procedure no arguments. The name is wrapped in one pair
	''' of brackets with the schema prefix inside, so a prefix of "dbo." gives
	''' "[dbo.proc_SystemNameLoadAll]". The Boolean comes straight from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SystemNameLoadAll]", parameters, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' The ListDictionary is keyed by a fresh SqlParameter object, not a name string, and maps it
	''' to the value. LoadFromSql is expected to read the parameter definition from the key.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal SystemNameId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_SystemName.Parameters.SystemNameId, SystemNameId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SystemNameLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every call. A SqlParameter can belong to only
	''' one SqlParameterCollection, so a fresh object keeps two commands from sharing one. Size 0 is
	''' given for the Int columns; the NVarChar sizes 50, 3 and 100 bound the text sent.
	''' </summary>
	Protected class Parameters
		
		Public Shared ReadOnly Property SystemNameId As SqlParameter
			Get
				Return New SqlParameter("@SystemNameId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property SystemName As SqlParameter
			Get
				Return New SqlParameter("@SystemName", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Code As SqlParameter
			Get
				Return New SqlParameter("@Code", SqlDbType.NVarChar, 3)
			End Get
		End Property
		
		Public Shared ReadOnly Property Rank As SqlParameter
			Get
				Return New SqlParameter("@Rank", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.NVarChar, 100)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const SystemNameId As String = "SystemNameId"
		Public Const SystemName As String = "SystemName"
		Public Const Code As String = "Code"
		Public Const Rank As String = "Rank"
		Public Const Description As String = "Description"

		''' <summary>
		''' Builds the lookup table once, under a lock on the type, so two threads cannot both
		''' create and fill it. Column and property names are identical here, so the map is an
		''' identity map. A name that is not one of the five constants, including a difference in
		''' case, finds no Hashtable entry, and CStr then turns that Nothing into Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(SystemNameId) = ColumnNames.SystemNameId
				ht(SystemName) = ColumnNames.SystemName
				ht(Code) = ColumnNames.Code
				ht(Rank) = ColumnNames.Rank
				ht(Description) = ColumnNames.Description

			End If
			End SyncLock
			
			Return CStr(ht(columnName))
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
			
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const SystemNameId As String = "SystemNameId"
		Public Const SystemName As String = "SystemName"
		Public Const Code As String = "Code"
		Public Const Rank As String = "Rank"
		Public Const Description As String = "Description"

		''' <summary>
		''' Same lazy, locked build as ColumnNames.ToPropertyName, mapping the other way; an unknown
		''' property name likewise returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable

				ht(SystemNameId) = _SystemName.ColumnNames.SystemNameId
				ht(SystemName) = _SystemName.ColumnNames.SystemName
				ht(Code) = _SystemName.ColumnNames.Code
				ht(Rank) = _SystemName.ColumnNames.Rank
				ht(Description) = _SystemName.ColumnNames.Description

			End If
			End SyncLock
			
			Return CStr(ht(propertyName))
			
		End Function

		Shared Private ht As Hashtable = Nothing		
		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-form properties below, for code that binds to them by name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const SystemNameId As String = "s_SystemNameId"
		Public Const SystemName As String = "s_SystemName"
		Public Const Code As String = "s_Code"
		Public Const Rank As String = "s_Rank"
		Public Const Description As String = "s_Description"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors read and write the current row through the base class, keyed by the
		''' column-name constants.
		''' </summary>
		Public Overridable Property SystemNameId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.SystemNameId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.SystemNameId, value)
			End Set
		End Property

		Public Overridable Property SystemName As String
			Get
				Return MyBase.GetString(ColumnNames.SystemName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.SystemName, value)
			End Set
		End Property

		Public Overridable Property Code As String
			Get
				Return MyBase.GetString(ColumnNames.Code)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Code, value)
			End Set
		End Property

		Public Overridable Property Rank As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.Rank)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.Rank, value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Description, value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' String form for text-based callers. A null column reads as String.Empty, and writing
		''' String.Empty, or Nothing, since VB string equality treats Nothing as empty, stores a
		''' null. Any other text is converted by SetIntegerAsString and assigned through the typed
		''' property. A null therefore round-trips as "" and back to null.
		''' </summary>
		Public Overridable Property s_SystemNameId As String
			Get
				If Me.IsColumnNull(ColumnNames.SystemNameId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.SystemNameId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.SystemNameId)
				Else
					Me.SystemNameId = MyBase.SetIntegerAsString(ColumnNames.SystemNameId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null-to-empty round trip as s_SystemNameId; the text goes through SetStringAsString
		''' before reaching the typed property.
		''' </summary>
		Public Overridable Property s_SystemName As String
			Get
				If Me.IsColumnNull(ColumnNames.SystemName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.SystemName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.SystemName)
				Else
					Me.SystemName = MyBase.SetStringAsString(ColumnNames.SystemName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Code As String
			Get
				If Me.IsColumnNull(ColumnNames.Code) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Code)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Code)
				Else
					Me.Code = MyBase.SetStringAsString(ColumnNames.Code, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' As with s_SystemNameId, empty text means null, and any other value is parsed by
		''' SetIntegerAsString before the typed setter runs.
		''' </summary>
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

		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Command Overrides" 

		''' <summary>
		''' Uses the same five bound parameters as the update. The key is then switched to Output so
		''' the procedure can hand back the new SystemNameId. Because the parameter is bound to the
		''' SystemNameId column, the adapter can copy that value into the inserted row.
		''' </summary>
		Protected Overrides Function GetInsertCommand() As IDbCommand

			Dim cmd As SqlCommand = New SqlCommand 
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "["  + me.SchemaStoredProcedure + "proc_SystemNameInsert]" 
		
			CreateParameters(cmd)
								    		
			' The lookup goes by name: Parameters.SystemNameId builds a throwaway parameter only
			' to read "@SystemNameId", which matches the one CreateParameters added.
			cmd.Parameters(Parameters.SystemNameId.ParameterName).Direction = ParameterDirection.Output

			Return cmd
		
		End Function
	
		''' <summary>
		''' All five parameters stay Input, so the procedure receives the key and every column value
		''' from the row's current version.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand 
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "["  + me.SchemaStoredProcedure + "proc_SystemNameUpdate]" 
		
			CreateParameters(cmd)
			
			Return cmd
		
		End Function	

		''' <summary>
		''' Only the key is bound here; the procedure needs nothing but SystemNameId to find the
		''' row.
		''' </summary>
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand 
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "["  + me.SchemaStoredProcedure + "proc_SystemNameDelete]" 
		
			Dim p As SqlParameter
			p = cmd.Parameters.Add(_SystemName.Parameters.SystemNameId)
			p.SourceColumn = ColumnNames.SystemNameId
			p.SourceVersion = DataRowVersion.Current

			Return cmd
		
		End Function	
	
		''' <summary>
		''' Adds one parameter per column in a fixed order. Each is tied by SourceColumn to its row
		''' column, so the adapter fills it per row at save time with the Current version of that
		''' row's value. A column added to the table needs a line here, a Parameters entry and a
		''' ColumnNames constant.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd as SqlCommand)
		
			Dim p As SqlParameter
			p = cmd.Parameters.Add(_SystemName.Parameters.SystemNameId)
			p.SourceColumn = ColumnNames.SystemNameId
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(_SystemName.Parameters.SystemName)
			p.SourceColumn = ColumnNames.SystemName
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(_SystemName.Parameters.Code)
			p.SourceColumn = ColumnNames.Code
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(_SystemName.Parameters.Rank)
			p.SourceColumn = ColumnNames.Rank
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(_SystemName.Parameters.Description)
			p.SourceColumn = ColumnNames.Description
			p.SourceVersion = DataRowVersion.Current


		End Sub	
	
	#End Region	

End Class
