Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the JobStatusNotify table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _JobStatusNotify
	Inherits SqlClientEntity

	''' <summary>
	''' The table name is used as is for both the query source and the mapping, without the schema
	''' prefix that the procedure names get.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "JobStatusNotify"
		Me.MappingName = "JobStatusNotify"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

#Region "Parameters"
	''' <summary>
	''' Every read returns a new SqlParameter, because a parameter can sit in only one collection;
	''' the insert, update and delete commands would clash over one shared instance.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property JobStatusNotifyId() As SqlParameter
			Get
				' For Int the size argument is 0, because the type itself fixes the width.
				Return New SqlParameter("@JobStatusNotifyId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property BidId() As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property UserEmail() As SqlParameter
			Get
				' UserEmail is the only VarChar here, so it is sent as non-Unicode text and capped
				' at 200 characters, while JobNameLong is Unicode.
				Return New SqlParameter("@UserEmail", SqlDbType.VarChar, 200)
			End Get
		End Property

		Public Shared ReadOnly Property JobNameLong() As SqlParameter
			Get
				' Size 25 truncates input: a 40-character JobNameLong reaches the procedure as its
				' first 25 characters.
				Return New SqlParameter("@JobNameLong", SqlDbType.NVarChar, 25)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	''' <summary>
	''' These names serve both as the row columns behind the typed properties and as the
	''' SourceColumn values that bind each parameter to the row.
	''' </summary>
	Public Class ColumnNames

		Public Const JobStatusNotifyId As String = "JobStatusNotifyId"
		Public Const BidId As String = "BidId"
		Public Const UserEmail As String = "UserEmail"
		Public Const JobNameLong As String = "JobNameLong"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property JobStatusNotifyId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.JobStatusNotifyId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.JobStatusNotifyId, Value)
		End Set
	End Property

	Public Overridable Property BidId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.BidId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.BidId, Value)
		End Set
	End Property

	Public Overridable Property UserEmail() As String
		Get
			Return MyBase.GetString(ColumnNames.UserEmail)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.UserEmail, Value)
		End Set
	End Property

	Public Overridable Property JobNameLong() As String
		Get
			Return MyBase.GetString(ColumnNames.JobNameLong)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.JobNameLong, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; JobStatusNotifyId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_JobStatusNotifyInsert]"

		CreateParameters(cmd)

		' Only the name "@JobStatusNotifyId" is taken from this new parameter; it finds the copy
		' CreateParameters added, so that call must come first or the indexer throws.
		cmd.Parameters(Parameters.JobStatusNotifyId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_JobStatusNotifyUpdate]"

		' Update reuses all four parameters, and JobStatusNotifyId stays Input so the procedure
		' receives the key instead of returning one.
		CreateParameters(cmd)

		Return cmd

	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_JobStatusNotifyDelete]"

		Dim p As SqlParameter
		' Only the key is bound for delete, so CreateParameters is not used here.
		p = cmd.Parameters.Add(Parameters.JobStatusNotifyId)
		p.SourceColumn = ColumnNames.JobStatusNotifyId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.JobStatusNotifyId)
		p.SourceColumn = ColumnNames.JobStatusNotifyId
		' Each parameter reads the row's Current version, so edits made since loading are what the
		' procedure gets.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.BidId)
		p.SourceColumn = ColumnNames.BidId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.UserEmail)
		p.SourceColumn = ColumnNames.UserEmail
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.JobNameLong)
		p.SourceColumn = ColumnNames.JobNameLong
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
