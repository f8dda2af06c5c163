' Maps the FolderPath table to an abstract dOOdads entity built on SqlClientEntity. Rows are
' loaded and saved only through stored procedures whose names start with the SchemaStoredProcedure
' prefix. Typed properties read and write the current row, and the s_ string properties turn an
' empty string into a database null. The Where and Aggregate clause objects are created on first
' use and register their parameters on the entity's Query; FlushData drops them. Insert, update
' and delete commands bind fresh SqlParameters to row columns, and the insert returns the key
' through an output parameter.
#Region "Using directives"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

#End Region

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so only a derived class can be instantiated and used as the entity.
''' </summary>
Public MustInherit Class _FolderPath
	Inherits SqlClientEntity

	Public Sub New()
		' Both names point the base class at the FolderPath table for its dynamic queries and its
		' row mapping.
		Me.QuerySource = "FolderPath"
		Me.MappingName = "FolderPath"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Drops the cached clause objects before the base flush, so the next access to Where or
	''' Aggregate builds new clauses instead of returning parameters left from an earlier query.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	

	#Region "Query Logic"		
	''' <summary>
	''' Passes Nothing as the parameter list because the load-all procedure takes no arguments. The
	''' bracketed name joins the schema prefix and the procedure name into one quoted identifier.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = nothing
		
		
    	return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_FolderPathLoadAll]", parameters, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal FolderPathId As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_FolderPath.Parameters.FolderPathId, FolderPathId)
		
		return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_FolderPathLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#End Region	
	
	#Region "Properties"
		''' <summary>
		''' Reads and writes the FolderPathId column of the current row through the base class's
		''' typed accessors.
		''' </summary>
		Public Overridable Property FolderPathId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FolderPathId)
			End Get
			Set(Byval value As Integer)
				MyBase.SetInteger(ColumnNames.FolderPathId, value)
			End Set
		End Property

		Public Overridable Property DocumentName As String
			Get
				Return MyBase.GetString(ColumnNames.DocumentName)
			End Get
			Set(Byval value As String)
				MyBase.SetString(ColumnNames.DocumentName, value)
			End Set
		End Property

		Public Overridable Property PublicPath As String
			Get
				Return MyBase.GetString(ColumnNames.PublicPath)
			End Get
			Set(Byval value As String)
				MyBase.SetString(ColumnNames.PublicPath, value)
			End Set
		End Property

		Public Overridable Property PrivatePath As String
			Get
				Return MyBase.GetString(ColumnNames.PrivatePath)
			End Get
			Set(Byval value As String)
				MyBase.SetString(ColumnNames.PrivatePath, value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties"

		''' <summary>
		''' The s_ properties use String.Empty to mean null in both directions. Setting "42" parses
		''' the text through SetIntegerAsString and stores 42 through the overridable FolderPathId
		''' setter, so any override in a derived class also runs.
		''' </summary>
		Public Overridable Property s_FolderPathId As String
			Get
				If Me.IsColumnNull(ColumnNames.FolderPathId) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FolderPathId)
				End If
			End Get
			Set(Byval value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FolderPathId)
				Else
					Me.FolderPathId = MyBase.SetIntegerAsString(ColumnNames.FolderPathId, value)
				End If
			End Set
		End Property

		''' <summary>
		''' For string columns the getter returns String.Empty both for null and for a stored empty
		''' string, and setting "" stores null rather than an empty string.
		''' </summary>
		Public Overridable Property s_DocumentName As String
			Get
				If Me.IsColumnNull(ColumnNames.DocumentName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.DocumentName)
				End If
			End Get
			Set(Byval value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.DocumentName)
				Else
					Me.DocumentName = MyBase.SetStringAsString(ColumnNames.DocumentName, value)
				End If
			End Set
		End Property

		Public Overridable Property s_PublicPath As String
			Get
				If Me.IsColumnNull(ColumnNames.PublicPath) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.PublicPath)
				End If
			End Get
			Set(Byval value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.PublicPath)
				Else
					Me.PublicPath = MyBase.SetStringAsString(ColumnNames.PublicPath, value)
				End If
			End Set
		End Property

		Public Overridable Property s_PrivatePath As String
			Get
				If Me.IsColumnNull(ColumnNames.PrivatePath) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.PrivatePath)
				End If
			End Get
			Set(Byval value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.PrivatePath)
				Else
					Me.PrivatePath = MyBase.SetStringAsString(ColumnNames.PrivatePath, value)
				End If
			End Set
		End Property


	#End Region  	

    #Region "Where Clause"
    ''' <summary>
    ''' Holds the owning entity. Each column property asks TearOff only once and caches the result,
    ''' so repeated reads of Where.DocumentName return one parameter and add only one condition.
    ''' </summary>
    Public class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

    #Region "TearOff's"
    ''' <summary>
    ''' Unlike the cached properties on WhereClause, every read here builds a new WhereParameter and
    ''' adds it to the query. Use it when one column needs more than one condition, and expect that
    ''' each read adds another one.
    ''' </summary>
    Public class TearOffWhereParameter

        Public Sub New(ByVal clause as WhereClause)
            Me._clause = clause
        End Sub
		
	
		Public ReadOnly Property FolderPathId() As WhereParameter
			Get
				' New conditions start with the Equal operand; callers change the operand or value
				' on the returned object.
				Dim where As WhereParameter = New WhereParameter(ColumnNames.FolderPathId, Parameters.FolderPathId, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property DocumentName() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.DocumentName, Parameters.DocumentName, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PublicPath() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.PublicPath, Parameters.PublicPath, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PrivatePath() As WhereParameter
			Get
				Dim where As WhereParameter = New WhereParameter(ColumnNames.PrivatePath, Parameters.PrivatePath, WhereParameter.Operand.Equal)
				Me._clause._entity.Query.AddWhereParemeter(where)
				Return where
			End Get
		End Property


		Private _clause as WhereClause
    End Class
    #End Region	

		''' <summary>
		''' Lazy cache over TearOff.FolderPathId; it stays set until WhereClauseReset clears it.
		''' </summary>
		Public ReadOnly Property FolderPathId() As WhereParameter 
			Get
				If _FolderPathId_W Is Nothing Then
					_FolderPathId_W = TearOff.FolderPathId
				End If
				Return _FolderPathId_W
			End Get
		End Property

		Public ReadOnly Property DocumentName() As WhereParameter 
			Get
				If _DocumentName_W Is Nothing Then
					_DocumentName_W = TearOff.DocumentName
				End If
				Return _DocumentName_W
			End Get
		End Property

		Public ReadOnly Property PublicPath() As WhereParameter 
			Get
				If _PublicPath_W Is Nothing Then
					_PublicPath_W = TearOff.PublicPath
				End If
				Return _PublicPath_W
			End Get
		End Property

		Public ReadOnly Property PrivatePath() As WhereParameter 
			Get
				If _PrivatePath_W Is Nothing Then
					_PrivatePath_W = TearOff.PrivatePath
				End If
				Return _PrivatePath_W
			End Get
		End Property

		Private _FolderPathId_W As WhereParameter = Nothing
		Private _DocumentName_W As WhereParameter = Nothing
		Private _PublicPath_W As WhereParameter = Nothing
		Private _PrivatePath_W As WhereParameter = Nothing

	''' <summary>
	''' Clears the caches and also flushes the query. Without the flush, the old conditions would
	''' stay in Query. Without clearing the caches, a later read would return a parameter that is no
	''' longer registered.
	''' </summary>
	Public Sub WhereClauseReset()

		_FolderPathId_W = Nothing
		_DocumentName_W = Nothing
		_PublicPath_W = Nothing
		_PrivatePath_W = Nothing
			Me._entity.Query.FlushWhereParameters()

	End Sub
	
	Private _entity As BusinessEntity
	Private _tearOff As TearOffWhereParameter
    End Class	

    ''' <summary>
    ''' Created on first access for this entity and kept until FlushData sets it back to Nothing.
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
    ''' Follows the same pattern as WhereClause, but it adds AggregateParameters, which are built
    ''' with a column and a parameter and no operand.
    ''' </summary>
    Public class AggregateClause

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
		''' <summary>
		''' Each read creates and registers a new aggregate parameter, so reading the same column
		''' twice adds two aggregates to the query.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause as AggregateClause)
				Me._clause = clause
			End Sub
		
	
		Public ReadOnly Property FolderPathId() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FolderPathId, Parameters.FolderPathId)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property DocumentName() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DocumentName, Parameters.DocumentName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PublicPath() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PublicPath, Parameters.PublicPath)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property PrivatePath() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PrivatePath, Parameters.PrivatePath)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' Caches the first TearOff result, so it is registered only once until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property FolderPathId() As AggregateParameter 
			Get
				If _FolderPathId_W Is Nothing Then
					_FolderPathId_W = TearOff.FolderPathId
				End If
				Return _FolderPathId_W
			End Get
		End Property

		Public ReadOnly Property DocumentName() As AggregateParameter 
			Get
				If _DocumentName_W Is Nothing Then
					_DocumentName_W = TearOff.DocumentName
				End If
				Return _DocumentName_W
			End Get
		End Property

		Public ReadOnly Property PublicPath() As AggregateParameter 
			Get
				If _PublicPath_W Is Nothing Then
					_PublicPath_W = TearOff.PublicPath
				End If
				Return _PublicPath_W
			End Get
		End Property

		Public ReadOnly Property PrivatePath() As AggregateParameter 
			Get
				If _PrivatePath_W Is Nothing Then
					_PrivatePath_W = TearOff.PrivatePath
				End If
				Return _PrivatePath_W
			End Get
		End Property

		Private _FolderPathId_W As AggregateParameter = Nothing
		Private _DocumentName_W As AggregateParameter = Nothing
		Private _PublicPath_W As AggregateParameter = Nothing
		Private _PrivatePath_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears both the cached parameters and the aggregates already held by the query, for the
		''' same reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FolderPathId_W = Nothing
		_DocumentName_W = Nothing
		_PublicPath_W = Nothing
		_PrivatePath_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class	

    ''' <summary>
    ''' Created on first access and kept until FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property	

	Private _aggregateClause as AggregateClause = Nothing
    #End Region	

	Protected Overrides Function GetInsertCommand() As IDbCommand
    
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_FolderPathInsert]"
    
		CreateParameters(cmd)
		' Parameters.FolderPathId creates a new object here, used only for its name,
		' "@FolderPathId", to find the parameter already in the collection.
		cmd.Parameters(Parameters.FolderPathId.ParameterName).Direction = ParameterDirection.Output
    
		Return cmd
	
	End Function
	
	''' <summary>
	''' Sends all four columns, the key included, as inputs taken from the Current version of each
	''' row.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
    	cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_FolderPathUpdate]"
		CreateParameters(cmd) 
    	
    	Return cmd
    
	End Function	
	
	''' <summary>
	''' The delete needs only the key. It is bound to the FolderPathId column with the Current row
	''' version.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_FolderPathDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.FolderPathId)
		p.SourceColumn = ColumnNames.FolderPathId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Each parameter gets its SourceColumn and the Current version, so the values are filled from
	''' each row when the command runs. This is why no values are set here.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.FolderPathId)
		p.SourceColumn = ColumnNames.FolderPathId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DocumentName)
		p.SourceColumn = ColumnNames.DocumentName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PublicPath)
		p.SourceColumn = ColumnNames.PublicPath
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PrivatePath)
		p.SourceColumn = ColumnNames.PrivatePath
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
	#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter on every read. An ADO.NET SqlParameter can belong
	''' to only one parameter collection, so this lets the insert, update, delete and load calls
	''' each add their own.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property FolderPathId As SqlParameter
			Get
				Return New SqlParameter("@FolderPathId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property DocumentName As SqlParameter
			Get
				' DocumentName is sent as NVarChar with size 50.
				Return New SqlParameter("@DocumentName", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property PublicPath As SqlParameter
			Get
				' The path parameters are VarChar with size 2147483647, which is Int32.MaxValue.
				Return New SqlParameter("@PublicPath", SqlDbType.VarChar, 2147483647)
			End Get
		End Property

		Public Shared ReadOnly Property PrivatePath As SqlParameter
			Get
				Return New SqlParameter("@PrivatePath", SqlDbType.VarChar, 2147483647)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Database column names as constants, plus a lookup from column name to property name.
	''' </summary>
	Public class ColumnNames
		
		Public Const FolderPathId As String = "FolderPathId"
		Public Const DocumentName As String = "DocumentName"
		Public Const PublicPath As String = "PublicPath"
		Public Const PrivatePath As String = "PrivatePath"

		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock on the type object makes only one thread build the table. The lookup on the
			' return line runs after the table is complete, outside the lock.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(FolderPathId) = _FolderPath.PropertyNames.FolderPathId
				ht(DocumentName) = _FolderPath.PropertyNames.DocumentName
				ht(PublicPath) = _FolderPath.PropertyNames.PublicPath
				ht(PrivatePath) = _FolderPath.PropertyNames.PrivatePath

			End If
			End SyncLock
			
			' A name not in the table makes the Hashtable return Nothing, so the function returns
			' Nothing rather than throwing.
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht  As Hashtable = Nothing		 
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Reverse lookup from property name to column name. Both sets of names are the same here, so
	''' "PublicPath" maps to "PublicPath".
	''' </summary>
	Public class PropertyNames
		
		Public Const FolderPathId As String = "FolderPathId"
		Public Const DocumentName As String = "DocumentName"
		Public Const PublicPath As String = "PublicPath"
		Public Const PrivatePath As String = "PrivatePath"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Guarded the same way as ToPropertyName, but with its own lock object and its own
			' table.
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(FolderPathId) = _FolderPath.ColumnNames.FolderPathId
				ht(DocumentName) = _FolderPath.ColumnNames.DocumentName
				ht(PublicPath) = _FolderPath.ColumnNames.PublicPath
				ht(PrivatePath) = _FolderPath.ColumnNames.PrivatePath

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht  As Hashtable = Nothing		 
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, such as "s_PrivatePath" for PrivatePath, for code that
	''' refers to those properties by name.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const FolderPathId As String = "s_FolderPathId"
		Public Const DocumentName As String = "s_DocumentName"
		Public Const PublicPath As String = "s_PublicPath"
		Public Const PrivatePath As String = "s_PrivatePath"

	End Class
	#End Region		
	
End Class
End Namespace
