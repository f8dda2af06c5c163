' Adds nothing to its base class; all members are inherited.
Imports System.Data.SqlClient

Namespace PelviVio
Public Class ProductSearchLog
	Inherits _ProductSearchLog

End Class
End Namespace
