' Maps the RoomName table onto an entity built on the dOOdads SqlClientEntity base. Typed
' properties and s_ text properties read and write the four columns of the current row. The loads
' and commands defined here all call stored procedures whose names start with
' SchemaStoredProcedure. The column name strings serve as row keys and as SourceColumn bindings,
' so ColumnNames, Parameters and CreateParameters must stay in step. Where and Aggregate lazily
' build clause objects that register filter or aggregate parameters on the entity's Query.
' FlushData drops those clause objects, and the Reset methods clear their cached parameters.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so it is used through a derived class. It supplies the table-specific
''' names, parameters and commands, and relies on the base class it calls through MyBase for row
''' access and LoadFromSql.
''' </summary>
Public MustInherit Class _RoomName
    Inherits SqlClientEntity

	Public Sub New()
		' Both names get the same table string. Renaming the table means changing both, along with
		' the procedure names used below.
		Me.QuerySource = "RoomName"
		Me.MappingName = "RoomName"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality filters on the entity's Query. Each column property caches the first
    ''' parameter it gets from TearOff, so reading Where.RoomName twice registers one condition and
    ''' returns the same object both times. Reading through TearOff registers a new parameter every
    ''' time, which is how two conditions on one column are added.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first read and reused afterwards. It holds only a back reference to this
        ''' clause, and its properties use that reference to reach the entity's Query.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        ''' <summary>
        ''' After WhereClauseReset sets the field back to Nothing, the next read goes through
        ''' TearOff again and registers a fresh condition.
        ''' </summary>
        Public ReadOnly Property RoomNameId() As WhereParameter
            Get
                If _RoomNameId_W Is Nothing Then
                    _RoomNameId_W = TearOff.RoomNameId
                End If
                Return _RoomNameId_W
            End Get
        End Property

        Public ReadOnly Property RoomName() As WhereParameter
            Get
                If _RoomName_W Is Nothing Then
                    _RoomName_W = TearOff.RoomName
                End If
                Return _RoomName_W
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

        Public ReadOnly Property CampusId() As WhereParameter
            Get
                If _CampusId_W Is Nothing Then
                    _CampusId_W = TearOff.CampusId
                End If
                Return _CampusId_W
            End Get
        End Property

        ''' <summary>
        ''' A field that is Nothing means no parameter has been handed out for that column since the
        ''' clause was created or last reset.
        ''' </summary>
        Private _RoomNameId_W As WhereParameter = Nothing
        Private _RoomName_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing
        Private _CampusId_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clearing the fields makes the next column read register a new parameter rather than
        ''' return one from before the reset. The Query's where list is flushed in the same call so
        ''' that the cache and the Query start over together.
        ''' </summary>
        Public Sub WhereClauseReset()

            _RoomNameId_W = Nothing
            _RoomName_W = Nothing
            _Description_W = Nothing
            _CampusId_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter

        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property RoomNameId() As WhereParameter
            Get
                ' Each read creates a new parameter with Operand.Equal and adds it to the Query
                ' before returning it. Callers then set the value, or change the operand, on the
                ' returned object. Parameters.RoomNameId also yields a new SqlParameter here,
                ' never a shared one.
                Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomNameId, Parameters.RoomNameId, WhereParameter.Operand.Equal)
                Me._clause._entity.Query.AddWhereParemeter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property RoomName() As WhereParameter
            Get
                Dim where As WhereParameter = New WhereParameter(ColumnNames.RoomName, Parameters.RoomName, WhereParameter.Operand.Equal)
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

        Public ReadOnly Property CampusId() As WhereParameter
            Get
                Dim where As WhereParameter = New WhereParameter(ColumnNames.CampusId, Parameters.CampusId, WhereParameter.Operand.Equal)
                Me._clause._entity.Query.AddWhereParemeter(where)
                Return where
            End Get
        End Property


            Private _clause as WhereClause
        End Class

    End Class

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Follows the same caching pattern as WhereClause, but registers AggregateParameter objects
    ''' through AddAggregateParameter. Each parameter is built from just a column name and a
    ''' SqlParameter, with no operand.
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

        ''' <summary>
        ''' Cached the same way as the where properties: reading it twice adds one aggregate
        ''' parameter, not two.
        ''' </summary>
        Public ReadOnly Property RoomNameId() As AggregateParameter
            Get
                If _RoomNameId_W Is Nothing Then
                    _RoomNameId_W = TearOff.RoomNameId
                End If
                Return _RoomNameId_W
            End Get
        End Property

        Public ReadOnly Property RoomName() As AggregateParameter
            Get
                If _RoomName_W Is Nothing Then
                    _RoomName_W = TearOff.RoomName
                End If
                Return _RoomName_W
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

        Public ReadOnly Property CampusId() As AggregateParameter
            Get
                If _CampusId_W Is Nothing Then
                    _CampusId_W = TearOff.CampusId
                End If
                Return _CampusId_W
            End Get
        End Property

        Private _RoomNameId_W As AggregateParameter = Nothing
        Private _RoomName_W As AggregateParameter = Nothing
        Private _Description_W As AggregateParameter = Nothing
        Private _CampusId_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Works like WhereClauseReset for aggregates. It clears the four cached fields and the
        ''' Query's aggregate list together.
        ''' </summary>
        Public Sub AggregateClauseReset()

            _RoomNameId_W = Nothing
            _RoomName_W = Nothing
            _Description_W = Nothing
            _CampusId_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter

        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        ''' <summary>
        ''' Every read adds another aggregate parameter for this column to the Query, regardless of
        ''' the cache held by the clause.
        ''' </summary>
        Public ReadOnly Property RoomNameId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomNameId, Parameters.RoomNameId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property RoomName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.RoomName, Parameters.RoomName)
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

        Public ReadOnly Property CampusId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CampusId, Parameters.CampusId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            Private _clause as AggregateClause
        End Class

    End Class

#End Region	

    ''' <summary>
    ''' Sets no defaults on the new row. RoomNameId is left for the insert procedure to return
    ''' through its output parameter.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
        
    End Sub

	''' <summary>
	''' Drops both clause objects before the base flush. The next Where or Aggregate read then
	''' builds a new clause with empty caches, instead of returning parameters created before the
	''' flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	

		
	''' <summary>
	''' Passes Nothing as the parameter list, because the load-all procedure gets no arguments. The
	''' procedure text is the schema prefix followed by the fixed name, wrapped in one pair of
	''' square brackets. The Boolean comes straight from LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		
    	
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_RoomNameLoadAll]", parameters, CommandType.StoredProcedure)
    	
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal RoomNameId As Int32) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_RoomName.Parameters.RoomNameId, RoomNameId)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_RoomNameLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter on each read, so each command and each where
	''' parameter gets its own instance. This matters because a SqlParameter cannot belong to two
	''' parameter collections at once. Sizes follow the column types: 0 for Int, 50 for the NVarChar
	''' room name and 100 for the VarChar description.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property RoomNameId As SqlParameter
			Get
				Return New SqlParameter("@RoomNameId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property RoomName As SqlParameter
			Get
				Return New SqlParameter("@RoomName", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.VarChar, 100)
			End Get
		End Property
		
		Public Shared ReadOnly Property CampusId As SqlParameter
			Get
				Return New SqlParameter("@CampusId", SqlDbType.Int, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Each constant is the data column name used for row access and SourceColumn bindings. Each
	''' equals its PropertyNames counterpart, so the lookup tables below map every name to itself.
	''' </summary>
	Public class ColumnNames
		
		Public Const RoomNameId As String = "RoomNameId"
		Public Const RoomName As String = "RoomName"
		Public Const Description As String = "Description"
		Public Const CampusId As String = "CampusId"

		''' <summary>
		''' Builds the shared table on the first call while holding a lock on the ColumnNames type,
		''' so only one caller fills it. The lookup runs after the lock is released. A name not in
		''' the table gives Nothing, because a Hashtable indexer returns Nothing for a missing key.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(RoomNameId) = _RoomName.PropertyNames.RoomNameId
				ht(RoomName) = _RoomName.PropertyNames.RoomName
				ht(Description) = _RoomName.PropertyNames.Description
				ht(CampusId) = _RoomName.PropertyNames.CampusId

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const RoomNameId As String = "RoomNameId"
		Public Const RoomName As String = "RoomName"
		Public Const Description As String = "Description"
		Public Const CampusId As String = "CampusId"

		''' <summary>
		''' Reverse lookup of ColumnNames.ToPropertyName. It keeps its own table and locks on the
		''' PropertyNames type instead.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
					
				ht = new Hashtable
				
				ht(RoomNameId) = _RoomName.ColumnNames.RoomNameId
				ht(RoomName) = _RoomName.ColumnNames.RoomName
				ht(Description) = _RoomName.ColumnNames.Description
				ht(CampusId) = _RoomName.ColumnNames.CampusId

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' These are the names of the s_ properties below, which expose each column as text and use an
	''' empty string to stand for null.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const RoomNameId As String = "s_RoomNameId"
		Public Const RoomName As String = "s_RoomName"
		Public Const Description As String = "s_Description"
		Public Const CampusId As String = "s_CampusId"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed accessors pass the column name to the base GetInteger and SetInteger calls, and
		''' leave null handling to the base. Callers who must tell a null apart from a value should
		''' use s_RoomNameId or IsColumnNull.
		''' </summary>
		Public Overridable Property RoomNameId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.RoomNameId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.RoomNameId, Value)
			End Set
		End Property

		Public Overridable Property RoomName As String
			Get
				Return MyBase.GetString(ColumnNames.RoomName)
			End Get
			Set
				MyBase.SetString(ColumnNames.RoomName, Value)
			End Set
		End Property

		Public Overridable Property Description As String
			Get
				Return MyBase.GetString(ColumnNames.Description)
			End Get
			Set
				MyBase.SetString(ColumnNames.Description, Value)
			End Set
		End Property

		Public Overridable Property CampusId As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.CampusId)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.CampusId, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null column reads back as String.Empty, and assigning String.Empty writes null. In VB
		''' a Nothing string compares equal to String.Empty, so assigning Nothing also clears the
		''' column. Any other text goes through SetIntegerAsString, and the result is assigned to
		''' RoomNameId.
		''' </summary>
		Public Overridable Property s_RoomNameId As String
			Get
				If Me.IsColumnNull(ColumnNames.RoomNameId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.RoomNameId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.RoomNameId)
				Else
					Me.RoomNameId = MyBase.SetIntegerAsString(ColumnNames.RoomNameId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Because empty text means null here, this property can never store an empty room name;
		''' RoomName's setter can.
		''' </summary>
		Public Overridable Property s_RoomName As String
			Get
				If Me.IsColumnNull(ColumnNames.RoomName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.RoomName)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.RoomName)
				Else
					Me.RoomName = MyBase.SetStringAsString(ColumnNames.RoomName, Value)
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
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_CampusId As String
			Get
				If Me.IsColumnNull(ColumnNames.CampusId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.CampusId)
				End If
			End Get
			Set
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.CampusId)
				Else
					Me.CampusId = MyBase.SetIntegerAsString(ColumnNames.CampusId, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
    
    ''' <summary>
    ''' Created on first read and kept until FlushData clears it. Filters added through it stay on
    ''' the entity's Query across reads.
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
	''' Built lazily like Where, and likewise discarded by FlushData.
	''' </summary>
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = new AggregateClause(Me)
			End If
			return _aggregateClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing	
	#End Region	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNameInsert]" 
		
		CreateParameters(cmd)

		cmd.Parameters(Parameters.RoomNameId.ParameterName).Direction = ParameterDirection.Output
		
		Return cmd

	End Function
	
	''' <summary>
	''' Sends every column, the key included, as input taken from the row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNameUpdate]" 
		
		CreateParameters(cmd)

		
		Return cmd
	
	End Function	
	
	''' <summary>
	''' Binds only the key, since the delete procedure gets no other column.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_RoomNameDelete]" 
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.RoomNameId)
		p.SourceColumn = ColumnNames.RoomNameId
		p.SourceVersion = DataRowVersion.Current
		

		Return cmd

	End Function	
	
	''' <summary>
	''' Adds the four parameters in column order. Each one is bound by SourceColumn to its column
	''' and reads the Current row version, so the insert and update procedures receive the values of
	''' the row being saved. Adding a column means adding a Parameters property, a ColumnNames
	''' constant and a block here.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.RoomNameId)
		p.SourceColumn = ColumnNames.RoomNameId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.RoomName)
		p.SourceColumn = ColumnNames.RoomName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.CampusId)
		p.SourceColumn = ColumnNames.CampusId
		p.SourceVersion = DataRowVersion.Current

	
	End Sub	

End Class
End Namespace
