' Provides an abstract data-access entity for the "Role" table on top of the dOOdads
' SqlClientEntity. Rows are loaded through stored procedures whose names are the
' SchemaStoredProcedure prefix plus a fixed name, wrapped in square brackets. Typed properties and
' "s_" string properties read and write the RoleId and RoleName columns of the current row. Where
' and Aggregate lazily create clause objects that add parameters to the entity's Query. FlushData
' drops both cached clauses, and the insert, update and delete command builders bind their
' parameters to row columns by name.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
Public MustInherit Class _Role
	Inherits SqlClientEntity

	Public Sub New()
		Me.QuerySource = "Role"
		Me.MappingName = "Role"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	Public Overrides Sub FlushData()
		' Both cached clauses are cleared before the base flush, so the next Where or Aggregate
		' access builds a new clause instead of reusing one whose cached parameters belonged to
		' the flushed query.
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub

	Public Function LoadAll() As Boolean
		' The load-all procedure takes no arguments, so an empty parameter set is passed.
		Dim params As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_RoleLoadAll]", params, CommandType.StoredProcedure)
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal RoleId As Integer) As Boolean
		Dim params As ListDictionary = New ListDictionary
		' Parameters.RoleId builds a new "@RoleId" SqlParameter, which serves as the key, and the
		' requested id is its value.
		params.Add(_Role.Parameters.RoleId, RoleId)
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_RoleLoadByPrimaryKey]", params, CommandType.StoredProcedure)
	End Function

#Region "Parameters"
	''' <summary>
	''' Each property creates a new SqlParameter on every read, so commands and queries never share
	''' one parameter instance. RoleId has size 0 as an Int, and RoleName is a VarChar of size 100.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property RoleId() As SqlParameter
			Get
				Return New SqlParameter("@RoleId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property RoleName() As SqlParameter
			Get
				Return New SqlParameter("@RoleName", SqlDbType.VarChar, 100)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	Public Class ColumnNames

		Public Const RoleId As String = "RoleId"
		Public Const RoleName As String = "RoleName"

		''' <summary>
		''' The column-to-property map is built once, under a lock on the type, on the first call.
		''' The lookup itself runs outside the lock. Both names are identical here, so "RoleName"
		''' maps to "RoleName". An unknown name finds no entry and comes back as Nothing.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then

				ht = New Hashtable

				ht(RoleId) = _Role.PropertyNames.RoleId
				ht(RoleName) = _Role.PropertyNames.RoleName

			End If
			End SyncLock

			Return CStr(ht(columnName))

		End Function

		Private Shared ht As Hashtable = Nothing
	End Class
#End Region

#Region "PropertyNames"
	Public Class PropertyNames

		Public Const RoleId As String = "RoleId"
		Public Const RoleName As String = "RoleName"

		''' <summary>
		''' This mirrors ColumnNames.ToPropertyName in the other direction and has its own lazily
		''' built map and lock.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then

				ht = New Hashtable

				ht(RoleId) = _Role.ColumnNames.RoleId
				ht(RoleName) = _Role.ColumnNames.RoleName

			End If
			End SyncLock

			Return CStr(ht(propertyName))

		End Function

		Private Shared ht As Hashtable = Nothing

	End Class
#End Region

#Region "StringPropertyNames"
	''' <summary>
	''' These names identify the s_ string-form properties below, not database columns.
	''' </summary>
	Public Class StringPropertyNames

		Public Const RoleId As String = "s_RoleId"
		Public Const RoleName As String = "s_RoleName"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property RoleId() As Integer
		Get
			' The value is read from the current row through the base entity's typed accessor,
			' keyed by column name.
			Return MyBase.GetInteger(ColumnNames.RoleId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.RoleId, Value)
		End Set
	End Property

	Public Overridable Property RoleName() As String
		Get
			Return MyBase.GetString(ColumnNames.RoleName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.RoleName, Value)
		End Set
	End Property
#End Region

#Region "String Properties"
	''' <summary>
	''' A database null and the empty string stand for each other. Reading a null RoleId gives "",
	''' and assigning "" sets the column to null instead of converting the text. Any other text goes
	''' through SetIntegerAsString, and its result is then stored through the typed RoleId property.
	''' </summary>
	Public Overridable Property s_RoleId() As String
		Get
			If MyBase.IsColumnNull(ColumnNames.RoleId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.RoleId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull(ColumnNames.RoleId)
			Else
				Me.RoleId = MyBase.SetIntegerAsString(ColumnNames.RoleId, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' As with s_RoleId, an empty RoleName cannot be stored as text: assigning "" makes the column
	''' null, and reading it back gives "" again.
	''' </summary>
	Public Overridable Property s_RoleName() As String
		Get
			If MyBase.IsColumnNull(ColumnNames.RoleName) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.RoleName)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull(ColumnNames.RoleName)
			Else
				Me.RoleName = MyBase.SetStringAsString(ColumnNames.RoleName, Value)
			End If
		End Set
	End Property
#End Region

#Region "Where Clause"
    ''' <summary>
    ''' The RoleId and RoleName properties each register one WhereParameter and cache it. TearOff
    ''' properties register a new one on every read, which lets a caller put several conditions on
    ''' the same column.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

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

			#Region "RoleId"
        Public ReadOnly Property RoleId() As WhereParameter
            Get
                ' Every read adds a new equality condition to the entity's Query, so reading this
                ' property twice adds two parameters.
                Dim where As WhereParameter = New WhereParameter(ColumnNames.RoleId, Parameters.RoleId, WhereParameter.Operand.Equal)
                Me._clause._entity.Query.AddWhereParemeter(where)
                Return where
            End Get
        End Property
			#End Region	

			#Region "RoleName"
        Public ReadOnly Property RoleName() As WhereParameter
            Get
                Dim where As WhereParameter = New WhereParameter(ColumnNames.RoleName, Parameters.RoleName, WhereParameter.Operand.Equal)
                Me._clause._entity.Query.AddWhereParemeter(where)
                Return where
            End Get
        End Property
			#End Region	


			Private _clause as WhereClause
		End Class
		#End Region	

		Public ReadOnly Property RoleId() As WhereParameter 
			Get
				' Only the first read registers a parameter through TearOff. Later reads return
				' the same instance and add nothing more to the Query.
				If _RoleId_W Is Nothing Then
					_RoleId_W = TearOff.RoleId
				End If
				Return _RoleId_W
			End Get
		End Property

		Public ReadOnly Property RoleName() As WhereParameter 
			Get
				If _RoleName_W Is Nothing Then
					_RoleName_W = TearOff.RoleName
				End If
				Return _RoleName_W
			End Get
		End Property

		Private _RoleId_W As WhereParameter = Nothing
		Private _RoleName_W As WhereParameter = Nothing

		''' <summary>
		''' The cached parameters are cleared and the Query's where parameters are flushed together,
		''' so the next property read registers a new one.
		''' </summary>
		Public Sub WhereClauseReset()

		_RoleId_W = Nothing
		_RoleName_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class	

    Public ReadOnly Property Where() As WhereClause
		Get
			' One WhereClause is created per entity on first access. It is reused until FlushData
			' sets this field back to Nothing.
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
    ''' Mirrors WhereClause, but it builds AggregateParameters without an operand and registers them
    ''' through AddAggregateParameter.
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
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property RoleId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoleId, Parameters.RoleId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property RoleName() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoleName, Parameters.RoleName)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
#End Region	

		Public ReadOnly Property RoleId() As AggregateParameter
			Get
				' Caches the first registered aggregate parameter, so repeated reads do not add
				' duplicates to the Query.
				If _RoleId_W Is Nothing Then
					_RoleId_W = TearOff.RoleId
				End If
				Return _RoleId_W
			End Get
		End Property

		Public ReadOnly Property RoleName() As AggregateParameter
			Get
				If _RoleName_W Is Nothing Then
					_RoleName_W = TearOff.RoleName
				End If
				Return _RoleName_W
			End Get
		End Property
	
		Private _RoleId_W As AggregateParameter = Nothing
		Private _RoleName_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears both cached aggregate parameters and the Query's aggregate list together, keeping
		''' them in step.
		''' </summary>
		Public Sub AggregateClauseReset()
		
		_RoleId_W = Nothing
		_RoleName_W = Nothing
			Me._entity.Query.FlushAggregateParameters()
		
		End Sub
		
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	
	
    Public ReadOnly Property Aggregate() As AggregateClause
		Get
			' Created lazily and discarded by FlushData, the same way as Where.
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
	
			Return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing
#End Region	

  #Region "Update Methods"

#Region "Stored Procedure Params"
	
		Protected Overrides Function GetInsertCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_RoleInsert]" 
			
			' RoleId is then switched to Output. Because it keeps its SourceColumn, the value the
			' procedure returns is written back into the row's RoleId. The lookup uses only the
			' "@RoleId" name from a newly built parameter.
			CreateParameters(cmd)

			cmd.Parameters(Parameters.RoleId.ParameterName).Direction = ParameterDirection.Output
			Return cmd
	
		End Function
	
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_RoleUpdate]" 

			' Update sends both columns as input parameters taken from the row's current values.
			CreateParameters(cmd)
			
			Return cmd
	
		End Function
	
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
			Dim cmd As SqlCommand = New SqlCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_RoleDelete]" 

			Dim p As SqlParameter
			' Delete needs only the key, taken from the row's current RoleId.
			p = cmd.Parameters.Add(Parameters.RoleId)
			p.SourceColumn = ColumnNames.RoleId
			p.SourceVersion = DataRowVersion.Current


			Return cmd
	
		End Function
	
		''' <summary>
		''' Each parameter is bound to the column with the same name using DataRowVersion.Current,
		''' so its value comes from the row when the command runs rather than being set here.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd as SqlCommand)
		
			Dim p As SqlParameter
			p = cmd.Parameters.Add(Parameters.RoleId)
			p.SourceColumn = ColumnNames.RoleId
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.RoleName)
			p.SourceColumn = ColumnNames.RoleName
			p.SourceVersion = DataRowVersion.Current


	End Sub
#End Region	

  #End Region

End Class
End Namespace
