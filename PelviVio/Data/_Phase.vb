Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace Data
''' <summary>
''' Generated-style base for the Phase table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _Phase
	Inherits SqlClientEntity

	''' <summary>
	''' Both names are set to the Phase table before any load or save, so the base entity's queries
	''' and the DataTable it fills refer to that table.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "Phase"
		Me.MappingName = "Phase"
	End Sub

	''' <summary>
	''' Adds an empty row through the base entity. Its columns stay null until the typed or s_
	''' setters give them values, and Save then sends the row through GetInsertCommand.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' Passing Nothing sends the stored procedure with no parameters. The schema prefix sits inside
	''' the brackets, so the whole name is quoted as one identifier.
	''' </summary>
	Public Function LoadAll() As Boolean
		Dim params As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PhaseLoadAll]", params, CommandType.StoredProcedure)
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal PhaseID As Integer) As Boolean
		Dim params As ListDictionary = New ListDictionary
		params.Add(_Phase.Parameters.PhaseID, PhaseID)
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_PhaseLoadByPrimaryKey]", params, CommandType.StoredProcedure)
	End Function

#Region "Parameters"
	''' <summary>
	''' Every getter builds a new SqlParameter on each read, because a SqlParameter can belong to
	''' only one command's collection. This way the insert, update and delete commands each get
	''' their own instances.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property PhaseID() As SqlParameter
			Get
				Return New SqlParameter("@PhaseID", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property KeyName() As SqlParameter
			Get
				Return New SqlParameter("@KeyName", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property DisplayName() As SqlParameter
			Get
				Return New SqlParameter("@DisplayName", SqlDbType.NVarChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property Cost() As SqlParameter
			Get
				Return New SqlParameter("@Cost", SqlDbType.Money, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Rate() As SqlParameter
			Get
				Return New SqlParameter("@Rate", SqlDbType.Money, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Rank() As SqlParameter
			Get
				Return New SqlParameter("@Rank", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property IsActive() As SqlParameter
			Get
				Return New SqlParameter("@IsActive", SqlDbType.Bit, 0)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	''' <summary>
	''' These names must match the DataTable's column names exactly, because the properties below
	''' and each parameter's SourceColumn look up columns by them.
	''' </summary>
	Public Class ColumnNames

		Public Const PhaseID As String = "PhaseID"
		Public Const KeyName As String = "KeyName"
		Public Const DisplayName As String = "DisplayName"
		Public Const Cost As String = "Cost"
		Public Const Rate As String = "Rate"
		Public Const Rank As String = "Rank"
		Public Const IsActive As String = "IsActive"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property PhaseID() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.PhaseID)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.PhaseID, Value)
		End Set
	End Property

	Public Overridable Property KeyName() As String
		Get
			Return MyBase.GetString(ColumnNames.KeyName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.KeyName, Value)
		End Set
	End Property

	Public Overridable Property DisplayName() As String
		Get
			Return MyBase.GetString(ColumnNames.DisplayName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.DisplayName, Value)
		End Set
	End Property

	Public Overridable Property Cost() As Decimal
		Get
			Return MyBase.GetDecimal(ColumnNames.Cost)
		End Get
		Set(ByVal Value As Decimal)
			MyBase.SetDecimal(ColumnNames.Cost, Value)
		End Set
	End Property

	Public Overridable Property Rate() As Decimal
		Get
			Return MyBase.GetDecimal(ColumnNames.Rate)
		End Get
		Set(ByVal Value As Decimal)
			MyBase.SetDecimal(ColumnNames.Rate, Value)
		End Set
	End Property

	Public Overridable Property Rank() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.Rank)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.Rank, Value)
		End Set
	End Property

	Public Overridable Property IsActive() As Boolean
		Get
			Return MyBase.GetBoolean(ColumnNames.IsActive)
		End Get
		Set(ByVal Value As Boolean)
			MyBase.SetBoolean(ColumnNames.IsActive, Value)
		End Set
	End Property
#End Region

#Region "String Properties"
	''' <summary>
	''' Only DisplayName, Cost and Rate have string forms. An empty string stores a database null,
	''' and a null reads back as an empty string.
	''' </summary>
	Public Overridable Property s_DisplayName() As String
		Get
			If MyBase.IsColumnNull(ColumnNames.DisplayName) Then
				Return String.Empty
			Else
				Return MyBase.GetStringAsString(ColumnNames.DisplayName)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull(ColumnNames.DisplayName)
			Else
				' The value returned by SetStringAsString is written through the typed DisplayName
				' property, so the column is finally set by SetString.
				Me.DisplayName = MyBase.SetStringAsString(ColumnNames.DisplayName, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Cost() As String
		Get
			If MyBase.IsColumnNull(ColumnNames.Cost) Then
				Return String.Empty
			Else
				Return MyBase.GetDecimalAsString(ColumnNames.Cost)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull(ColumnNames.Cost)
			Else
				' Non-empty text is converted by SetDecimalAsString and the result is stored
				' through Cost. The s_Rate setter below works the same way.
				Me.Cost = MyBase.SetDecimalAsString(ColumnNames.Cost, Value)
			End If
		End Set
	End Property

	Public Overridable Property s_Rate() As String
		Get
			If MyBase.IsColumnNull(ColumnNames.Rate) Then
				Return String.Empty
			Else
				Return MyBase.GetDecimalAsString(ColumnNames.Rate)
			End If
		End Get
		Set(ByVal Value As String)
			If String.Empty = Value Then
				MyBase.SetColumnNull(ColumnNames.Rate)
			Else
				Me.Rate = MyBase.SetDecimalAsString(ColumnNames.Rate, Value)
			End If
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; PhaseID is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PhaseInsert]"

		CreateParameters(cmd)

		' The lookup reads only ParameterName, "@PhaseID", from a fresh instance, and uses it to
		' find the parameter that CreateParameters already added.
		cmd.Parameters(Parameters.PhaseID.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	''' <summary>
	''' Update sends every column, including PhaseID, each read from the row's current version, so
	''' the procedure gets the edited values together with the key.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PhaseUpdate]"

		CreateParameters(cmd)

		Return cmd

	End Function

	''' <summary>
	''' Delete sends only PhaseID, the one value needed to identify the row.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PhaseDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PhaseID)
		p.SourceColumn = ColumnNames.PhaseID
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	''' <summary>
	''' SourceColumn ties each parameter to a column of the row being saved. DataRowVersion.Current
	''' makes the adapter send values as last edited rather than as first loaded. The insert and
	''' update commands both call this, so they carry the same seven parameters.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PhaseID)
		p.SourceColumn = ColumnNames.PhaseID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.KeyName)
		p.SourceColumn = ColumnNames.KeyName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.DisplayName)
		p.SourceColumn = ColumnNames.DisplayName
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Cost)
		p.SourceColumn = ColumnNames.Cost
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Rate)
		p.SourceColumn = ColumnNames.Rate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Rank)
		p.SourceColumn = ColumnNames.Rank
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsActive)
		p.SourceColumn = ColumnNames.IsActive
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
