' Maps the ZipCode table (key, zip, state and city) onto a dOOdads SqlClientEntity. Loads run
' through named stored procedures, and typed and string properties read and write the current row
' through the base class. Insert, update and delete commands bind their parameters to row columns.
' Where and Aggregate expose lazily created clause objects whose column properties register
' parameters on the entity's Query. FlushData and the reset methods clear those cached objects so
' a later query starts empty, and column and property names are the same strings, so the
' name-mapping tables map each name to itself.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports MyGeneration.dOOdads
Imports System.Collections.Specialized
Imports System.Collections

#End Region

Namespace Data
Public MustInherit Class _ZipCode
	Inherits SqlClientEntity

		''' <summary>
		''' Sets the table name that the base class uses as both its query source and its mapping
		''' name.
		''' </summary>
		Public Sub New() 
			Me.QuerySource = "ZipCode"
			Me.MappingName = "ZipCode"
		End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	Public Overrides Sub FlushData()
		' Dropping the cached clause objects before the base flush means the next Where or
		' Aggregate access builds new ones instead of handing back parameters registered on the
		' discarded query state.
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
	
		
	' ############################################################
	' LOAD ALL
	'
	Public Function LoadAll() As Boolean
		' Nothing is passed as the parameter list because the load-all procedure is called without
		' arguments; the Boolean result comes straight from LoadFromSql.
		Dim parameters As ListDictionary = Nothing
		
    	
		' The procedure name is prefixed with the entity's stored-procedure schema text and
		' wrapped in brackets, so a schema text of "dbo." would give "[dbo.proc_ZipCodeLoadAll]".
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ZipCodeLoadAll]", parameters)
		
    End Function

	' ############################################################
	' LOAD BY PRIMARY KEY
	'
	Public Overridable Function LoadByPrimaryKey(ByVal ZipCodeId As Integer) As Boolean
		Dim parameters As ListDictionary = new ListDictionary
		' The key value is stored under a fresh @ZipCodeId parameter so the base class can bind it
		' to the procedure argument.
		parameters.Add(_ZipCode.Parameters.ZipCodeId, ZipCodeId)		

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ZipCodeLoadByPrimaryKey]", parameters)
	End function

	#Region "Parameters"
	''' <summary>
	''' Every property builds a new SqlParameter on each read, so no two commands share one
	''' parameter object, since an ADO.NET parameter can belong to only one collection at a time.
	''' Sizes follow the columns: 20, 2 and 50 characters for Zip, State and City, and 0 for the
	''' fixed-size integer key.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property ZipCodeId As SqlParameter
			Get
				Return New SqlParameter("@ZipCodeId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Zip As SqlParameter
			Get
				Return New SqlParameter("@Zip", SqlDbType.NVarChar, 20)
			End Get
		End Property

		Public Shared ReadOnly Property State As SqlParameter
			Get
				Return New SqlParameter("@State", SqlDbType.NVarChar, 2)
			End Get
		End Property

		Public Shared ReadOnly Property City As SqlParameter
			Get
				Return New SqlParameter("@City", SqlDbType.NVarChar, 50)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	Public class ColumnNames
		
		Public Const ZipCodeId As String = "ZipCodeId"
		Public Const Zip As String = "Zip"
		Public Const State As String = "State"
		Public Const City As String = "City"

		''' <summary>
		''' Builds the lookup table once, under a lock on the type, and then returns the mapped
		''' name. An unknown column name yields Nothing because the Hashtable returns Nothing for a
		''' missing key, while a known name maps to itself, so "City" returns "City".
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ZipCodeId) = ZipCodeId			
				ht(Zip) = Zip			
				ht(State) = State			
				ht(City) = City			

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
		
		End Function
		
		''' <summary>
		''' Shared across all callers, Nothing until the first lookup fills it.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const ZipCodeId As String = "ZipCodeId"
		Public Const Zip As String = "Zip"
		Public Const State As String = "State"
		Public Const City As String = "City"

		''' <summary>
		''' Uses the same lazy, locked construction as ToPropertyName in the opposite direction; any
		''' name other than the four constants returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(ZipCodeId) = ZipCodeId			
				ht(Zip) = Zip			
				ht(State) = State			
				ht(City) = City			

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
		
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Holds the names of the s_-prefixed string properties, which differ from the column names by
	''' that prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ZipCodeId As String = "s_ZipCodeId"
		Public Const Zip As String = "s_Zip"
		Public Const State As String = "s_State"
		Public Const City As String = "s_City"

	End Class
	#End Region		
		
	#Region "Properties" 
		''' <summary>
		''' Typed properties read and write the current row's column through the base class, using
		''' the ColumnNames constants as keys.
		''' </summary>
		Public Overridable Property ZipCodeId As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.ZipCodeId)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.ZipCodeId, Value)
			End Set
		End Property

		Public Overridable Property Zip As String
			Get
				Return MyBase.GetString(ColumnNames.Zip)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.Zip, Value)
			End Set
		End Property

		Public Overridable Property State As String
			Get
				Return MyBase.GetString(ColumnNames.State)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.State, Value)
			End Set
		End Property

		Public Overridable Property City As String
			Get
				Return MyBase.GetString(ColumnNames.City)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.City, Value)
			End Set
		End Property


	#End Region	

	#Region "String Properties" 

		''' <summary>
		''' String views of each column: a null column reads as an empty string, and assigning an
		''' empty string stores a database null. Any other text is converted by the base helper, and
		''' the result is written through the typed property, so "90210" sets Zip to "90210" while
		''' "" clears the column.
		''' </summary>
		Public Overridable Property s_ZipCodeId As String
			Get
				Return If(MyBase.IsColumnNull(ColumnNames.ZipCodeId), String.Empty, MyBase.GetIntegerAsString(ColumnNames.ZipCodeId))
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.ZipCodeId)
				Else
					' Non-empty text goes to the base conversion, and its return value is stored
					' as the integer key, so "42" becomes 42.
					Me.ZipCodeId = MyBase.SetIntegerAsString(ColumnNames.ZipCodeId, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_Zip As String
			Get
				Return If(MyBase.IsColumnNull(ColumnNames.Zip), String.Empty, MyBase.GetStringAsString(ColumnNames.Zip))
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.Zip)
				Else
					Me.Zip = MyBase.SetStringAsString(ColumnNames.Zip, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_State As String
			Get
				Return If(MyBase.IsColumnNull(ColumnNames.State), String.Empty, MyBase.GetStringAsString(ColumnNames.State))
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.State)
				Else
					Me.State = MyBase.SetStringAsString(ColumnNames.State, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_City As String
			Get
				Return If(MyBase.IsColumnNull(ColumnNames.City), String.Empty, MyBase.GetStringAsString(ColumnNames.City))
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					MyBase.SetColumnNull(ColumnNames.City)
				Else
					Me.City = MyBase.SetStringAsString(ColumnNames.City, Value)
				End If
			End Set
		End Property


	#End Region  
	
	#Region "Where Clause"
	''' <summary>
	''' Created on the first access to Where and set back to Nothing by FlushData.
	''' </summary>
	Private _whereClause As WhereClause = nothing
    
	Public ReadOnly Property Where As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
		
			Return _whereClause
		End Get
	End Property

    ''' <summary>
    ''' Each column property returns one cached WhereParameter, creating it and registering it with
    ''' the entity's Query only on first access, so repeated reads of Where.Zip configure the same
    ''' condition. TearOff bypasses that cache and registers a new parameter on every read, which
    ''' allows two conditions on one column, such as a lower and an upper bound.
    ''' </summary>
    Public class WhereClause
    #Region "Where "
	    Public Sub New(ByVal entity As BusinessEntity)
    		Me._entity = entity
    	End Sub
    		
    	Public ReadOnly Property TearOff As TearOffWhereParameter
    		Get
    			If _tearOff Is Nothing Then
    				_tearOff = new TearOffWhereParameter(Me)
    			End If
    	
    			Return _tearOff
    		End Get
    	End Property

    	#Region "TearOff's"
    	Public class TearOffWhereParameter
    
    		Public Sub New(ByVal clause As WhereClause)
    			Me._clause = clause
    		End Sub
    	
    	
			''' <summary>
			''' Every read of this property adds another parameter to the query, so keep the
			''' returned object rather than reading the property twice.
			''' </summary>
			Public ReadOnly Property ZipCodeId() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.ZipCodeId, Parameters.ZipCodeId)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property Zip() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Zip, Parameters.Zip)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property State() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.State, Parameters.State)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property City() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.City, Parameters.City)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where				
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' Cached so that only the first access adds a parameter to the query; later reads return
		''' the same object.
		''' </summary>
		Public ReadOnly Property ZipCodeId() As WhereParameter 
			Get
				If _ZipCodeId_W Is Nothing Then
					_ZipCodeId_W = TearOff.ZipCodeId
				End If
				Return _ZipCodeId_W
			End Get
		End Property

		Public ReadOnly Property Zip() As WhereParameter 
			Get
				If _Zip_W Is Nothing Then
					_Zip_W = TearOff.Zip
				End If
				Return _Zip_W
			End Get
		End Property

		Public ReadOnly Property State() As WhereParameter 
			Get
				If _State_W Is Nothing Then
					_State_W = TearOff.State
				End If
				Return _State_W
			End Get
		End Property

		Public ReadOnly Property City() As WhereParameter 
			Get
				If _City_W Is Nothing Then
					_City_W = TearOff.City
				End If
				Return _City_W
			End Get
		End Property

		Private _ZipCodeId_W As WhereParameter = Nothing
		Private _Zip_W As WhereParameter = Nothing
		Private _State_W As WhereParameter = Nothing
		Private _City_W As WhereParameter = Nothing

			Private _entity As BusinessEntity
		#End Region	

    	''' <summary>
    	''' Clears the cached parameters and the query's list together; clearing only the cache
    	''' would leave old conditions in the query, and clearing only the query would keep handing
    	''' out parameters it no longer holds.
    	''' </summary>
    	Public Sub WhereClauseReset()

		_ZipCodeId_W = Nothing
		_Zip_W = Nothing
		_State_W = Nothing
		_City_W = Nothing
				Me._entity.Query.FlushWhereParameters()
    	
		End Sub
    
    	Private _tearOff As TearOffWhereParameter = Nothing
    End Class	
	#End Region
	
	Private _aggregateClause As AggregateClause = nothing
	
	Public ReadOnly Property Aggregate As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
		
			Return _aggregateClause
		End Get
	End Property

	''' <summary>
	''' Mirrors WhereClause for aggregate expressions: cached per-column parameters, a TearOff that
	''' registers a new one on each read, and a reset that clears both the cache and the query's
	''' aggregate list.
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
		
		
			''' <summary>
			''' Each read creates an AggregateParameter bound to the column name and a new
			''' SqlParameter, and adds it to the query.
			''' </summary>
			Public ReadOnly Property ZipCodeId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ZipCodeId, Parameters.ZipCodeId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property Zip() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Zip, Parameters.Zip)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property State() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.State, Parameters.State)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where				
				End Get
			End Property

			Public ReadOnly Property City() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.City, Parameters.City)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where				
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

		Public ReadOnly Property ZipCodeId() As AggregateParameter 
			Get
				If _ZipCodeId_W Is Nothing Then
					_ZipCodeId_W = TearOff.ZipCodeId
				End If
				Return _ZipCodeId_W
			End Get
		End Property

		Public ReadOnly Property Zip() As AggregateParameter 
			Get
				If _Zip_W Is Nothing Then
					_Zip_W = TearOff.Zip
				End If
				Return _Zip_W
			End Get
		End Property

		Public ReadOnly Property State() As AggregateParameter 
			Get
				If _State_W Is Nothing Then
					_State_W = TearOff.State
				End If
				Return _State_W
			End Get
		End Property

		Public ReadOnly Property City() As AggregateParameter 
			Get
				If _City_W Is Nothing Then
					_City_W = TearOff.City
				End If
				Return _City_W
			End Get
		End Property

		Private _ZipCodeId_W As AggregateParameter = Nothing
		Private _Zip_W As AggregateParameter = Nothing
		Private _State_W As AggregateParameter = Nothing
		Private _City_W As AggregateParameter = Nothing

		Private _entity As BusinessEntity

    	''' <summary>
    	''' As with WhereClauseReset, the cache and the query's aggregate list are cleared together
    	''' so they stay in step.
    	''' </summary>
    	Public Sub AggregateClauseReset()

		_ZipCodeId_W = Nothing
		_Zip_W = Nothing
		_State_W = Nothing
		_City_W = Nothing
		Me._entity.Query.FlushAggregateParameters()
    	
		End Sub
    
    	Private _tearOff As TearOffAggregateParameter = Nothing
    End Class	
	
	''' <summary>
	''' Insert passes all four columns and then marks the key as an output parameter so the
	''' procedure can return the new key; through its SourceColumn mapping, that value can flow back
	''' into the row's ZipCodeId.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ZipCodeInsert]"
    	
		CreateParameters(cmd)
			
		' A temporary parameter is built only to read its name, @ZipCodeId, which locates the copy
		' already added to this command.
		cmd.Parameters(Parameters.ZipCodeId.ParameterName).Direction = ParameterDirection.Output	

		Return cmd
    	
	End Function
	
	''' <summary>
	''' Update sends every column, the key included, from the row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ZipCodeUpdate]" 
			
		CreateParameters(cmd) 

		Return cmd  
	    	
	End Function	
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As New SqlCommand	
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ZipCodeDelete]" 

		' Delete needs only the key, which is taken from the current version of the row.
		Dim p As SqlParameter			
		p = cmd.Parameters.Add(Parameters.ZipCodeId)
		p.SourceColumn = ColumnNames.ZipCodeId
		p.SourceVersion = DataRowVersion.Current


		Return cmd
		
	End Function	
	
	''' <summary>
	''' Adds the four parameters in column order and ties each one to its DataRow column through
	''' SourceColumn, reading the Current version, so a data adapter can fill them row by row.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ZipCodeId)
		p.SourceColumn = ColumnNames.ZipCodeId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Zip)
		p.SourceColumn = ColumnNames.Zip
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.State)
		p.SourceColumn = ColumnNames.State
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.City)
		p.SourceColumn = ColumnNames.City
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
End Namespace
