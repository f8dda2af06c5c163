Namespace PelviVio
''' <summary>
''' Adds no members; everything comes from the inherited Data._TaxValue class.
''' </summary>
Public Class TaxValue
	Inherits Data._TaxValue

End Class
End Namespace
