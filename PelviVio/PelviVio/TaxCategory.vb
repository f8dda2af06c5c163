Namespace PelviVio
''' <summary>
''' Adds no members; everything comes from the inherited Data._TaxCategory class.
''' </summary>
Public Class TaxCategory
    Inherits Data._TaxCategory
End Class
End Namespace
