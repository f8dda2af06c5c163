Namespace PelviVio
''' <summary>
''' Adds no members; everything it exposes comes from Data._Tax.
''' </summary>
Public Class Tax
    Inherits Data._Tax


End Class
End Namespace
