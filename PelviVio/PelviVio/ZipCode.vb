' Exposes Data._ZipCode under the PelviVio namespace without adding any members.
Namespace PelviVio
Public Class ZipCode
    Inherits Global.PelviVio.Data._ZipCode
End Class
End Namespace
