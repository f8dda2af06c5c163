' Adds no members of its own; everything comes from Data._Warehouse.
Imports PelviVio.Data

Namespace PelviVio
Public Class Warehouse
    Inherits Global.PelviVio.Data._Warehouse

End Class
End Namespace
