Namespace PelviVio
''' <summary>
''' Adds nothing. Global reaches the outer PelviVio namespace holding the generated base.
''' </summary>
Public Class ClientDiscount
    Inherits Global.PelviVio.Data._ClientDiscount
End Class
End Namespace
