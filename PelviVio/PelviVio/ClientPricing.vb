Imports System
Imports System.Data.SqlClient

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Global. resolves PelviVio.Data from the root namespace, not relative to PelviVio.PelviVio.
''' </summary>
Public Class ClientPricing
    Inherits Global.PelviVio.Data._ClientPricing

	Public Sub New()
    End Sub        
End Class
End Namespace
