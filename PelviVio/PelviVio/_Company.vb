Imports System.Collections.Specialized
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Generated-style base for the Company table, written for this build from its callers (the
''' original generated file is missing): only the columns they use and the procedures Save runs.
''' </summary>
Public MustInherit Class _Company
	Inherits SqlClientEntity

	''' <summary>
	''' Both the query source and the mapping name are set to the bare table name, with no schema
	''' prefix, unlike the procedure names, which start with SchemaStoredProcedure.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "Company"
		Me.MappingName = "Company"
	End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every read, because a SqlParameter can belong to
	''' only one parameter collection; one shared instance would make the second command's Add
	''' throw.
	''' </summary>
	Protected Class Parameters

		Public Shared ReadOnly Property CompanyId() As SqlParameter
			Get
				Return New SqlParameter("@CompanyId", SqlDbType.Int, 0)
			End Get
		End Property

		Public Shared ReadOnly Property Location() As SqlParameter
			Get
				' Size 25 caps the text sent: a 30-character Location reaches the procedure as its
				' first 25 characters.
				Return New SqlParameter("@Location", SqlDbType.NVarChar, 25)
			End Get
		End Property

		Public Shared ReadOnly Property LocationCode() As SqlParameter
			Get
				Return New SqlParameter("@LocationCode", SqlDbType.NVarChar, 25)
			End Get
		End Property

	End Class
#End Region

#Region "ColumnNames"
	''' <summary>
	''' Each string is the row column that a typed property reads and writes, and also the
	''' SourceColumn of its parameter, so one constant drives both bindings.
	''' </summary>
	Public Class ColumnNames

		Public Const CompanyId As String = "CompanyId"
		Public Const Location As String = "Location"
		Public Const LocationCode As String = "LocationCode"

	End Class
#End Region

#Region "Properties"
	Public Overridable Property CompanyId() As Integer
		Get
			Return MyBase.GetInteger(ColumnNames.CompanyId)
		End Get
		Set(ByVal Value As Integer)
			MyBase.SetInteger(ColumnNames.CompanyId, Value)
		End Set
	End Property

	Public Overridable Property Location() As String
		Get
			Return MyBase.GetString(ColumnNames.Location)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.Location, Value)
		End Set
	End Property

	Public Overridable Property LocationCode() As String
		Get
			Return MyBase.GetString(ColumnNames.LocationCode)
		End Get
		Set(ByVal Value As String)
			MyBase.SetString(ColumnNames.LocationCode, Value)
		End Set
	End Property
#End Region

#Region "Stored Procedure Params"
	''' <summary>
	''' The insert sends every column; CompanyId is then made an output parameter, so the procedure
	''' hands the new id back into the row.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CompanyInsert]"

		CreateParameters(cmd)

		' A throwaway parameter is created here only to get the name "@CompanyId", which finds the
		' one CreateParameters added; if that call were moved below this line, the name would be
		' missing and the indexer would throw.
		cmd.Parameters(Parameters.CompanyId.ParameterName).Direction = ParameterDirection.Output
		Return cmd

	End Function

	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CompanyUpdate]"

		' Update sends the same three parameters, with CompanyId left as Input so the key goes in
		' rather than coming back.
		CreateParameters(cmd)

		Return cmd

	End Function

	Protected Overrides Function GetDeleteCommand() As IDbCommand

		Dim cmd As SqlCommand = New SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_CompanyDelete]"

		Dim p As SqlParameter
		' Delete binds only the key, so it adds one parameter itself instead of calling
		' CreateParameters.
		p = cmd.Parameters.Add(Parameters.CompanyId)
		p.SourceColumn = ColumnNames.CompanyId
		p.SourceVersion = DataRowVersion.Current

		Return cmd

	End Function

	Private Sub CreateParameters(ByVal cmd As SqlCommand)

		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.CompanyId)
		p.SourceColumn = ColumnNames.CompanyId
		' Current sends the row's edited values rather than the ones first loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Location)
		p.SourceColumn = ColumnNames.Location
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LocationCode)
		p.SourceColumn = ColumnNames.LocationCode
		p.SourceVersion = DataRowVersion.Current

	End Sub
#End Region

End Class
End Namespace
