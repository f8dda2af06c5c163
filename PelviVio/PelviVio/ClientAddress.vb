Namespace PelviVio
''' <summary>
''' Global is needed: a bare PelviVio would resolve to the enclosing PelviVio.PelviVio.
''' </summary>
Public Class ClientAddress
    Inherits Global.PelviVio.Data._ClientAddress
End Class
End Namespace
