' Maps the ImportProductMap table's six columns onto a dOOdads SqlClientEntity, and stays abstract
' so a concrete subclass can build on it. Rows are read through stored procedures in LoadAll and
' LoadByPrimaryKey. They are exposed as typed and string-valued properties keyed by column name.
' They are written back by the overridden insert, update and delete command factories, whose
' SqlParameters are bound to DataRow columns through SourceColumn. Filters and aggregates are
' built through the Where and Aggregate clause objects, which register parameters on the entity's
' Query, and FlushData discards both clause objects so later access starts with empty caches.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region


Public MustInherit Class _ImportProductMap
    Inherits SqlClientEntity

    ''' <summary>
    ''' Both names are set to the same value, so dynamic queries and row mapping work against the
    ''' same ImportProductMap source.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "ImportProductMap"
        Me.MappingName = "ImportProductMap"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds one cached WhereParameter per column, so repeated use of, for example, Where.MapCode
    ''' within one query refers to the same filter term instead of adding a second one; TearOff is
    ''' the route for adding extra terms on a column.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' The entity is kept so that every parameter built through this clause is registered on
        ''' that entity's Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first access and then reused; it holds no state besides its owning clause, so
        ''' reusing it does not change which parameters get added.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' Unlike the cached properties of WhereClause, each property here builds and registers a
        ''' new WhereParameter on every read, which allows several conditions on one column; reading
        ''' TearOff.UserId twice adds two UserId terms to the query.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
        
	
            Public ReadOnly Property ImportProductMapId() As WhereParameter
                Get
                    ' The operand starts as Equal; the column name ties the term to the table
                    ' column, and the SqlParameter from Parameters supplies its name, type and
                    ' size.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ImportProductMapId, Parameters.ImportProductMapId, WhereParameter.Operand.Equal)
                    ' Registration happens inside the getter, so merely reading this property
                    ' changes the pending query.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property MapCode() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.MapCode, Parameters.MapCode, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DbFieldName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.DbFieldName, Parameters.DbFieldName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property UserFieldName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.UserFieldName, Parameters.UserFieldName, WhereParameter.Operand.Equal)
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

            Public ReadOnly Property MapFilePath() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.MapFilePath, Parameters.MapFilePath, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Back-reference used to reach the clause's entity and its Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class

        ''' <summary>
        ''' The first read creates and registers the parameter through TearOff; later reads return
        ''' the cached object without adding another, so each column yields at most one term here
        ''' until WhereClauseReset.
        ''' </summary>
        Public ReadOnly Property ImportProductMapId() As WhereParameter 
            Get
                If _ImportProductMapId_W Is Nothing Then
                    _ImportProductMapId_W = TearOff.ImportProductMapId
                End If
                Return _ImportProductMapId_W
            End Get
        End Property

        Public ReadOnly Property MapCode() As WhereParameter 
            Get
                If _MapCode_W Is Nothing Then
                    _MapCode_W = TearOff.MapCode
                End If
                Return _MapCode_W
            End Get
        End Property

        Public ReadOnly Property DbFieldName() As WhereParameter 
            Get
                If _DbFieldName_W Is Nothing Then
                    _DbFieldName_W = TearOff.DbFieldName
                End If
                Return _DbFieldName_W
            End Get
        End Property

        Public ReadOnly Property UserFieldName() As WhereParameter 
            Get
                If _UserFieldName_W Is Nothing Then
                    _UserFieldName_W = TearOff.UserFieldName
                End If
                Return _UserFieldName_W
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

        Public ReadOnly Property MapFilePath() As WhereParameter 
            Get
                If _MapFilePath_W Is Nothing Then
                    _MapFilePath_W = TearOff.MapFilePath
                End If
                Return _MapFilePath_W
            End Get
        End Property

        ''' <summary>
        ''' Nothing marks a column that has no cached term yet; the property getters rely on this to
        ''' decide when to register.
        ''' </summary>
        Private _ImportProductMapId_W As WhereParameter = Nothing
        Private _MapCode_W As WhereParameter = Nothing
        Private _DbFieldName_W As WhereParameter = Nothing
        Private _UserFieldName_W As WhereParameter = Nothing
        Private _UserId_W As WhereParameter = Nothing
        Private _MapFilePath_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears the caches and the Query's where parameters together; clearing only one side
        ''' would leave cached objects that are no longer in the query, or query terms that no
        ''' property returns.
        ''' </summary>
        Public Sub WhereClauseReset()

        _ImportProductMapId_W = Nothing
        _MapCode_W = Nothing
        _DbFieldName_W = Nothing
        _UserFieldName_W = Nothing
        _UserId_W = Nothing
        _MapFilePath_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        Private _entity As BusinessEntity
    End Class

    ''' <summary>
    ''' Mirrors WhereClause for aggregates: one cached AggregateParameter per column plus a TearOff
    ''' that builds and registers a new one on every read.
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

        Private _tearOff As TearOffAggregateParameter

        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
        
	
            Public ReadOnly Property ImportProductMapId() As AggregateParameter
                Get
                    ' No operand is given, unlike the where terms; the parameter is added to the
                    ' Query as soon as it is built.
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ImportProductMapId, Parameters.ImportProductMapId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property MapCode() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MapCode, Parameters.MapCode)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DbFieldName() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DbFieldName, Parameters.DbFieldName)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property UserFieldName() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserFieldName, Parameters.UserFieldName)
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

            Public ReadOnly Property MapFilePath() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MapFilePath, Parameters.MapFilePath)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property


            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' Same caching as the where side: the first read registers the aggregate, and later reads
        ''' return that object until AggregateClauseReset.
        ''' </summary>
        Public ReadOnly Property ImportProductMapId() As AggregateParameter 
            Get
                If _ImportProductMapId_W Is Nothing Then
                    _ImportProductMapId_W = TearOff.ImportProductMapId
                End If
                Return _ImportProductMapId_W
            End Get
        End Property

        Public ReadOnly Property MapCode() As AggregateParameter 
            Get
                If _MapCode_W Is Nothing Then
                    _MapCode_W = TearOff.MapCode
                End If
                Return _MapCode_W
            End Get
        End Property

        Public ReadOnly Property DbFieldName() As AggregateParameter 
            Get
                If _DbFieldName_W Is Nothing Then
                    _DbFieldName_W = TearOff.DbFieldName
                End If
                Return _DbFieldName_W
            End Get
        End Property

        Public ReadOnly Property UserFieldName() As AggregateParameter 
            Get
                If _UserFieldName_W Is Nothing Then
                    _UserFieldName_W = TearOff.UserFieldName
                End If
                Return _UserFieldName_W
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

        Public ReadOnly Property MapFilePath() As AggregateParameter 
            Get
                If _MapFilePath_W Is Nothing Then
                    _MapFilePath_W = TearOff.MapFilePath
                End If
                Return _MapFilePath_W
            End Get
        End Property

        Private _ImportProductMapId_W As AggregateParameter = Nothing
        Private _MapCode_W As AggregateParameter = Nothing
        Private _DbFieldName_W As AggregateParameter = Nothing
        Private _UserFieldName_W As AggregateParameter = Nothing
        Private _UserId_W As AggregateParameter = Nothing
        Private _MapFilePath_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Nulls the caches and flushes the Query's aggregate list in one step, so the properties
        ''' and the query stay in agreement.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _ImportProductMapId_W = Nothing
        _MapCode_W = Nothing
        _DbFieldName_W = Nothing
        _UserFieldName_W = Nothing
        _UserId_W = Nothing
        _MapFilePath_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        Private _entity As BusinessEntity
    End Class

#End Region	

    ''' <summary>
    ''' Created lazily by Where and set back to Nothing by FlushData.
    ''' </summary>
    Private _whereClause as WhereClause = Nothing
    ''' <summary>
    ''' The clause is constructed with Me, so every term it adds lands on this entity's Query.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause is Nothing Then
                _whereClause = new WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property	

    ''' <summary>
    ''' Created lazily by Aggregate and set back to Nothing by FlushData.
    ''' </summary>
    Private _aggregateClause as AggregateClause = Nothing
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause is Nothing Then
                _aggregateClause = new AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property	


    ''' <summary>
    ''' Only defers to the base implementation; subclasses can override it further.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()

    End Sub
	
	''' <summary>
	''' Dropping both clause objects means the next Where or Aggregate read builds a new clause with
	''' empty caches, so parameter objects cached for earlier data are not handed out again.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		

    ''' <summary>
    ''' Loads every row through a stored procedure and returns the Boolean result of LoadFromSql.
    ''' </summary>
    Public Function LoadAll() As Boolean
	
        ' The procedure takes no arguments, so no parameter list is passed.
        Dim parms As ListDictionary = Nothing

    	
        ' The schema prefix is placed inside the square brackets, ahead of the procedure name.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ImportProductMapLoadAll]", parms, CommandType.StoredProcedure)

    End Function

    ' Load by Primary Key
  	
    Public Overridable Function LoadByPrimaryKey(
	    ByVal ImportProductMapId As Integer) As Boolean

        ' The single entry uses the SqlParameter describing @ImportProductMapId as its key and the
        ' requested id as its value.
        Dim parms As ListDictionary = New ListDictionary()
        parms.Add(_ImportProductMap.Parameters.ImportProductMapId, ImportProductMapId)

        ' Uses the same bracketed naming as LoadAll and returns LoadFromSql's Boolean result.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ImportProductMapLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

    End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every read; an ADO.NET SqlParameter can belong
	''' to only one parameter collection at a time, so each command built below gets its own
	''' instances.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ImportProductMapId As SqlParameter
			Get
				' Size is 0 for the fixed-length Int type; only the Char and VarChar parameters
				' carry a length.
				Return New SqlParameter("@ImportProductMapId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MapCode As SqlParameter
			Get
				' Fixed-width Char of length 3.
				Return New SqlParameter("@MapCode", SqlDbType.Char, 3)
			End Get
		End Property
		
		Public Shared ReadOnly Property DbFieldName As SqlParameter
			Get
				' VarChar with a maximum length of 250, the same as UserFieldName.
				Return New SqlParameter("@DbFieldName", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserFieldName As SqlParameter
			Get
				Return New SqlParameter("@UserFieldName", SqlDbType.VarChar, 250)
			End Get
		End Property
		
		Public Shared ReadOnly Property UserId As SqlParameter
			Get
				Return New SqlParameter("@UserId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MapFilePath As SqlParameter
			Get
				' VarChar with a maximum length of 5000, much larger than the 250 allowed for the
				' two field-name parameters.
				Return New SqlParameter("@MapFilePath", SqlDbType.VarChar, 5000)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Column-name constants used as keys by the typed properties, as SourceColumn values on the
	''' commands and when building where and aggregate terms.
	''' </summary>
	Public class ColumnNames
		
        Public Const ImportProductMapId As String = "ImportProductMapId"
        Public Const MapCode As String = "MapCode"
        Public Const DbFieldName As String = "DbFieldName"
        Public Const UserFieldName As String = "UserFieldName"
        Public Const UserId As String = "UserId"
        Public Const MapFilePath As String = "MapFilePath"
		
		''' <summary>
		''' Built on the first ToPropertyName call and then shared by all instances.
		''' </summary>
		Shared Private ht As Hashtable = Nothing

        ''' <summary>
        ''' Every column name here equals its property name, so a known name comes back unchanged,
        ''' for example "UserId" gives "UserId"; an unknown name gives Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            If ht Is Nothing  Then
        	
                ht = new Hashtable
				
                ht(ImportProductMapId) = _ImportProductMap.PropertyNames.ImportProductMapId
                ht(MapCode) = _ImportProductMap.PropertyNames.MapCode
                ht(DbFieldName) = _ImportProductMap.PropertyNames.DbFieldName
                ht(UserFieldName) = _ImportProductMap.PropertyNames.UserFieldName
                ht(UserId) = _ImportProductMap.PropertyNames.UserId
                ht(MapFilePath) = _ImportProductMap.PropertyNames.MapFilePath

			End If
			
            ' A missing key makes the Hashtable indexer return Nothing, and CType of Nothing to
            ' String stays Nothing, so an unknown name does not throw.
            Return CType(ht(columnName), String)

        End Function

	End Class
	#End Region  	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property-name constants, with a lookup that maps each one back to its column name.
	''' </summary>
	Public class PropertyNames
		
		Public Const ImportProductMapId As String = "ImportProductMapId"
		Public Const MapCode As String = "MapCode"
		Public Const DbFieldName As String = "DbFieldName"
		Public Const UserFieldName As String = "UserFieldName"
		Public Const UserId As String = "UserId"
		Public Const MapFilePath As String = "MapFilePath"
		
		''' <summary>
		''' Separate from the ColumnNames table and also filled on first use.
		''' </summary>
		Shared Private ht As Hashtable = Nothing

        ''' <summary>
        ''' Inverse of ColumnNames.ToPropertyName, built the same way; an unknown property name
        ''' yields Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            If ht Is Nothing  Then
        	
                ht = new Hashtable
				
                ht(ImportProductMapId) = _ImportProductMap.ColumnNames.ImportProductMapId
                ht(MapCode) = _ImportProductMap.ColumnNames.MapCode
                ht(DbFieldName) = _ImportProductMap.ColumnNames.DbFieldName
                ht(UserFieldName) = _ImportProductMap.ColumnNames.UserFieldName
                ht(UserId) = _ImportProductMap.ColumnNames.UserId
                ht(MapFilePath) = _ImportProductMap.ColumnNames.MapFilePath

			End If
			
            Return CType(ht(propertyName), String)

        End Function

	End Class
	#End Region  	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ properties below, which expose each column as text.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ImportProductMapId As String = "s_ImportProductMapId"
		Public Const MapCode As String = "s_MapCode"
		Public Const DbFieldName As String = "s_DbFieldName"
		Public Const UserFieldName As String = "s_UserFieldName"
		Public Const UserId As String = "s_UserId"
		Public Const MapFilePath As String = "s_MapFilePath"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes go to the current row's column by name through the base accessors.
		''' </summary>
		Public Overridable Property ImportProductMapId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ImportProductMapId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ImportProductMapId, Value)
			End Set
		End Property

		Public Overridable Property MapCode As String
			Get
				Return MyBase.GetString(ColumnNames.MapCode)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.MapCode, Value)
			End Set
		End Property

		Public Overridable Property DbFieldName As String
			Get
				Return MyBase.GetString(ColumnNames.DbFieldName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.DbFieldName, Value)
			End Set
		End Property

		Public Overridable Property UserFieldName As String
			Get
				Return MyBase.GetString(ColumnNames.UserFieldName)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.UserFieldName, Value)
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

		Public Overridable Property MapFilePath As String
			Get
				Return MyBase.GetString(ColumnNames.MapFilePath)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.MapFilePath, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Text view of the id column: a null column reads as an empty string, otherwise the base
		''' returns the integer as text.
		''' </summary>
		Public Overridable Property s_ImportProductMapId As String
			Get
				If Me.IsColumnNull(ColumnNames.ImportProductMapId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.ImportProductMapId)
				End If
			End Get
			Set(ByVal Value As String)
				' VB string equality treats Nothing as equal to String.Empty, so assigning either
				' Nothing or "" stores a database null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.ImportProductMapId)
				Else
					' Otherwise the base converts the text, and the result is written through the
					' typed ImportProductMapId property, which stores it in the column.
					Me.ImportProductMapId = MyBase.SetIntegerAsString(ColumnNames.ImportProductMapId, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same pattern as s_ImportProductMapId, with string conversion: null reads as empty, and
		''' empty or Nothing writes null.
		''' </summary>
		Public Overridable Property s_MapCode As String
			Get
				If Me.IsColumnNull(ColumnNames.MapCode) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MapCode)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MapCode)
				Else
					' The converted value is written through the typed MapCode property.
					Me.MapCode = MyBase.SetStringAsString(ColumnNames.MapCode, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Null reads as empty text; an empty or Nothing assignment stores null.
		''' </summary>
		Public Overridable Property s_DbFieldName As String
			Get
				If Me.IsColumnNull(ColumnNames.DbFieldName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.DbFieldName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DbFieldName)
				Else
					Me.DbFieldName = MyBase.SetStringAsString(ColumnNames.DbFieldName, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Null reads as empty text; an empty or Nothing assignment stores null.
		''' </summary>
		Public Overridable Property s_UserFieldName As String
			Get
				If Me.IsColumnNull(ColumnNames.UserFieldName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.UserFieldName)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.UserFieldName)
				Else
					Me.UserFieldName = MyBase.SetStringAsString(ColumnNames.UserFieldName, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Integer column in text form: null reads as empty, empty or Nothing writes null, and
		''' other text is converted by the base before being stored through UserId.
		''' </summary>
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
		''' Same null and empty handling as the other string columns, for the file path value.
		''' </summary>
		Public Overridable Property s_MapFilePath As String
			Get
				If Me.IsColumnNull(ColumnNames.MapFilePath) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.MapFilePath)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.MapFilePath)
				Else
					Me.MapFilePath = MyBase.SetStringAsString(ColumnNames.MapFilePath, Value)
				End If
			End Set
		End Property


	#End Region  	

	
	#Region "Command Implementation"
		
	    ''' <summary>
	    ''' Insert command: CreateParameters binds all six columns to the row's values, and the id
	    ''' is then switched to an output parameter.
	    ''' </summary>
	    Protected Overrides Function GetInsertCommand() As IDbCommand
	
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        	cmd.CommandType = CommandType.StoredProcedure
        	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ImportProductMapInsert]"
		
            CreateParameters(cmd)
			
			' Parameters.ImportProductMapId builds a new parameter only to read its name,
			' "@ImportProductMapId", which locates the instance already in the collection; as
			' Output with SourceColumn set, the value the procedure returns for it can flow back
			' into the row's id column.
			cmd.Parameters(Parameters.ImportProductMapId.ParameterName).Direction = ParameterDirection.Output
			
            Return cmd

	    End Function

	    ''' <summary>
	    ''' Update sends all six columns as input parameters, the id included, each taken from the
	    ''' row being saved.
	    ''' </summary>
	    Protected Overrides Function GetUpdateCommand() As IDbCommand
	
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ImportProductMapUpdate]"
		
            CreateParameters(cmd)
			
            Return cmd

	    End Function	
	
	    ''' <summary>
	    ''' Delete binds only the id parameter instead of calling CreateParameters, so no other
	    ''' column values are sent.
	    ''' </summary>
	    Protected Overrides Function GetDeleteCommand() As IDbCommand

            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		
        	cmd.CommandType = CommandType.StoredProcedure
        	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ImportProductMapDelete]"
					
            Dim p As SqlClient.SqlParameter
        	p = cmd.Parameters.Add(Parameters.ImportProductMapId)
        	p.SourceColumn = ColumnNames.ImportProductMapId
        	' Current version reads the row's present id value.
        	p.SourceVersion = DataRowVersion.Current

	        Return cmd
	
	    End Function
	
	    ''' <summary>
	    ''' Used by insert and update: it adds one parameter per column, binds each to the matching
	    ''' DataRow column through SourceColumn, and reads the Current version, so the command takes
	    ''' its values from whichever row is being saved.
	    ''' </summary>
	    Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)
	
            Dim p As SqlClient.SqlParameter
            p = cmd.Parameters.Add(Parameters.ImportProductMapId)
            p.SourceColumn = ColumnNames.ImportProductMapId
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.MapCode)
            p.SourceColumn = ColumnNames.MapCode
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.DbFieldName)
            p.SourceColumn = ColumnNames.DbFieldName
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.UserFieldName)
            p.SourceColumn = ColumnNames.UserFieldName
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.UserId)
            p.SourceColumn = ColumnNames.UserId
            p.SourceVersion = DataRowVersion.Current

            p = cmd.Parameters.Add(Parameters.MapFilePath)
            p.SourceColumn = ColumnNames.MapFilePath
            ' After this, the command holds parameters in the same order as the columns in
            ' ColumnNames; GetInsertCommand looks the id up by name, not by position.
            p.SourceVersion = DataRowVersion.Current

	    End Sub	

    #End Region	
	
End Class
