''' <summary>
''' Entries of the entity caches.
''' </summary>
Public Module EntityCache

	''' <summary>
	''' A new entity holding a copy of the source's rows, so that later loads and edits of the source
	''' leave the cached entry as it was loaded.
	''' </summary>
	Public Function CacheCopy(Of T As {MyGeneration.dOOdads.BusinessEntity, New})(ByVal source As T) As T
		Dim entry As New T
		entry.DataTable = source.DataTable.Copy()
		Return entry
	End Function

End Module
