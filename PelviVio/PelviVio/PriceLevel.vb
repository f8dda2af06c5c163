Imports PelviVio.Data
Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class PriceLevel
    Inherits _PriceLevel   'DO NOT REMOVE THIS ANNOTATION Default-Page Inherits PelviVio.Data._Default


    ''' <summary>
    ''' Returns Object because no type is declared.
    ''' </summary>
    Public Function DataTable()
        Return MyBase.DataTable
    End Function
 
End Class


End Namespace
