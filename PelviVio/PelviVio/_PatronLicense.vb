Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the PatronLicense table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _PatronLicense
	Inherits SqlClientEntity

	''' <summary>
	''' The query source and the mapping name are the plain table name, while the procedures are
	''' prefixed with SchemaStoredProcedure.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "PatronLicense"
		Me.MappingName = "PatronLicense"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

#Region "Parameters"
	''' <summary>
	''' A new SqlParameter comes back on every read, because one parameter object cannot be added to
	''' two commands' collections.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property PatronLicenseId() As SqlParameter
			Get
				Return New SqlParameter("@PatronLicenseId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property PatronId() As SqlParameter
			Get
				Return New SqlParameter("@PatronId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property HardwareId() As SqlParameter
			Get
				' HardwareId is capped at 100 characters: a 120-character value reaches the
				' procedure as its first 100.
				Return New SqlParameter("@HardwareId", SqlDbType.NVarChar, 100)
			End Get
		End Property

		''' <summary>
		''' Bit pairs with the Boolean property StandardEd, so True and False travel as 1 and 0;
		''' size 0 is ignored for this fixed-size type.
		''' </summary>
		Public Shared ReadOnly Property StandardEd() As SqlParameter
			Get
				Return New SqlParameter("@StandardEd", SqlDbType.Bit, 0)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	''' <summary>
	''' One string per column names both the row column used by the typed properties and the
	''' SourceColumn bound by each parameter.
	''' </summary>
	Public Class ColumnNames

		Public Const PatronLicenseId As String = "PatronLicenseId"
		Public Const PatronId As String = "PatronId"
		Public Const HardwareId As String = "HardwareId"
		Public Const StandardEd As String = "StandardEd"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property PatronLicenseId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.PatronLicenseId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.PatronLicenseId, Value)
		End Set
	End Property

	Public Overridable Property PatronId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.PatronId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.PatronId, Value)
		End Set
	End Property

	Public Overridable Property HardwareId() As String
		Get
			Return MyBase.GetString(ColumnNames.HardwareId)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.HardwareId, Value)
		End Set
	End Property

	Public Overridable Property StandardEd() As Boolean
		Get
			Return MyBase.GetBoolean(ColumnNames.StandardEd)
		End Get
		Set(ByVal Value As Boolean)
			MyBase.SetBoolean(ColumnNames.StandardEd, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; PatronLicenseId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronLicenseInsert]"

		CreateParameters(cmd)

		' The new parameter here only supplies the name "@PatronLicenseId" for the lookup; the
		' copy it finds exists only because CreateParameters ran just before, and without it the
		' indexer throws.
		cmd.Parameters(Parameters.PatronLicenseId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronLicenseUpdate]"

		' Update sends all four columns, and PatronLicenseId keeps the Input direction, so the key
		' is passed in, not returned.
		CreateParameters(cmd)

		Return cmd

	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_PatronLicenseDelete]"

		Dim p As SqlParameter
		' Delete binds just the key, adding it directly instead of through CreateParameters.
		p = cmd.Parameters.Add(Parameters.PatronLicenseId)
		p.SourceColumn = ColumnNames.PatronLicenseId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.PatronLicenseId)
		p.SourceColumn = ColumnNames.PatronLicenseId
		' With the Current version, each parameter sends the row's edited value rather than the
		' value as first loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.PatronId)
		p.SourceColumn = ColumnNames.PatronId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.HardwareId)
		p.SourceColumn = ColumnNames.HardwareId
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.StandardEd)
		p.SourceColumn = ColumnNames.StandardEd
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
