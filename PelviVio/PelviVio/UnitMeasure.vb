Imports MyGeneration.dOOdads
Imports PelviVio.Business
Namespace PelviVio
Public Class UnitMeasure
	Inherits Data._UnitMeasure
	''' <summary>
	''' Declared without As, so the base DataTable is returned typed as Object.
	''' </summary>
	Function DataTable()
		Return MyBase.DataTable
	End Function
	Public Overloads Function LoadByUnitTypeName(unitMeasureName As String) As Boolean
		' Matches UnitMeasureName exactly; the argument fills the {0} placeholder.
		Dim sql As String = "Select * from UnitMeasure where UnitMeasureName = {0}"
		Dim result As Boolean = MyBase.LoadFromRawSql(sql, unitMeasureName)
		Return result
	End Function

End Class
End Namespace
