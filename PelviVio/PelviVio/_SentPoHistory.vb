Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the SentPoHistory table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _SentPoHistory
	Inherits SqlClientEntity

	Public Sub New()
		Me.QuerySource = "SentPoHistory"
		Me.MappingName = "SentPoHistory"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

#Region "Parameters"
	Protected Class Parameters

		Public Shared ReadOnly Property SentPoHistoryId() As SqlParameter
			Get
				Return New SqlParameter("@SentPoHistoryId", SqlDbType.Int, 0)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	Public Class ColumnNames

		Public Const SentPoHistoryId As String = "SentPoHistoryId"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property SentPoHistoryId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.SentPoHistoryId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.SentPoHistoryId, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; SentPoHistoryId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_SentPoHistoryInsert]"

		CreateParameters(cmd)

		cmd.Parameters(Parameters.SentPoHistoryId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_SentPoHistoryUpdate]"

		CreateParameters(cmd)

		Return cmd

	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_SentPoHistoryDelete]"

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SentPoHistoryId)
		p.SourceColumn = ColumnNames.SentPoHistoryId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.SentPoHistoryId)
		p.SourceColumn = ColumnNames.SentPoHistoryId
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
