Namespace PelviVio
''' <summary>
''' The concrete Address entity over the generated Data._Address (ClientAccount's Work and Billing).
''' </summary>
Public Class Address
	Inherits Global.PelviVio.Data._Address

End Class
End Namespace
