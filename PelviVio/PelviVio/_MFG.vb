Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the MFG table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _MFG
	Inherits SqlClientEntity

	''' <summary>
	''' Both the query source and the mapping name are set to MFG, so reads and saves target the
	''' same table.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "MFG"
		Me.MappingName = "MFG"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' Passes no parameters to the load-all procedure; the procedure name is the schema prefix plus
	''' proc_MFGLoadAll, wrapped in brackets.
	''' </summary>
	Public Function LoadAll() As Boolean
		Dim params As ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_MFGLoadAll]", params, CommandType.StoredProcedure)
	End Function

#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every call, so every command gets its own
	''' instance and none is shared between commands.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property MfgId() As SqlParameter
			Get
				Return New SqlParameter("@MfgId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property MfgName() As SqlParameter
			Get
				Return New SqlParameter("@MfgName", SqlDbType.NVarChar, 100)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	''' <summary>
	''' These names serve both as the row's column keys in the properties and as SourceColumn when
	''' commands are built.
	''' </summary>
	Public Class ColumnNames

		Public Const MfgId As String = "MfgId"
		Public Const MfgName As String = "MfgName"

	End Class
#End Region

#Region "Properties"
	''' <summary>
	''' Reads and writes MfgId on the current row through the base class's typed accessors.
	''' </summary>
	Public Overridable Property MfgId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.MfgId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.MfgId, Value)
		End Set
	End Property

	Public Overridable Property MfgName() As String
		Get
			Return MyBase.GetString(ColumnNames.MfgName)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.MfgName, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; MfgId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_MFGInsert]"

		CreateParameters(cmd)

		' Finds the MfgId parameter that CreateParameters added by its name, not by a stored
		' reference, since each call to Parameters.MfgId returns a different object.
		cmd.Parameters(Parameters.MfgId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	''' <summary>
	''' The update sends both columns; MfgId is left as an input, so it identifies the row being
	''' changed.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_MFGUpdate]"

		CreateParameters(cmd)

		Return cmd

	End Function

	''' <summary>
	''' The delete needs only the key, so it binds MfgId alone.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_MFGDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.MfgId)
		p.SourceColumn = ColumnNames.MfgId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	''' <summary>
	''' SourceColumn ties each parameter to its row column, and DataRowVersion.Current sends the
	''' edited values rather than the originally loaded ones.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.MfgId)
		p.SourceColumn = ColumnNames.MfgId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MfgName)
		p.SourceColumn = ColumnNames.MfgName
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
