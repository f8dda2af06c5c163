Namespace PelviVio
''' <summary>
''' Adds nothing. Global reaches the outer PelviVio namespace, not PelviVio.PelviVio.
''' </summary>
Public Class ClientAttribute
    Inherits Global.PelviVio.Data._ClientAttribute
End Class
End Namespace
