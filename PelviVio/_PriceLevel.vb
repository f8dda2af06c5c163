' Maps the PriceLevel table onto a dOOdads SqlClientEntity, which exposes three columns
' (PriceLevelRate, Name, Description) as typed properties and as string-form properties. Loading
' runs stored procedures whose names are built from SchemaStoredProcedure. Insert, update and
' delete are SqlCommands whose parameters pull values from row columns by SourceColumn. Where and
' Aggregate return lazily built clause objects; each clause caches one parameter per column and
' registers it on the entity's Query the first time it is read. FlushData discards both clause
' objects. The nested name classes hold the constants that the rest of the class looks up.
Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

''' <summary>
''' _PriceLevel 
''' Please inherit from this class instead of modifying it.
''' </summary>
Public MustInherit Class _PriceLevel
	Inherits SqlClientEntity

	''' <summary>
	''' Sets QuerySource and MappingName to the same PriceLevel name, so every subclass that calls
	''' this constructor starts with that pairing.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "PriceLevel"
		Me.MappingName = "PriceLevel"
	End Sub
		
#Region "Where Clause"
    ''' <summary>
    ''' Reading one of its column properties for the first time adds an equality condition to the
    ''' entity's Query. Later reads return that same cached parameter and add nothing more.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		''' <summary>
		''' Each read of a property here builds a new WhereParameter and registers it. Reading
		''' TearOff.Name twice therefore adds two separate conditions on Name, which the cached
		''' properties of WhereClause cannot do.
		''' </summary>
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property PriceLevelRate() As WhereParameter
				Get
					' Parameters.PriceLevelRate returns a new SqlParameter on every call, so this
					' condition gets its own parameter object. Equal is only the starting operand.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.PriceLevelRate, Parameters.PriceLevelRate, WhereParameter.Operand.Equal)
					' The condition is registered here, when it is created, before the caller has
					' set a value on it or changed its operand.
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

	
			Public ReadOnly Property Name() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Name, Parameters.Name, WhereParameter.Operand.Equal)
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


			''' <summary>
			''' Through this reference the tear-off reaches the private _entity field of its owning
			''' clause, which a nested class is allowed to read.
			''' </summary>
			Private _clause as WhereClause
		End Class
#End Region	

		''' <summary>
		''' The first read goes through TearOff, which creates and registers the parameter. Caching
		''' the result keeps later reads from adding duplicate conditions.
		''' </summary>
		Public ReadOnly Property PriceLevelRate() As WhereParameter 
			Get
				If _PriceLevelRate_W Is Nothing Then
					_PriceLevelRate_W = TearOff.PriceLevelRate
				End If
				Return _PriceLevelRate_W
			End Get
		End Property

		Public ReadOnly Property Name() As WhereParameter 
			Get
				If _Name_W Is Nothing Then
					_Name_W = TearOff.Name
				End If
				Return _Name_W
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

		''' <summary>
		''' Each stays Nothing until its property is first read, and WhereClauseReset sets it back
		''' to Nothing.
		''' </summary>
		Private _PriceLevelRate_W As WhereParameter = Nothing
		Private _Name_W As WhereParameter = Nothing
		Private _Description_W As WhereParameter = Nothing

	''' <summary>
	''' Clears the cache and the query's where parameters together. If only the cache were cleared,
	''' old conditions would stay in the query. If only the query were flushed, the properties would
	''' keep returning parameters the query no longer holds.
	''' </summary>
	Public Sub WhereClauseReset()

		_PriceLevelRate_W = Nothing
		_Name_W = Nothing
		_Description_W = Nothing
			Me._entity.Query.FlushWhereParameters()

	End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _tearOff As TearOffWhereParameter
		''' <summary>
		''' Created once and kept for the clause's lifetime. WhereClauseReset leaves it alone
		''' because the tear-off holds no per-column state.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

#Region "WhereClause Data Members"
		Private _entity As BusinessEntity
#End Region	

	End Class
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Works the same way as WhereClause, but its parameters go through AddAggregateParameter and
    ''' FlushAggregateParameters.
    ''' </summary>
    Public Class AggregateClause

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read builds and registers a new AggregateParameter, so one column can be aggregated
		''' more than once.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property PriceLevelRate() As AggregateParameter
				Get
					' Unlike the where tear-off, this parameter is built without an operand, from
					' just the column name and a new SqlParameter.
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PriceLevelRate, Parameters.PriceLevelRate)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property		

	
			Public ReadOnly Property Name() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Name, Parameters.Name)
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
		''' The cached counterpart to TearOff.PriceLevelRate: the parameter is registered on the
		''' first read only.
		''' </summary>
		Public ReadOnly Property PriceLevelRate() As AggregateParameter 
			Get
				If _PriceLevelRate_W Is Nothing Then
					_PriceLevelRate_W = TearOff.PriceLevelRate
				End If
				Return _PriceLevelRate_W
			End Get
		End Property

		Public ReadOnly Property Name() As AggregateParameter 
			Get
				If _Name_W Is Nothing Then
					_Name_W = TearOff.Name
				End If
				Return _Name_W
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

		Private _PriceLevelRate_W As AggregateParameter = Nothing
		Private _Name_W As AggregateParameter = Nothing
		Private _Description_W As AggregateParameter = Nothing

	''' <summary>
	''' Clears the cached aggregate parameters and flushes them from the query, for the same paired
	''' reason as WhereClauseReset.
	''' </summary>
	Public Sub AggregateClauseReset()

		_PriceLevelRate_W = Nothing
		_Name_W = Nothing
		_Description_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

	End Sub
	
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		Private _tearOff As TearOffAggregateParameter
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

	''' <summary>
	''' Only defers to the base class, which leaves a place for subclasses to hook in.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	
	''' <summary>
	''' Drops both clause objects before the base flush, so the next read of Where or Aggregate
	''' builds a fresh clause with an empty cache.
	''' </summary>
	Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	#Region "Where Clause"
	''' <summary>
	''' Built on first read and reused afterwards, so conditions added through separate reads of
	''' Where share one cache.
	''' </summary>
	Public ReadOnly Property Where() As WhereClause
		Get
            If _whereClause Is Nothing THen
                _whereClause = new WhereClause(Me)
            End If
	        
			Return _whereClause
		End Get
	End Property	
	
    Dim _whereClause as WhereClause = Nothing
	#End Region	
	
	
	#Region "Aggregate Clause"
	Public ReadOnly Property Aggregate() As AggregateClause
		Get
            If _aggregateClause Is Nothing THen
                _aggregateClause = new AggregateClause(Me)
            End If
	        
			Return _aggregateClause
		End Get		
	End Property
	
    Dim _aggregateClause as AggregateClause = Nothing
	#End Region	

		
	''' <summary>
	''' Passes Nothing as the parameter list because the load-all procedure takes no arguments. The
	''' Boolean result is whatever LoadFromSql returns.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parameters As ListDictionary = Nothing
		

        ' SchemaStoredProcedure is placed directly before the procedure name with no separator,
        ' and the whole name sits inside one pair of brackets.
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PriceLevelLoadAll]", parameters, CommandType.StoredProcedure)
	
	End Function

	''' <summary>
	''' PriceLevelRate acts as the key. It is passed as a decimal SqlParameter of size 0 from the
	''' Parameters class.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal PriceLevelRate As Decimal) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_PriceLevel.Parameters.PriceLevelRate, PriceLevelRate)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PriceLevelLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	
	#Region "Properties"

    ''' <summary>
    ''' Reads and writes the PriceLevelRate column of the current row through the base class's typed
    ''' accessors.
    ''' </summary>
    Public Overridable Property PriceLevelRate() As Decimal
        Get
            Return MyBase.GetDecimal(ColumnNames.PriceLevelRate)
        End Get
        Set(ByVal Value As Decimal)
            MyBase.SetDecimal(ColumnNames.PriceLevelRate, Value)
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return MyBase.GetString(ColumnNames.Name)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Name, Value)
        End Set
    End Property

    Public Overridable Property Description() As String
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
        ''' Treats an empty string as the column's null in both directions. A null column reads back
        ''' as String.Empty, and assigning an empty string stores null.
        ''' </summary>
        Public Overridable Property s_PriceLevelRate() As String
            Get
                If Me.IsColumnNull(ColumnNames.PriceLevelRate) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDecimalAsString(ColumnNames.PriceLevelRate)
                End If
            End Get
            Set(ByVal Value As String)
                ' VB's string equality treats Nothing as equal to String.Empty, so assigning
                ' Nothing also sets the column to null.
                If String.Empty = value Then
                            MyBase.SetColumnNull(ColumnNames.PriceLevelRate)
                else 
                    ' The converted value is assigned through the overridable PriceLevelRate
                    ' property, so any subclass override of that setter also runs for string
                    ' input.
                    Me.PriceLevelRate = MyBase.SetDecimalAsString(ColumnNames.PriceLevelRate, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_Name() As String
            Get
                If Me.IsColumnNull(ColumnNames.Name) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Name)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                            MyBase.SetColumnNull(ColumnNames.Name)
                else 
                    ' The converted string goes through the overridable Name setter rather than
                    ' being written straight to the column.
                    Me.Name = MyBase.SetStringAsString(ColumnNames.Name, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_Description() As String
            Get
                If Me.IsColumnNull(ColumnNames.Description) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Description)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                            MyBase.SetColumnNull(ColumnNames.Description)
                else 
                    Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
                End If
            End Set
        End Property


	#End Region  	

    #Region "Persistence Overrides"
    
	''' <summary>
	''' Insert and update both use CreateParameters, so both procedures have to accept the same
	''' three parameters.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PriceLevelInsert]"		
		CreateParameters(cmd)
		Return cmd
	
	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PriceLevelUpdate]"				
		CreateParameters(cmd)
		Return cmd

	End Function	
	
	''' <summary>
	''' Only the key is sent, so the delete procedure identifies the row by PriceLevelRate alone.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PriceLevelDelete]"
		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.PriceLevelRate)
		p.SourceColumn = ColumnNames.PriceLevelRate
		' The key value comes from the row's Current version, not its Original version.
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function
    #End Region	
	
	''' <summary>
	''' Adds the three parameters in a fixed order and links each one to its column through
	''' SourceColumn, taking the Current row version as the value.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)
	
		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.PriceLevelRate)
		p.SourceColumn = ColumnNames.PriceLevelRate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Name)
		p.SourceColumn = ColumnNames.Name
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current


	
	End Sub
	
    #Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter, because a SqlParameter can belong to only one
	''' command's parameter collection at a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property PriceLevelRate As SqlParameter
			Get
				Return New SqlParameter("@PriceLevelRate", SqlDbType.Decimal, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Name As SqlParameter
			Get
				' The parameter is sized at 25 characters for the NVarChar Name column.
				Return New SqlParameter("@Name", SqlDbType.NVarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.NText, 1073741823)
			End Get
		End Property
		
	End Class
	#End Region	
	
	#Region "Column Names"
	Public class ColumnNames
		
		Public Const PriceLevelRate As String = "PriceLevelRate"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		Shared Private ht as Hashtable = Nothing
		
		''' <summary>
		''' Builds the lookup table once, under a lock on the ColumnNames type. Keys and values are
		''' the same constants, so a known column name maps to itself and an unknown one yields
		''' Nothing.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
		
				ht(PriceLevelRate) = ColumnNames.PriceLevelRate
				ht(Name) = ColumnNames.Name
				ht(Description) = ColumnNames.Description

			End If
			End SyncLock
			
			' The read happens outside the lock. That is possible because ht is filled only once,
			' inside the lock, and is never changed afterwards.
			Return CType(ht(columnName), String)
				
		End Function	
		
	End Class	
	#End Region
	
	#Region "Property Names"
	Public Class PropertyNames
		
		Public Const PriceLevelRate As String = "PriceLevelRate"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"

		Shared Private ht as Hashtable = Nothing
		
		''' <summary>
		''' Maps each property name to its column name. The names are identical here, so a known
		''' name is returned unchanged and an unknown one yields Nothing.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
		
				ht(PriceLevelRate) = _PriceLevel.ColumnNames.PriceLevelRate
				ht(Name) = _PriceLevel.ColumnNames.Name
				ht(Description) = _PriceLevel.ColumnNames.Description

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
				
		End Function		

	End Class	
	#End Region		
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-form properties. Unlike the other two name classes, there is no
	''' lookup function here.
	''' </summary>
	Public Class StringPropertyNames
		
		Public Const PriceLevelRate As String = "s_PriceLevelRate"
		Public Const Name As String = "s_Name"
		Public Const Description As String = "s_Description"

	End Class
	#End Region		
	
End Class
