''' <summary>
''' Concrete class that adds no members, so all its behavior comes from _MfgNameMapping.
''' </summary>
Public Class MfgNameMapping
	Inherits _MfgNameMapping

End Class
