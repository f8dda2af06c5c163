' Maps the SalesStage table, with its columns SalesStageID, SalesStage and Probability, onto a
' dOOdads SqlClientEntity. Loads, inserts, updates and deletes go through stored procedures whose
' names get the SchemaStoredProcedure prefix. Where and Aggregate clause objects are created
' lazily and add parameters to the entity's Query on first use. FlushData discards them. Typed and
' string properties read and write the current row, and the nested name classes map columns to
' properties.
Imports System.Data, MyGeneration.dOOdads
Imports System.Collections.Specialized

Namespace PelviVio
Public MustInherit Class _SalesStage
	Inherits SqlClientEntity

	''' <summary>
	''' The table name serves as both the query source and the mapping name.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "SalesStage"
		Me.MappingName = "SalesStage"
	End Sub

	''' <summary>
	''' Only calls the base, so new rows get no extra defaults.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' The clause objects are dropped before the base flush so that their cached parameters are not
	''' reused afterwards, and the next Where or Aggregate access builds fresh ones.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub

	Public Function LoadAll() As Boolean
		Dim parameterList As ListDictionary = Nothing
		' A Nothing list runs the procedure with no parameters, and the whole prefixed name is
		' wrapped in brackets.
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SalesStageLoadAll]", parameterList, CommandType.StoredProcedure)
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal SalesStageID As Integer) As Boolean
		Dim parameterList As ListDictionary = New ListDictionary
		parameterList.Add(Parameters.SalesStageID, SalesStageID)
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_SalesStageLoadByPrimaryKey]", parameterList, CommandType.StoredProcedure)
	End Function

#Region "WhereClause"
	''' <summary>
	''' Filter builder bound to one entity. Its column properties add a WhereParameter once and
	''' return the same one on later reads.
	''' </summary>
	Public Class WhereClause

		Public Sub New(ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub

		''' <summary>
		''' Created once per clause and reused.
		''' </summary>
		Public ReadOnly Property TearOff() As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = New TearOffWhereParameter(Me)
				End If
				Return _tearOff
			End Get
		End Property

#Region "TearOff's"
		''' <summary>
		''' Each property read creates a new WhereParameter and adds it to the query, so reading a
		''' column twice adds two conditions. This lets one column be filtered twice, as for a
		''' range.
		''' </summary>
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property SalesStageID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SalesStageID, Parameters.SalesStageID)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SalesStage() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.SalesStage, Parameters.SalesStage)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Probability() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.Probability, Parameters.Probability)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause As WhereClause
		End Class
#End Region

		''' <summary>
		''' The first read goes through TearOff and is kept, so later reads add nothing more to the
		''' query.
		''' </summary>
		Public ReadOnly Property SalesStageID() As WhereParameter
			Get
				If _SalesStageID_W Is Nothing Then
					_SalesStageID_W = TearOff.SalesStageID
				End If
				Return _SalesStageID_W
			End Get
		End Property

		Public ReadOnly Property SalesStage() As WhereParameter
			Get
				If _SalesStage_W Is Nothing Then
					_SalesStage_W = TearOff.SalesStage
				End If
				Return _SalesStage_W
			End Get
		End Property

		Public ReadOnly Property Probability() As WhereParameter
			Get
				If _Probability_W Is Nothing Then
					_Probability_W = TearOff.Probability
				End If
				Return _Probability_W
			End Get
		End Property

		Private _SalesStageID_W As WhereParameter = Nothing
		Private _SalesStage_W As WhereParameter = Nothing
		Private _Probability_W As WhereParameter = Nothing

		''' <summary>
		''' Both the cached parameters and the query's where list are cleared. Clearing only one
		''' would leave the properties returning parameters that are no longer in the query, or the
		''' query keeping filters that can no longer be reached.
		''' </summary>
		Public Sub WhereClauseReset()

			_SalesStageID_W = Nothing
			_SalesStage_W = Nothing
			_Probability_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub

		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
	End Class

	''' <summary>
	''' Built on first access and kept until FlushData clears it.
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

#Region "AggregateClause"
	''' <summary>
	''' Aggregate builder that follows the same pattern as WhereClause. Each column's
	''' AggregateParameter is added to the query on first read and cached.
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
		''' <summary>
		''' Each read adds a new AggregateParameter to the query, so reading one column twice yields
		''' two aggregates.
		''' </summary>
		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub

			Public ReadOnly Property SalesStageID() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SalesStageID, Parameters.SalesStageID)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property SalesStage() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SalesStage, Parameters.SalesStage)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property Probability() As AggregateParameter
				Get
					Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Probability, Parameters.Probability)
					Me._clause._entity.Query.AddAggregateParameter(where)
					Return where
				End Get
			End Property


			Private _clause As AggregateClause
		End Class
#End Region

		Public ReadOnly Property SalesStageID() As AggregateParameter
			Get
				If _SalesStageID_W Is Nothing Then
					_SalesStageID_W = TearOff.SalesStageID
				End If
				Return _SalesStageID_W
			End Get
		End Property

		Public ReadOnly Property SalesStage() As AggregateParameter
			Get
				If _SalesStage_W Is Nothing Then
					_SalesStage_W = TearOff.SalesStage
				End If
				Return _SalesStage_W
			End Get
		End Property

		Public ReadOnly Property Probability() As AggregateParameter
			Get
				If _Probability_W Is Nothing Then
					_Probability_W = TearOff.Probability
				End If
				Return _Probability_W
			End Get
		End Property

		Private _SalesStageID_W As AggregateParameter = Nothing
		Private _SalesStage_W As AggregateParameter = Nothing
		Private _Probability_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and the query's aggregate list together, for the same
		''' reason as WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

			_SalesStageID_W = Nothing
			_SalesStage_W = Nothing
			_Probability_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub

		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	End Class

	''' <summary>
	''' Created lazily and discarded by FlushData.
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
	''' Uses the same parameters as an update, but makes SalesStageID an output. The value the
	''' procedure returns can then flow back into the row's SalesStageID column through its
	''' SourceColumn.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SalesStageInsert]"

		CreateParameters(cmd)

		cmd.Parameters(Parameters.SalesStageID.ParameterName).Direction = ParameterDirection.Output

		Return cmd

	End Function

	''' <summary>
	''' All three columns are sent as inputs, including SalesStageID.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SalesStageUpdate]"

		CreateParameters(cmd)

		Return cmd

	End Function

	''' <summary>
	''' Only the key column is bound, because deleting needs nothing else.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_SalesStageDelete]"

		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.SalesStageID)
		p.SourceColumn = ColumnNames.SalesStageID
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	''' <summary>
	''' Binds each parameter to its column with the Current row version, so the adapter fills each
	''' value from the row being saved.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlClient.SqlCommand)

		Dim p As SqlClient.SqlParameter
		p = cmd.Parameters.Add(Parameters.SalesStageID)
		p.SourceColumn = ColumnNames.SalesStageID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SalesStage)
		p.SourceColumn = ColumnNames.SalesStage
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Probability)
		p.SourceColumn = ColumnNames.Probability
		p.SourceVersion = DataRowVersion.Current

	End Sub

#Region "Where Clause Properties"

	''' <summary>
	''' Reads and writes the current row's column through the base typed accessors.
	''' </summary>
	Public Overridable Property SalesStageID() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.SalesStageID)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.SalesStageID, Value)
		End Set
	End Property

	Public Overridable Property SalesStage() As String
		Get
			Return MyBase.GetString(ColumnNames.SalesStage)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.SalesStage, Value)
		End Set
	End Property

	Public Overridable Property Probability() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.Probability)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.Probability, Value)
		End Set
	End Property

#End Region

#Region "String Properties"

	''' <summary>
	''' An empty string maps to a database null both ways. Any other text is converted by the base
	''' and then stored through the typed property, so "" clears the column and "75" sets it to 75.
	''' </summary>
	Public Overridable Property s_SalesStageID() As String
		Get
			If Me.IsColumnNull(ColumnNames.SalesStageID) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.SalesStageID)
			End If
		End Get
		Set(ByVal Value As String)
			If Value = String.Empty Then
				Me.SetColumnNull(ColumnNames.SalesStageID)
			Else
				Me.SalesStageID = MyBase.SetIntegerAsString(ColumnNames.SalesStageID, Value)
			End If
		End Set
	End Property

	''' <summary>
	''' Same null mapping as the numeric string properties: an empty string stores null.
	''' </summary>
	Public Overridable Property s_SalesStage() As String
		Get
			If Me.IsColumnNull(ColumnNames.SalesStage) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.SalesStage)
			End If
		End Get
		Set(ByVal Value As String)
			If Value = String.Empty Then
				Me.SetColumnNull(ColumnNames.SalesStage)
			Else
				Me.SalesStage = MyBase.SetStringAsString(ColumnNames.SalesStage, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Probability() As String
		Get
			If Me.IsColumnNull(ColumnNames.Probability) Then
				Return String.Empty
			Else
				Return MyBase.GetIntegerAsString(ColumnNames.Probability)
			End If
		End Get
		Set(ByVal Value As String)
			If Value = String.Empty Then
				Me.SetColumnNull(ColumnNames.Probability)
			Else
				Me.Probability = MyBase.SetIntegerAsString(ColumnNames.Probability, Value)
			End If
		End Set
	End Property

#End Region

#Region "Parameters"
	''' <summary>
	''' Each property returns a new SqlParameter. A SqlParameter can sit in only one collection, so
	''' commands and parameter lists never share an instance.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property SalesStageID As SqlClient.SqlParameter
			Get
				Return New SqlClient.SqlParameter("@SalesStageID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property SalesStage As SqlClient.SqlParameter
			Get
				' Matches a VarChar column of up to 100 characters.
				Return New SqlClient.SqlParameter("@SalesStage", SqlDbType.VarChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property Probability As SqlClient.SqlParameter
			Get
				Return New SqlClient.SqlParameter("@Probability", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	Public Class ColumnNames

		Public Const SalesStageID As String = "SalesStageID"
		Public Const SalesStage As String = "SalesStage"
		Public Const Probability As String = "Probability"

		''' <summary>
		''' Builds the lookup table once, under a lock on the type. Column and property names are
		''' identical here, so known names map to themselves, and an unknown name returns Nothing
		''' from the Hashtable.
		''' </summary>
		Public Shared Function ToPropertyName(ByVal columnName As String) As String
			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
				ht = New Hashtable
				ht(SalesStageID) = SalesStageID
				ht(SalesStage) = SalesStage
				ht(Probability) = Probability
			End If
			End SyncLock
			Return ht(columnName)
		End Function

		Private Shared ht As Hashtable = Nothing
	End Class
#End Region

#Region "PropertyNames"
	Public Class PropertyNames

		Public Const SalesStageID As String = "SalesStageID"
		Public Const SalesStage As String = "SalesStage"
		Public Const Probability As String = "Probability"

		''' <summary>
		''' Same lazy, locked build as ToPropertyName. Property names map to the identical column
		''' names.
		''' </summary>
		Public Shared Function ToColumnName(ByVal propertyName As String) As String
			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
				ht = New Hashtable
				ht(SalesStageID) = SalesStageID
				ht(SalesStage) = SalesStage
				ht(Probability) = Probability
			End If
			End SyncLock
			Return ht(propertyName)
		End Function

		Private Shared ht As Hashtable = Nothing
	End Class
#End Region

#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, for code that refers to them by name.
	''' </summary>
	Public Class StringPropertyNames

		Public Const SalesStageID As String = "s_SalesStageID"
		Public Const SalesStage As String = "s_SalesStage"
		Public Const Probability As String = "s_Probability"

	End Class
#End Region

End Class
End Namespace
