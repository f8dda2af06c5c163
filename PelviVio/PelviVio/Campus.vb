Namespace PelviVio
''' <summary>
''' The concrete Campus entity over the generated _Campus.
''' </summary>
Public Class Campus
	Inherits _Campus

	''' <summary>
	''' Copies campus CampusId to client ClientId. Only the copy stays loaded, so CampusId then
	''' gives the new campus's id.
	''' </summary>
	Public Sub CopyCampus(ByVal ClientId As Integer, ByVal CampusId As Integer)
		Dim source As New Campus
		source.LoadByPrimaryKey(CampusId)
		Me.AddNew()
		Me.ClientId = ClientId
		Me.s_Campus = source.s_Campus
		Me.s_CampusName = source.s_CampusName
		Me.s_Description = source.s_Description
		Me.Save()
	End Sub

End Class
End Namespace
