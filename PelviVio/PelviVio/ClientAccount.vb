' Extends the generated client-account entity with two address properties. Each getter loads an
' Address by the id stored in the account on first read, then returns that same instance on later
' reads. Each setter saves the given address, copies its AddressId into the account and saves the
' account.
Imports MyGeneration.dOOdads
Namespace PelviVio
Public Class ClientAccount
    Inherits Global.PelviVio.Data._ClientAccount

    Private _work As Address
    Public Property Work() As Address
        Get
            If _work IsNot Nothing Then
                Return _work
            Else
                Dim o As New Address
                o.LoadByPrimaryKey(MyBase.WorkAddressId)
                _work = o
                Return o
            End If
        End Get
        Set(value As Address)
            ' The address is saved before its AddressId is read, and the account is saved last so
            ' that the copied id is stored.
            value.Save()
            MyBase.WorkAddressId = value.AddressId
            MyBase.Save()
        End Set
    End Property

    Private _billing As Address
    Public Property Billing() As Address
        Get
            If _billing IsNot Nothing Then
                Return _billing
            Else
                Dim o As New Address
                o.LoadByPrimaryKey(MyBase.BillingAddressId)
                _billing = o
                Return o
            End If
        End Get
        Set(value As Address)
            value.Save()
            MyBase.BillingAddressId = value.AddressId
            MyBase.Save()
        End Set
    End Property
    Public Function DataTable()
        Return MyBase.DataTable
    End Function

End Class
End Namespace
