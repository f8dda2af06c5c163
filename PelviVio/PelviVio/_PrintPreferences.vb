' Maps the PrintPreferences table onto a dOOdads SqlClientEntity. Its four columns are read and
' written through typed and string-form properties and are loaded and saved through stored
' procedures whose names carry the SchemaStoredProcedure prefix. Where and Aggregate hand out
' clause objects that add filter or aggregate parameters to the entity's Query as their properties
' are read, and FlushData discards both clauses. Parameters supplies a fresh SqlParameter per
' column, which CreateParameters binds to row columns for the insert and update commands.
' ColumnNames and PropertyNames translate between column and property names.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
Public MustInherit Class _PrintPreferences
    Inherits SqlClientEntity

	''' <summary>
	''' Both names are the PrintPreferences table, which the base entity uses for its queries and
	''' mapping.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "PrintPreferences"
		Me.MappingName = "PrintPreferences"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Holds at most one cached WhereParameter per column. The first read of a property adds an
    ''' equality condition on that column to the entity's Query, and later reads return that same
    ''' parameter without adding another.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Unlike the cached properties of WhereClause, every property read here creates a new
        ''' equality WhereParameter and adds it to the Query. Reading BidId twice therefore puts two
        ''' BidId conditions on the query.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub

            Public ReadOnly Property PrintPreferencesId() As WhereParameter
                Get
                    ' Pairs the column name with a fresh SqlParameter carrying its type and size,
                    ' then registers the condition with the owning entity's Query before returning
                    ' it.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.PrintPreferencesId, Parameters.PrintPreferencesId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property BidId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Document() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Document, Parameters.Document, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Preferences() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Preferences, Parameters.Preferences, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' The owning WhereClause, reached for its private _entity to get at the Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        Public ReadOnly Property PrintPreferencesId() As WhereParameter 
            Get
                ' Fills the cache through TearOff, which both creates and registers the parameter,
                ' so only the first read changes the Query.
                If _PrintPreferencesId_W Is Nothing Then
                    _PrintPreferencesId_W = TearOff.PrintPreferencesId
                End If
                Return _PrintPreferencesId_W
            End Get
        End Property

        Public ReadOnly Property BidId() As WhereParameter 
            Get
                If _BidId_W Is Nothing Then
                    _BidId_W = TearOff.BidId
                End If
                Return _BidId_W
            End Get
        End Property

        Public ReadOnly Property Document() As WhereParameter 
            Get
                If _Document_W Is Nothing Then
                    _Document_W = TearOff.Document
                End If
                Return _Document_W
            End Get
        End Property

        Public ReadOnly Property Preferences() As WhereParameter 
            Get
                If _Preferences_W Is Nothing Then
                    _Preferences_W = TearOff.Preferences
                End If
                Return _Preferences_W
            End Get
        End Property

		''' <summary>
		''' Clears all four cached parameters and flushes the Query's where parameters together.
		''' Clearing only the cache would leave old conditions on the query, and flushing only the
		''' query would let the properties return parameters the query no longer holds.
		''' </summary>
		Public Sub WhereClauseReset()

			_PrintPreferencesId_W = Nothing
			_BidId_W = Nothing
			_Preferences_W = Nothing
			_Document_W = Nothing
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _PrintPreferencesId_W As WhereParameter = Nothing
		Private _BidId_W As WhereParameter = Nothing
		Private _Preferences_W As WhereParameter = Nothing
		Private _Document_W As WhereParameter = Nothing


			''' <summary>
			''' The entity whose Query receives every parameter made through this clause, set once
			''' by the constructor.
			''' </summary>
			Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
		''' <summary>
		''' Created once per clause and reused, so all of its parameters go to the same entity.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property
		
		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
				
	End Class	

    ''' <summary>
    ''' Mirrors WhereClause for aggregates. Each property adds an AggregateParameter for its column
    ''' to the Query on first read and caches it, and AggregateClauseReset clears the caches and
    ''' flushes the Query's aggregate parameters.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Each read creates and registers a new AggregateParameter, so repeated reads add repeated
		''' aggregates for the same column.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property PrintPreferencesId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.PrintPreferencesId, Parameters.PrintPreferencesId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property BidId() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidId, Parameters.BidId)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Document() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Document, Parameters.Document)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Preferences() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Preferences, Parameters.Preferences)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
#End Region	

		Public ReadOnly Property PrintPreferencesId() As AggregateParameter 
			Get
				If _PrintPreferencesId_W Is Nothing Then
					_PrintPreferencesId_W = TearOff.PrintPreferencesId
				End If
				Return _PrintPreferencesId_W
			End Get
		End Property

		Public ReadOnly Property BidId() As AggregateParameter 
			Get
				If _BidId_W Is Nothing Then
					_BidId_W = TearOff.BidId
				End If
				Return _BidId_W
			End Get
		End Property

		Public ReadOnly Property Document() As AggregateParameter 
			Get
				If _Document_W Is Nothing Then
					_Document_W = TearOff.Document
				End If
				Return _Document_W
			End Get
		End Property

		Public ReadOnly Property Preferences() As AggregateParameter 
			Get
				If _Preferences_W Is Nothing Then
					_Preferences_W = TearOff.Preferences
				End If
				Return _Preferences_W
			End Get
		End Property

		''' <summary>
		''' Caches and the Query are cleared together for the same reason as in WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_PrintPreferencesId_W = Nothing
		_BidId_W = Nothing
		_Document_W = Nothing
		_Preferences_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _PrintPreferencesId_W As AggregateParameter = Nothing
		Private _BidId_W As AggregateParameter = Nothing
		Private _Preferences_W As AggregateParameter = Nothing
		Private _Document_W As AggregateParameter = Nothing


			Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
		
	End Class	

#End Region	

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	''' <summary>
	''' Drops both clause objects before the base flush. The next Where or Aggregate read then
	''' builds new clauses with empty caches instead of returning parameters from before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing
		MyBase.FlushData()
	End Sub
		
	''' <summary>
	''' Calls the load-all stored procedure with no parameters, since parms stays Nothing. The
	''' Boolean comes from the base LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		Dim parms As ListDictionary = Nothing
		
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PrintPreferencesLoadAll]", parms, CommandType.StoredProcedure)
		
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal PrintPreferencesId As Integer) As Boolean

		Dim parms As ListDictionary = New ListDictionary()
		parms.Add(_PrintPreferences.Parameters.PrintPreferencesId, PrintPreferencesId)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_PrintPreferencesLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every read, so each command gets its own
	''' instances. An ADO.NET SqlParameter can belong to only one parameter collection at a time.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property PrintPreferencesId As SqlParameter
			Get
				' Size is ignored for fixed-length types such as Int.
				Return New SqlParameter("@PrintPreferencesId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property BidId As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Document As SqlParameter
			Get
				' Document is VarChar with a maximum of 25 characters.
				Return New SqlParameter("@Document", SqlDbType.VarChar, 25)
			End Get
		End Property
		
		Public Shared ReadOnly Property Preferences As SqlParameter
			Get
				Return New SqlParameter("@Preferences", SqlDbType.Int, 50)
			End Get
		End Property
		
	End Class
	#End Region	

#Region "ColumnNames"
	''' <summary>
	''' Constants for the four database column names. They key every Get/Set call, parameter
	''' SourceColumn and condition in this class.
	''' </summary>
	Public class ColumnNames
		
		Public Const PrintPreferencesId As String = "PrintPreferencesId"
		Public Const BidId As String = "BidId"
		Public Const Preferences As String = "Preferences"
		Public Const Document As String = "Document"

		''' <summary>
		''' The lookup table is built once on the first call, under a lock on the ColumnNames type.
		''' Each column maps to the property with the same spelling.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(PrintPreferencesId) = ColumnNames.PrintPreferencesId
				ht(BidId) = ColumnNames.BidId
				ht(Preferences) = ColumnNames.Preferences
				ht(Document) = ColumnNames.Document

			End If
			End SyncLock
			
			Return CStr(ht(columnName))

		End Function
		
		Shared Private ht As Hashtable = Nothing		
				
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Inverse of ColumnNames.ToPropertyName, built lazily in the same way. Because the names
	''' match, ToColumnName("BidId") returns "BidId".
	''' </summary>
	Public class PropertyNames
		
		Public Const PrintPreferencesId As String = "PrintPreferencesId"
		Public Const BidId As String = "BidId"
		Public Const Preferences As String = "Preferences"
		Public Const Document As String = "Document"

		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(PrintPreferencesId) = _PrintPreferences.ColumnNames.PrintPreferencesId
				ht(BidId) = _PrintPreferences.ColumnNames.BidId
				ht(Preferences) = _PrintPreferences.ColumnNames.Preferences
				ht(Document) = _PrintPreferences.ColumnNames.Document

			End If
			End SyncLock
			
			Return CStr(ht(propertyName))

		End Function
		
		Shared Private ht As Hashtable = Nothing		
				
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-form properties declared below, each being the property name with an
	''' s_ prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const PrintPreferencesId As String = "s_PrintPreferencesId"
		Public Const BidId As String = "s_BidId"
		Public Const Preferences As String = "s_Preferences"
		Public Const Document As String = "s_Document"

	End Class
	#End Region		


	''' <summary>
	''' Typed accessors read and write the current row's column through the base entity by column
	''' name.
	''' </summary>
	Public Overridable Property PrintPreferencesId As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.PrintPreferencesId)
			
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.PrintPreferencesId, Value)
		End Set
	End Property
	
	''' <summary>
	''' Declared as string but read and written with the integer accessors, so VB converts the value
	''' on each call. A value being set must be text that converts to an integer, such as "42".
	''' </summary>
	Public Overridable Property BidId As string
		Get
			Return MyBase.GetInteger(ColumnNames.BidId)
			
		End Get
		Set(ByVal Value As string)
			MyBase.SetInteger(ColumnNames.BidId, Value)
		End Set
	End Property
	
	Public Overridable Property Document As string
		Get
			Return MyBase.GetString(ColumnNames.Document)
			
		End Get
		Set(ByVal Value As string)
			MyBase.SetString(ColumnNames.Document, Value)
		End Set
	End Property
	
	''' <summary>
	''' Same string-over-integer arrangement as BidId.
	''' </summary>
	Public Overridable Property Preferences As string
		Get
			Return MyBase.GetInteger(ColumnNames.Preferences)
			
		End Get
		Set(ByVal Value As string)
			MyBase.SetInteger(ColumnNames.Preferences, Value)
		End Set
	End Property
	
	
	''' <summary>
	''' String form of the column. A null column reads as an empty string, and assigning an empty
	''' string sets the column to null rather than to a value.
	''' </summary>
	Public Overridable Property s_PrintPreferencesId As String
		Get
			If Me.IsColumnNull(ColumnNames.PrintPreferencesId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.PrintPreferencesId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.PrintPreferencesId)
			Else
				' Other text goes through SetIntegerAsString, and its result is assigned back
				' through the typed property. For example, "7" stores 7, while "" makes the column
				' null, so the property then reads back as "".
				Me.PrintPreferencesId = MyBase.SetIntegerAsString(ColumnNames.PrintPreferencesId, Value)
			End If
		End Set
	End Property
	
	Public Overridable Property s_BidId As String
		Get
			If Me.IsColumnNull(ColumnNames.BidId) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.BidId)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.BidId)
			Else
				Me.BidId = MyBase.SetIntegerAsString(ColumnNames.BidId, Value)
			End If
		End Set
	End Property
	
	''' <summary>
	''' Document uses the string accessors, so its text is stored as given. Only an exactly empty
	''' string becomes null.
	''' </summary>
	Public Overridable Property s_Document As String
		Get
			If Me.IsColumnNull(ColumnNames.Document) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.Document)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.Document)
			Else
				Me.Document = MyBase.SetStringAsString(ColumnNames.Document, Value)
			End If
		End Set
	End Property
	
	Public Overridable Property s_Preferences As String
		Get
			If Me.IsColumnNull(ColumnNames.Preferences) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.Preferences)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = value Then
				Me.SetColumnNull(ColumnNames.Preferences)
			Else
				Me.Preferences = MyBase.SetIntegerAsString(ColumnNames.Preferences, Value)
			End If
		End Set
	End Property
	

	''' <summary>
	''' Marks PrintPreferencesId as an output parameter after the shared setup. The key produced by
	''' the insert procedure can then flow back into the row's PrintPreferencesId column through its
	''' SourceColumn binding.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd as SqlCommand = new SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PrintPreferencesInsert]"

    	CreateParameters(cmd)
    
		' Parameters.PrintPreferencesId is read here only for its name "@PrintPreferencesId".
		' CreateParameters must already have added that parameter, or this lookup finds nothing to
		' change.
		cmd.Parameters(Parameters.PrintPreferencesId.ParameterName).Direction = ParameterDirection.Output
    
		Return (cmd)

	End Function
	
	''' <summary>
	''' Sends all four columns as input parameters, the key among them.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PrintPreferencesUpdate]"

    	CreateParameters(cmd)

		Return cmd

	End Function
	
	
	''' <summary>
	''' Passes only the key column's current value.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_PrintPreferencesDelete]"
		
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PrintPreferencesId)
		p.SourceColumn = ColumnNames.PrintPreferencesId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
		
	End Function	
	
	''' <summary>
	''' Binds each parameter to its column and to the Current row version, so when the command runs
	''' for a row, each parameter takes that row's current value.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PrintPreferencesId)
		p.SourceColumn = ColumnNames.PrintPreferencesId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Document)
		p.SourceColumn = ColumnNames.Document
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Preferences)
		p.SourceColumn = ColumnNames.Preferences
		p.SourceVersion = DataRowVersion.Current


	End Sub	

	Private _whereClause As WhereClause = Nothing
	''' <summary>
	''' Created on first read and kept until FlushData clears it, so conditions added through Where
	''' accumulate on the same clause.
	''' </summary>
	Public ReadOnly Property Where As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = new WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	
	Private _aggregateClause As AggregateClause = Nothing
	''' <summary>
	''' Same lazy lifetime as Where, also cleared by FlushData.
	''' </summary>
	Public  ReadOnly Property Aggregate As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = new AggregateClause(Me)
			End If
		
			Return _aggregateClause
		End Get
	End Property
	
	
End Class
End Namespace
