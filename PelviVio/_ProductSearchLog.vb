' Maps the ProductSearchLog table onto a MyGeneration dOOdads entity. Typed properties read and
' write the current row through the base class's column getters and setters, and the s_ properties
' wrap them as text in which an empty string means a database null. Where and Aggregate build
' clause objects lazily, and reading their column properties registers parameters in the entity's
' Query. Loading goes through stored procedures, and the base class saves by asking for the
' insert, update and delete commands, whose parameters are bound to row columns by SourceColumn.
' FlushData drops both clause objects so cached parameters are not reused after the base state is
' cleared.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Base entity for the table; concrete subclasses override the Overridable properties and load
''' methods as needed.
''' </summary>
Public MustInherit Class _ProductSearchLog
	Inherits SqlClientEntity

	Public Sub New()
		' QuerySource and MappingName get the same table name, so dynamic queries and column
		' mapping both target ProductSearchLog.
		Me.QuerySource = "ProductSearchLog"
		Me.MappingName = "ProductSearchLog"
	End Sub

#Region "Where Clause"
	''' <summary>
	''' Collects filter conditions for the owning entity's dynamic query; every parameter it hands
	''' out is already added to that entity's Query.
	''' </summary>
	Public Class WhereClause

		''' <summary>
		''' The entity is kept so each parameter can be added to its Query; the clause itself holds
		''' no filter values.
		''' </summary>
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Hands out a new WhereParameter on every property read, so the same column can be
		''' filtered more than once, for example a lower and an upper bound on SearchDate.
		''' </summary>
		Public class TearOffWhereParameter

			''' <summary>
			''' Keeps the clause so the properties can reach its private _entity, which VB lets
			''' nested classes see.
			''' </summary>
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

		#Region "WhereParameter TearOff's"
			Public ReadOnly Property [Index]() As WhereParameter
				Get
					' The WhereParameter pairs the column name with a freshly built SqlParameter;
					' it is added to the query before it is returned, so merely reading the
					' property adds a condition.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Index, Parameters.Index)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [MFGName]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MFGName, Parameters.MFGName)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [MFGNumber]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.MFGNumber, Parameters.MFGNumber)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [UPC]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.UPC, Parameters.UPC)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [SearchDate]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SearchDate, Parameters.SearchDate)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [SearchCount]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SearchCount, Parameters.SearchCount)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property [FailurePoint]() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FailurePoint, Parameters.FailurePoint)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Owning clause; set once in the constructor and never replaced.
			''' </summary>
			Private _clause as WhereClause
		#End Region	

		End Class

		''' <summary>
		''' Created on first use and then reused for the life of this clause.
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
		Private _tearOff As TearOffWhereParameter
		#End Region	

		''' <summary>
		''' Unlike TearOff.Index, this caches the first parameter, so reading Where.Index twice adds
		''' one condition, not two; use TearOff for a second condition on the same column.
		''' </summary>
		Public ReadOnly Property [Index]() As WhereParameter 
			Get
				' Same cache-once pattern as every column property below; the cache lasts until
				' WhereClauseReset.
				If _Index_W Is Nothing Then
					_Index_W = TearOff.[Index]
				End If
				Return _Index_W
			End Get
		End Property

		Public ReadOnly Property [MFGName]() As WhereParameter 
			Get
				If _MFGName_W Is Nothing Then
					_MFGName_W = TearOff.[MFGName]
				End If
				Return _MFGName_W
			End Get
		End Property

		Public ReadOnly Property [MFGNumber]() As WhereParameter 
			Get
				If _MFGNumber_W Is Nothing Then
					_MFGNumber_W = TearOff.[MFGNumber]
				End If
				Return _MFGNumber_W
			End Get
		End Property

		Public ReadOnly Property [UPC]() As WhereParameter 
			Get
				If _UPC_W Is Nothing Then
					_UPC_W = TearOff.[UPC]
				End If
				Return _UPC_W
			End Get
		End Property

		Public ReadOnly Property [SearchDate]() As WhereParameter 
			Get
				If _SearchDate_W Is Nothing Then
					_SearchDate_W = TearOff.[SearchDate]
				End If
				Return _SearchDate_W
			End Get
		End Property

		Public ReadOnly Property [SearchCount]() As WhereParameter 
			Get
				If _SearchCount_W Is Nothing Then
					_SearchCount_W = TearOff.[SearchCount]
				End If
				Return _SearchCount_W
			End Get
		End Property

		Public ReadOnly Property [FailurePoint]() As WhereParameter 
			Get
				If _FailurePoint_W Is Nothing Then
					_FailurePoint_W = TearOff.[FailurePoint]
				End If
				Return _FailurePoint_W
			End Get
		End Property

		''' <summary>
		''' Parameters already added to the query, one per column; Nothing means that column has not
		''' been filtered through the cached properties.
		''' </summary>
		Private _Index_W As WhereParameter = Nothing
		Private _MFGName_W As WhereParameter = Nothing
		Private _MFGNumber_W As WhereParameter = Nothing
		Private _UPC_W As WhereParameter = Nothing
		Private _SearchDate_W As WhereParameter = Nothing
		Private _SearchCount_W As WhereParameter = Nothing
		Private _FailurePoint_W As WhereParameter = Nothing

		''' <summary>
		''' Clearing the caches and flushing the query must happen together: flushing alone would
		''' leave cached parameters that are no longer in the query, so later edits to them would
		''' have no effect.
		''' </summary>
		Public Sub WhereClauseReset()

		_Index_W = Nothing
		_MFGName_W = Nothing
		_MFGNumber_W = Nothing
		_UPC_W = Nothing
		_SearchDate_W = Nothing
		_SearchCount_W = Nothing
		_FailurePoint_W = Nothing
			' Also removes parameters that were added through TearOff, since those live only in
			' the query.
			Me._entity.Query.FlushWhereParameters()

		End Sub

		Private _entity As BusinessEntity
	End Class	

#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Mirrors WhereClause for aggregate columns: cached properties add one AggregateParameter per
	''' column, TearOff adds a new one per read.
	''' </summary>
	Public Class AggregateClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Lazily created and then reused, like WhereClause.TearOff.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' First read adds the aggregate to the query; later reads return the same object until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property [Index]() As AggregateParameter 
			Get
				If _Index_W Is Nothing Then
					_Index_W = TearOff.[Index]
				End If
				Return _Index_W
			End Get
		End Property

		Public ReadOnly Property [MFGName]() As AggregateParameter 
			Get
				If _MFGName_W Is Nothing Then
					_MFGName_W = TearOff.[MFGName]
				End If
				Return _MFGName_W
			End Get
		End Property

		Public ReadOnly Property [MFGNumber]() As AggregateParameter 
			Get
				If _MFGNumber_W Is Nothing Then
					_MFGNumber_W = TearOff.[MFGNumber]
				End If
				Return _MFGNumber_W
			End Get
		End Property

		Public ReadOnly Property [UPC]() As AggregateParameter 
			Get
				If _UPC_W Is Nothing Then
					_UPC_W = TearOff.[UPC]
				End If
				Return _UPC_W
			End Get
		End Property

		Public ReadOnly Property [SearchDate]() As AggregateParameter 
			Get
				If _SearchDate_W Is Nothing Then
					_SearchDate_W = TearOff.[SearchDate]
				End If
				Return _SearchDate_W
			End Get
		End Property

		Public ReadOnly Property [SearchCount]() As AggregateParameter 
			Get
				If _SearchCount_W Is Nothing Then
					_SearchCount_W = TearOff.[SearchCount]
				End If
				Return _SearchCount_W
			End Get
		End Property

		Public ReadOnly Property [FailurePoint]() As AggregateParameter 
			Get
				If _FailurePoint_W Is Nothing Then
					_FailurePoint_W = TearOff.[FailurePoint]
				End If
				Return _FailurePoint_W
			End Get
		End Property

		''' <summary>
		''' Aggregate parameters already registered, one per column; Nothing means not yet
		''' requested.
		''' </summary>
		Private _Index_W As AggregateParameter = Nothing
		Private _MFGName_W As AggregateParameter = Nothing
		Private _MFGNumber_W As AggregateParameter = Nothing
		Private _UPC_W As AggregateParameter = Nothing
		Private _SearchDate_W As AggregateParameter = Nothing
		Private _SearchCount_W As AggregateParameter = Nothing
		Private _FailurePoint_W As AggregateParameter = Nothing

		''' <summary>
		''' Caches and the query's aggregate list are cleared together for the same reason as in
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_Index_W = Nothing
		_MFGName_W = Nothing
		_MFGNumber_W = Nothing
		_UPC_W = Nothing
		_SearchDate_W = Nothing
		_SearchCount_W = Nothing
		_FailurePoint_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub

		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	#Region "AggregateParameter TearOff's"
	''' <summary>
	''' Each property builds a new AggregateParameter and registers it immediately, so repeated
	''' reads add repeated aggregates.
	''' </summary>
	Public class TearOffAggregateParameter

		Public Sub New(ByVal clause As AggregateClause)
			Me._clause = clause
		End Sub
	
		Public ReadOnly Property [Index]() As AggregateParameter
			Get
				' The local is named where but holds an aggregate parameter; it goes into the
				' aggregate list, not the where list.
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Index, Parameters.Index)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [MFGName]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MFGName, Parameters.MFGName)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [MFGNumber]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.MFGNumber, Parameters.MFGNumber)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [UPC]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UPC, Parameters.UPC)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [SearchDate]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SearchDate, Parameters.SearchDate)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [SearchCount]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SearchCount, Parameters.SearchCount)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property

		Public ReadOnly Property [FailurePoint]() As AggregateParameter
			Get
				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FailurePoint, Parameters.FailurePoint)
				Me._clause._entity.Query.AddAggregateParameter(where)
				Return where
			End Get
		End Property


		''' <summary>
		''' Owning clause, used to reach its private entity reference.
		''' </summary>
		Private _clause as AggregateClause
	End Class
	#End Region	

	End Class	

#End Region	

#Region "Convenience Method"
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' The clause objects are dropped before the base flush, so the next Where or Aggregate read
	''' builds a new clause with empty caches instead of returning parameters tied to the old query.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub
	
			

	''' <summary>
	''' Loads every row through the LoadAll stored procedure and returns the base's result.
	''' </summary>
	Public Function LoadAll() As Boolean

		' Nothing is passed as the parameter list, because the procedure takes no arguments.
		Dim parameters As ListDictionary = Nothing
		

		' The schema prefix goes inside the brackets, so prefix and procedure name form one
		' bracketed identifier.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ProductSearchLogLoadAll]", parameters)

	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal Index As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		parameters.Add(_ProductSearchLog.Parameters.Index, Index)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_ProductSearchLogLoadByPrimaryKey]", parameters)

	End Function

	#End Region	
	
	#Region "Properties"  
		''' <summary>
		''' Typed accessors read and write the current row by column name; the Index property maps
		''' to the lower-case column "index".
		''' </summary>
		Public Overridable Property [Index] As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.Index)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.Index, Value)
			End Set
		End Property

		Public Overridable Property [MFGName] As String
			Get
				Return MyBase.GetString(ColumnNames.MFGName)
			End Get
			Set
				MyBase.SetString(ColumnNames.MFGName, Value)
			End Set
		End Property

		Public Overridable Property [MFGNumber] As String
			Get
				Return MyBase.GetString(ColumnNames.MFGNumber)
			End Get
			Set
				MyBase.SetString(ColumnNames.MFGNumber, Value)
			End Set
		End Property

		Public Overridable Property [UPC] As String
			Get
				Return MyBase.GetString(ColumnNames.UPC)
			End Get
			Set
				MyBase.SetString(ColumnNames.UPC, Value)
			End Set
		End Property

		Public Overridable Property [SearchDate] As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.SearchDate)
			End Get
			Set
				MyBase.SetDateTime(ColumnNames.SearchDate, Value)
			End Set
		End Property

		Public Overridable Property [SearchCount] As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.SearchCount)
			End Get
			Set
				MyBase.SetInteger(ColumnNames.SearchCount, Value)
			End Set
		End Property

		Public Overridable Property [FailurePoint] As String
			Get
				Return MyBase.GetString(ColumnNames.FailurePoint)
			End Get
			Set
				MyBase.SetString(ColumnNames.FailurePoint, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' String twins of the typed properties: a null column reads as String.Empty, and assigning
		''' String.Empty writes a null.
		''' </summary>
		Public Overridable Property s_Index As String
			Get
				If Me.IsColumnNull(ColumnNames.Index) then
					return String.Empty
				End If
		
				Return MyBase.GetIntegerAsString(ColumnNames.Index)
			End Get
			Set
		
				' VB string equality treats Nothing as equal to String.Empty, so assigning Nothing
				' also nulls the column.
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.Index)
				Else
					' Otherwise the base converts the text, and the result is stored through the
					' typed setter; for example, assigning "7" sets Index to 7.
					Me.[Index] = MyBase.SetIntegerAsString(ColumnNames.Index, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MFGName As String
			Get
				If Me.IsColumnNull(ColumnNames.MFGName) then
					return String.Empty
				End If
		
				Return MyBase.GetStringAsString(ColumnNames.MFGName)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.MFGName)
				Else
					Me.[MFGName] = MyBase.SetStringAsString(ColumnNames.MFGName, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_MFGNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.MFGNumber) then
					return String.Empty
				End If
		
				Return MyBase.GetStringAsString(ColumnNames.MFGNumber)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.MFGNumber)
				Else
					Me.[MFGNumber] = MyBase.SetStringAsString(ColumnNames.MFGNumber, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_UPC As String
			Get
				If Me.IsColumnNull(ColumnNames.UPC) then
					return String.Empty
				End If
		
				Return MyBase.GetStringAsString(ColumnNames.UPC)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.UPC)
				Else
					Me.[UPC] = MyBase.SetStringAsString(ColumnNames.UPC, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' For example, assigning "" makes SearchDate null, and reading a null SearchDate returns
		''' "" rather than a formatted date.
		''' </summary>
		Public Overridable Property s_SearchDate As String
			Get
				If Me.IsColumnNull(ColumnNames.SearchDate) then
					return String.Empty
				End If
		
				Return MyBase.GetDateTimeAsString(ColumnNames.SearchDate)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.SearchDate)
				Else
					Me.[SearchDate] = MyBase.SetDateTimeAsString(ColumnNames.SearchDate, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_SearchCount As String
			Get
				If Me.IsColumnNull(ColumnNames.SearchCount) then
					return String.Empty
				End If
		
				Return MyBase.GetIntegerAsString(ColumnNames.SearchCount)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.SearchCount)
				Else
					' Assigning "" to s_SearchCount nulls the column instead of storing 0, so null
					' and zero stay distinct.
					Me.[SearchCount] = MyBase.SetIntegerAsString(ColumnNames.SearchCount, Value)
				End If
			End Set
		End Property

		Public Overridable Property s_FailurePoint As String
			Get
				If Me.IsColumnNull(ColumnNames.FailurePoint) then
					return String.Empty
				End If
		
				Return MyBase.GetStringAsString(ColumnNames.FailurePoint)
			End Get
			Set
		
				If String.Empty = value then
					Me.SetColumnNull(ColumnNames.FailurePoint)
				Else
					Me.[FailurePoint] = MyBase.SetStringAsString(ColumnNames.FailurePoint, Value)
				End If
			End Set
		End Property


	#End Region  	

	#Region "Where Clause"
   ''' <summary>
   ''' Created on first access and kept until FlushData clears it.
   ''' </summary>
   Public ReadOnly Property Where() As WhereClause
     Get
       If _whereClause Is Nothing Then
         _whereClause = New WhereClause(Me)
       End If

       Return _whereClause
     End Get
   End Property

   ''' <summary>
   ''' Lazily created WhereClause; FlushData resets it to Nothing.
   ''' </summary>
   Private _whereClause as WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
   ''' <summary>
   ''' Same lazy pattern as Where; the clause is tied to this entity's Query.
   ''' </summary>
   Public ReadOnly Property Aggregate() As AggregateClause
     Get
       If _aggregateClause Is Nothing Then
         _aggregateClause = New AggregateClause(Me)
       End If

       Return _aggregateClause
     End Get
   End Property

   ''' <summary>
   ''' Lazily created AggregateClause; FlushData resets it to Nothing.
   ''' </summary>
   Private _aggregateClause as AggregateClause = Nothing
#End Region	

	''' <summary>
	''' Builds the command the base class uses to insert new rows via the Insert stored procedure.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
  
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = System.Data.CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ProductSearchLogInsert]"

		' CreateParameters adds all seven columns, including Index, so the procedure receives the
		' full row.
		Me.CreateParameters(cmd)
		
		
		Dim p As SqlParameter
		' Parameters.Index builds a throwaway parameter only to read its name "@Index"; the
		' command's own parameter is looked up by that name.
		p = cmd.Parameters(Parameters.Index.ParameterName)
		' Marked as output so the value the procedure writes to @Index can come back into the
		' row's index column through its SourceColumn binding.
		p.Direction = System.Data.ParameterDirection.Output

		Return cmd
  
	End Function

	''' <summary>
	''' Update passes every column as an input, taken from each row's current values.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
  
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = System.Data.CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ProductSearchLogUpdate]"

		Me.CreateParameters(cmd)
		

		Return cmd
  
	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand
  
		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = System.Data.CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_ProductSearchLogDelete]"

		Dim p As SqlParameter

		p = cmd.Parameters.Add(Parameters.Index)
		p.SourceColumn = ColumnNames.Index
		' Uses the Current version of the key, the same as insert and update.
		p.SourceVersion = DataRowVersion.Current

		
		Return cmd
  
	End Function	

	''' <summary>
	''' Binds each parameter to its column so the base class fills the values per row when it saves;
	''' parameter order follows the column order used throughout the class.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
		' Add Parameters to SPROC 
		
		Dim parameter As SqlParameter
		parameter = cmd.Parameters.Add(Parameters.Index)
		parameter.SourceColumn = ColumnNames.Index
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.MFGName)
		parameter.SourceColumn = ColumnNames.MFGName
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.MFGNumber)
		parameter.SourceColumn = ColumnNames.MFGNumber
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.UPC)
		parameter.SourceColumn = ColumnNames.UPC
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.SearchDate)
		parameter.SourceColumn = ColumnNames.SearchDate
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.SearchCount)
		parameter.SourceColumn = ColumnNames.SearchCount
		parameter.SourceVersion = DataRowVersion.Current

		parameter = cmd.Parameters.Add(Parameters.FailurePoint)
		parameter.SourceColumn = ColumnNames.FailurePoint
		parameter.SourceVersion = DataRowVersion.Current


	End Sub

#Region "Parameters"
	''' <summary>
	''' Every property returns a new SqlParameter, because a SqlParameter can belong to only one
	''' command's collection at a time, and every command and query parameter here needs its own.
	''' </summary>
	Protected class Parameters 
	
		Public Shared ReadOnly Property [Index]() As SqlParameter
			Get
				' A size of 0 is passed for fixed-size types such as Int and DateTime.
				Return New SqlParameter("@Index", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property [MFGName]() As SqlParameter
			Get
				' NVarChar sizes are in characters: 100 for the manufacturer name and number, and
				' 20 for UPC.
				Return New SqlParameter("@MFGName", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property [MFGNumber]() As SqlParameter
			Get
				Return New SqlParameter("@MFGNumber", SqlDbType.NVarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property [UPC]() As SqlParameter
			Get
				Return New SqlParameter("@UPC", SqlDbType.NVarChar, 20)
			End Get
		End Property

		Public Shared ReadOnly Property [SearchDate]() As SqlParameter
			Get
				Return New SqlParameter("@SearchDate", SqlDbType.DateTime, 0)
			End Get
		End Property

		Public Shared ReadOnly Property [SearchCount]() As SqlParameter
			Get
				Return New SqlParameter("@SearchCount", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property [FailurePoint]() As SqlParameter
			Get
				' FailurePoint uses fixed-length NChar(20), unlike the other text columns, which
				' are NVarChar.
				Return New SqlParameter("@FailurePoint", SqlDbType.NChar, 20)
			End Get
		End Property


	End Class
#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Database column names; they match the property names except Index, whose column is
	''' lower-case "index".
	''' </summary>
	Public class ColumnNames
	
		Public Const [Index] As String = "index"
		Public Const [MFGName] As String = "MFGName"
		Public Const [MFGNumber] As String = "MFGNumber"
		Public Const [UPC] As String = "UPC"
		Public Const [SearchDate] As String = "SearchDate"
		Public Const [SearchCount] As String = "SearchCount"
		Public Const [FailurePoint] As String = "FailurePoint"

		''' <summary>
		''' Maps a column name to a property name with a case-sensitive Hashtable built once on
		''' first call; ToPropertyName("index") gives "Index", while ToPropertyName("Index") gives
		''' Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lock ensures only one thread builds and fills the shared table.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(Index) = _ProductSearchLog.PropertyNames.Index
				ht(MFGName) = _ProductSearchLog.PropertyNames.MFGName
				ht(MFGNumber) = _ProductSearchLog.PropertyNames.MFGNumber
				ht(UPC) = _ProductSearchLog.PropertyNames.UPC
				ht(SearchDate) = _ProductSearchLog.PropertyNames.SearchDate
				ht(SearchCount) = _ProductSearchLog.PropertyNames.SearchCount
				ht(FailurePoint) = _ProductSearchLog.PropertyNames.FailurePoint

			End If
			End SyncLock
			
			' An unknown name finds no entry, and CType turns that into Nothing.
			Return CType(ht(columnName),String)
			
		End Function
		
		''' <summary>
		''' Shared lookup table; stays Nothing until the first call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
	End Class
#End Region	

#Region "PropertyNames"
	''' <summary>
	''' Property names, used as the keys for mapping back to columns.
	''' </summary>
	Public class PropertyNames
	
		Public Const [Index] As String = "Index"
		Public Const [MFGName] As String = "MFGName"
		Public Const [MFGNumber] As String = "MFGNumber"
		Public Const [UPC] As String = "UPC"
		Public Const [SearchDate] As String = "SearchDate"
		Public Const [SearchCount] As String = "SearchCount"
		Public Const [FailurePoint] As String = "FailurePoint"

		''' <summary>
		''' Reverse of ToPropertyName: ToColumnName("Index") gives "index", and an unmatched name
		''' returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(Index) = _ProductSearchLog.ColumnNames.Index
				ht(MFGName) = _ProductSearchLog.ColumnNames.MFGName
				ht(MFGNumber) = _ProductSearchLog.ColumnNames.MFGNumber
				ht(UPC) = _ProductSearchLog.ColumnNames.UPC
				ht(SearchDate) = _ProductSearchLog.ColumnNames.SearchDate
				ht(SearchCount) = _ProductSearchLog.ColumnNames.SearchCount
				ht(FailurePoint) = _ProductSearchLog.ColumnNames.FailurePoint

			End If
			End SyncLock
			
			Return CType(ht(propertyName),String)
			
		End Function
		
		''' <summary>
		''' Separate shared table for this direction, also built on first call under a lock on this
		''' type.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
	End Class
#End Region		

#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, one per column.
	''' </summary>
	Public class StringPropertyNames
	
		Public Const [Index] As String = "s_Index"
		Public Const [MFGName] As String = "s_MFGName"
		Public Const [MFGNumber] As String = "s_MFGNumber"
		Public Const [UPC] As String = "s_UPC"
		Public Const [SearchDate] As String = "s_SearchDate"
		Public Const [SearchCount] As String = "s_SearchCount"
		Public Const [FailurePoint] As String = "s_FailurePoint"

	End Class
#End Region			

End Class
