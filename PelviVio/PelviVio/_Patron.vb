Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the Patron table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _Patron
	Inherits SqlClientEntity

	Public Sub New()
		Me.QuerySource = "Patron"
		Me.MappingName = "Patron"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

#Region "Parameters"
	Protected Class Parameters

		Public Shared ReadOnly Property PatronId() As SqlParameter
			Get
				Return New SqlParameter("@PatronId", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	Public Class ColumnNames

		Public Const PatronId As String = "PatronId"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property PatronId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.PatronId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.PatronId, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; PatronId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronInsert]"

		CreateParameters(cmd)

		cmd.Parameters(Parameters.PatronId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronUpdate]"

		CreateParameters(cmd)

		Return cmd

	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PatronId)
		p.SourceColumn = ColumnNames.PatronId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PatronId)
		p.SourceColumn = ColumnNames.PatronId
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
