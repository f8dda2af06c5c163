Namespace PelviVio
''' <summary>
''' Adds no members; everything comes from the inherited Data._TaxRegion class.
''' </summary>
Public Class TaxRegion
	Inherits Data._TaxRegion


End Class
End Namespace
