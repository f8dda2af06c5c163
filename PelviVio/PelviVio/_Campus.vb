' Maps the Campus table onto a dOOdads SqlClientEntity. Typed and string-form properties read and
' write columns of the entity's current row, while loads, inserts, updates and deletes all go
' through stored procedures whose bracketed names are SchemaStoredProcedure followed by a
' proc_Campus name. Nested classes hold the column names, property names and parameter definitions
' that every other member refers to, so the five columns must stay in step across all of them.
' Where and Aggregate expose clause objects, built on first use, that append conditions to the
' entity's Query; FlushData discards both so they are rebuilt on next access.
Imports System.Data.SqlClient
Imports System.Collections.Specialized
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Abstract base holding all column-level access; as MustInherit it cannot be created directly, so
''' instances come through the concrete Campus class, which adds behaviour on top.
''' </summary>
Public MustInherit Class _Campus
    Inherits SqlClientEntity

	''' <summary>
	''' Sets both names the base entity reads, its query source and its mapping name, to the same
	''' value, Campus.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "Campus"
		Me.MappingName = "Campus"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	''' <summary>
	''' Clears the cached Where and Aggregate clause objects before the base flush, so the next
	''' access to Where or Aggregate builds new ones rather than returning clauses whose cached
	''' parameters belong to the earlier state.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Runs the load-all procedure with no parameters; the Boolean result is passed straight back
	''' from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim params As ListDictionary = Nothing
		
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_CampusLoadAll]", params, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' Loads the row whose key matches CampusId through proc_CampusLoadByPrimaryKey; being
	''' Overridable, a subclass can replace the lookup.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal CampusId As Integer) As Boolean

		Dim params As ListDictionary = New ListDictionary()
		' The dictionary is keyed by a fresh SqlParameter definition carrying the @CampusId name
		' and Int type, and maps it to the key value.
		params.Add(_Campus.Parameters.CampusId, CampusId)

		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_CampusLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

		#Region "Parameters"
		''' <summary>
		''' Each property builds a new SqlParameter on every access, so no parameter object is
		''' shared between commands; an SqlParameter can belong to only one parameter collection at
		''' a time. Sizes follow the column widths: 0 for the Int columns, and 15, 100 and 250
		''' characters for the VarChar ones.
		''' </summary>
		Protected class Parameters 
		
			Public Shared ReadOnly Property [CampusId]() As SqlParameter
				Get
					Return New SqlParameter("@CampusId", SqlDbType.Int, 0)				
				End Get
			End Property

			Public Shared ReadOnly Property [ClientId]() As SqlParameter
				Get
					Return New SqlParameter("@ClientId", SqlDbType.Int, 0)				
				End Get
			End Property

			Public Shared ReadOnly Property [Campus]() As SqlParameter
				Get
					Return New SqlParameter("@Campus", SqlDbType.VarChar, 15)				
				End Get
			End Property

			Public Shared ReadOnly Property [CampusName]() As SqlParameter
				Get
					Return New SqlParameter("@CampusName", SqlDbType.VarChar, 100)				
				End Get
			End Property

			Public Shared ReadOnly Property [Description]() As SqlParameter
				Get
					Return New SqlParameter("@Description", SqlDbType.VarChar, 250)				
				End Get
			End Property

		End Class
		#End Region	

		#Region "ColumnNames"
		''' <summary>
		''' Database column names; each constant equals the matching PropertyNames constant, so both
		''' lookup tables below map each of the five names to itself.
		''' </summary>
		Public class ColumnNames
		
			Public Const [CampusId] As String = "CampusId"
			Public Const [ClientId] As String = "ClientId"
			Public Const [Campus] As String = "Campus"
			Public Const [CampusName] As String = "CampusName"
			Public Const [Description] As String = "Description"

		#Region "ColumnNames - Property names based"
			Shared ht as Hashtable = Nothing
			''' <summary>
			''' Fills the column-to-property table once, under a lock on the type so two first
			''' callers cannot both build it, then looks the name up; an unknown or differently
			''' cased column name gives Nothing, since Hashtable string keys compare with case.
			''' </summary>
			Public Shared Function ToPropertyName(ByVal columnName As String) As String
				SyncLock GetType(ColumnNames)
				If ht Is Nothing Then
					ht = new Hashtable()
					ht(ColumnNames.[CampusId]) = PropertyNames.[CampusId]
					ht(ColumnNames.[ClientId]) = PropertyNames.[ClientId]
					ht(ColumnNames.[Campus]) = PropertyNames.[Campus]
					ht(ColumnNames.[CampusName]) = PropertyNames.[CampusName]
					ht(ColumnNames.[Description]) = PropertyNames.[Description]
				End If
				End SyncLock
				
				Return CType(ht(columnName), String)
			End Function
		#End Region	
			
		End Class
		#End Region	
		
		#Region "PropertyNames"
		Public class PropertyNames
		
			Public Const [CampusId] As String = "CampusId"
			Public Const [ClientId] As String = "ClientId"
			Public Const [Campus] As String = "Campus"
			Public Const [CampusName] As String = "CampusName"
			Public Const [Description] As String = "Description"

		#Region "PropertyNames - Column names based"
			Shared ht as Hashtable = Nothing
			''' <summary>
			''' Mirror of ToPropertyName for the reverse direction, with its own table and lock;
			''' unknown names likewise give Nothing.
			''' </summary>
			Public Shared Function ToColumnName(ByVal propertyName As String) As String
				SyncLock GetType(PropertyNames)
				If ht Is Nothing Then
					ht = new Hashtable()
					ht(PropertyNames.[CampusId]) = ColumnNames.[CampusId]
					ht(PropertyNames.[ClientId]) = ColumnNames.[ClientId]
					ht(PropertyNames.[Campus]) = ColumnNames.[Campus]
					ht(PropertyNames.[CampusName]) = ColumnNames.[CampusName]
					ht(PropertyNames.[Description]) = ColumnNames.[Description]
				End If
				End SyncLock
			
				Return CType(ht(propertyName), String)
			End Function
		#End Region	
			
		End Class
		#End Region	
		
		#Region "StringPropertyNames"
		''' <summary>
		''' Names of the s_ string-form properties below, each being the property name with an s_
		''' prefix.
		''' </summary>
		Public class StringPropertyNames
		
			Public Const [CampusId] As String = "s_CampusId"
			Public Const [ClientId] As String = "s_ClientId"
			Public Const [Campus] As String = "s_Campus"
			Public Const [CampusName] As String = "s_CampusName"
			Public Const [Description] As String = "s_Description"

		End Class
		#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed properties read and write the current row through the base getters and setters,
		''' keyed by the ColumnNames constants.
		''' </summary>
		Public Overridable Property [CampusId] As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.CampusId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.CampusId, Value)
			End Set
		End Property

		Public Overridable Property [ClientId] As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ClientId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ClientId, Value)
			End Set
		End Property

		Public Overridable Property [Campus] As String
			Get
				Return MyBase.GetString(ColumnNames.Campus)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Campus, Value)
			End Set
		End Property

		Public Overridable Property [CampusName] As String
			Get
				Return MyBase.GetString(ColumnNames.CampusName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.CampusName, Value)
			End Set
		End Property

		Public Overridable Property [Description] As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' String-form properties turn a null column into an empty string and an empty string back
		''' into null; any other text goes through the base SetIntegerAsString or SetStringAsString,
		''' and the returned value is stored through the typed property. For example, s_ClientId =
		''' "" makes ClientId null, while s_ClientId = "12" passes "12" to SetIntegerAsString and
		''' assigns its Integer result to ClientId.
		''' </summary>
		Public Overridable Property [s_CampusId] As String
			Get
				If Me.IsColumnNull(ColumnNames.CampusId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CampusId)
				End If
			End Get
			Set(ByVal Value As String)
				' Only the exact empty string means null; a string of spaces is not equal to
				' String.Empty and goes on to conversion.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.CampusId)
				Else
					Me.CampusId = MyBase.SetIntegerAsString(ColumnNames.CampusId, Value)
				End If
			End Set
		End Property

		Public Overridable Property [s_ClientId] As String
			Get
				If Me.IsColumnNull(ColumnNames.ClientId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ClientId)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.ClientId)
				Else
					Me.ClientId = MyBase.SetIntegerAsString(ColumnNames.ClientId, Value)
				End If
			End Set
		End Property

		Public Overridable Property [s_Campus] As String
			Get
				If Me.IsColumnNull(ColumnNames.Campus) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Campus)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Campus)
				Else
					Me.Campus = MyBase.SetStringAsString(ColumnNames.Campus, Value)
				End If
			End Set
		End Property

		Public Overridable Property [s_CampusName] As String
			Get
				If Me.IsColumnNull(ColumnNames.CampusName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.CampusName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.CampusName)
				Else
					Me.CampusName = MyBase.SetStringAsString(ColumnNames.CampusName, Value)
				End If
			End Set
		End Property

		Public Overridable Property [s_Description] As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property


	#End Region  	

#Region "Where Clause"
    ''' <summary>
    ''' Collects filter conditions on the owning entity's Query. The named properties hand back one
    ''' cached WhereParameter per column, so repeated use of Where.CampusId edits the same
    ''' condition; TearOff adds a new condition on every access, which is how two conditions on one
    ''' column are built.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Created on first use and then reused, so all the cached properties draw from one
        ''' tear-off.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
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
        
		Public ReadOnly Property [CampusId]() As WhereParameter
			Get
				' Every condition starts with the Equal operand and is registered with the query
				' inside this getter, before the caller can set its value.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.CampusId, Parameters.CampusId, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [ClientId]() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.ClientId, Parameters.ClientId, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [Campus]() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.Campus, Parameters.Campus, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [CampusName]() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.CampusName, Parameters.CampusName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [Description]() As WhereParameter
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
		''' Keeps the first tear-off result; later reads return the same parameter without
		''' registering another one with the query.
		''' </summary>
		Public ReadOnly Property [CampusId]() As WhereParameter 
			Get
				If _CampusId_W Is Nothing Then
					_CampusId_W = TearOff.[CampusId]
				End If
				Return _CampusId_W
			End Get
		End Property

		Public ReadOnly Property [ClientId]() As WhereParameter 
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.[ClientId]
				End If
				Return _ClientId_W
			End Get
		End Property

		Public ReadOnly Property [Campus]() As WhereParameter 
			Get
				If _Campus_W Is Nothing Then
					_Campus_W = TearOff.[Campus]
				End If
				Return _Campus_W
			End Get
		End Property

		Public ReadOnly Property [CampusName]() As WhereParameter 
			Get
				If _CampusName_W Is Nothing Then
					_CampusName_W = TearOff.[CampusName]
				End If
				Return _CampusName_W
			End Get
		End Property

		Public ReadOnly Property [Description]() As WhereParameter 
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.[Description]
				End If
				Return _Description_W
			End Get
		End Property

		Private _CampusId_W As WhereParameter = Nothing
		Private _ClientId_W As WhereParameter = Nothing
		Private _Campus_W As WhereParameter = Nothing
		Private _CampusName_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and flushes the query's where parameters together; clearing
		''' only the caches would leave old conditions in the query, and flushing only the query
		''' would let the cached properties return parameters no longer registered.
		''' </summary>
		Public Sub WhereClauseReset()

		_CampusId_W = Nothing
		_ClientId_W = Nothing
		_Campus_W = Nothing
		_CampusName_W = Nothing
		_Description_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
	End Class

    ''' <summary>
    ''' Built on first access and kept in _whereClause, which FlushData sets back to Nothing.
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
	''' Same pattern as WhereClause, but the parameters are registered as aggregate parameters and
	''' carry no operand.
	''' </summary>
	Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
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

		Public ReadOnly Property [CampusId]() As AggregateParameter
			Get
				' The local is named where as in the filter code, but it holds an
				' AggregateParameter added to the query's aggregate list.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CampusId, Parameters.CampusId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [ClientId]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ClientId, Parameters.ClientId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [Campus]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Campus, Parameters.Campus)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [CampusName]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CampusName, Parameters.CampusName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [Description]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
#End Region

		Public ReadOnly Property [CampusId]() As AggregateParameter
			Get
				If _CampusId_W Is Nothing Then
					_CampusId_W = TearOff.[CampusId]
				End If
				Return _CampusId_W
			End Get
		End Property

		Public ReadOnly Property [ClientId]() As AggregateParameter
			Get
				If _ClientId_W Is Nothing Then
					_ClientId_W = TearOff.[ClientId]
				End If
				Return _ClientId_W
			End Get
		End Property

		Public ReadOnly Property [Campus]() As AggregateParameter
			Get
				If _Campus_W Is Nothing Then
					_Campus_W = TearOff.[Campus]
				End If
				Return _Campus_W
			End Get
		End Property

		Public ReadOnly Property [CampusName]() As AggregateParameter
			Get
				If _CampusName_W Is Nothing Then
					_CampusName_W = TearOff.[CampusName]
				End If
				Return _CampusName_W
			End Get
		End Property

		Public ReadOnly Property [Description]() As AggregateParameter
			Get
				If _Description_W Is Nothing Then
					_Description_W = TearOff.[Description]
				End If
				Return _Description_W
			End Get
		End Property


		Private _CampusId_W As AggregateParameter = Nothing
		Private _ClientId_W As AggregateParameter = Nothing
		Private _Campus_W As AggregateParameter = Nothing
		Private _CampusName_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

		''' <summary>
		''' Same paired reset as WhereClauseReset, applied to the cached aggregate parameters and
		''' the query's aggregate list.
		''' </summary>
		Public Sub AggregateClauseReset()

		_CampusId_W = Nothing
		_ClientId_W = Nothing
		_Campus_W = Nothing
		_CampusName_W = Nothing
		_Description_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	End Class	

	''' <summary>
	''' Built on first access like Where, and set back to Nothing by FlushData.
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
	''' Insert sends all five column parameters from CreateParameters, then marks CampusId as output
	''' so the key produced by the procedure can come back through its SourceColumn into the row's
	''' CampusId.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand	
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CampusInsert]"
		
		CreateParameters( cmd )
		
		' The parameter is looked up by its name, @CampusId, because CreateParameters added its
		' own instance and Parameters.CampusId returns a different new object on each read.
		cmd.Parameters(Parameters.CampusId.ParameterName).Direction = ParameterDirection.Output
		 		
		Return cmd
	
	End Function
	
	''' <summary>
	''' Update sends every column, with CampusId as an ordinary input, so the procedure receives the
	''' full current row.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CampusUpdate]"
		
		CreateParameters( cmd )
		
		Return cmd  
	
	End Function
	
	''' <summary>
	''' Delete needs only the key, so it adds CampusId alone instead of calling CreateParameters.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CampusDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CampusId)
		p.SourceColumn = ColumnNames.CampusId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds each parameter to its column through SourceColumn with the Current row version, so the
	''' adapter fills values from the row being saved; adding a column needs a Parameters entry, a
	''' ColumnNames constant and a block here.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CampusId)
		p.SourceColumn = ColumnNames.CampusId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.ClientId)
		p.SourceColumn = ColumnNames.ClientId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Campus)
		p.SourceColumn = ColumnNames.Campus
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CampusName)
		p.SourceColumn = ColumnNames.CampusName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
End Namespace
