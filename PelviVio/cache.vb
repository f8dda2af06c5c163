' Declares a public class named cache that has no members.
Imports Microsoft.VisualBasic

Public Class cache

End Class
