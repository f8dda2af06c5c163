' Country adds nothing to the generated _Country data class.
Namespace PelviVio

	Public Class Country
		Inherits Global.PelviVio.Data._Country

	End Class

End Namespace
