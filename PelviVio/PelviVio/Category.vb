Namespace PelviVio
''' <summary>
''' The concrete Category entity over the generated _Category.
''' </summary>
Public Class Category
	Inherits _Category

	Public Function LoadCategoryByName(ByVal Name As String) As Boolean
		Return MyBase.LoadFromRawSql("Select * from Category where [Name]={0}", Name)
	End Function

End Class
End Namespace
