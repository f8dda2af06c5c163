Imports System
Imports Microsoft.VisualBasic

Public Class BasePage

    ''' <summary>
    ''' CalcMargin True turns markup into margin, 25 giving 20; False turns margin into markup, 20
    ''' giving 25.
    ''' </summary>
    Public Shared Function MarginMarkupConversion(FromVal As Decimal, CalcMargin As Boolean) As Decimal
        'Temp call since Margin is equal in everywhere so calculating TO always.
        Dim ReturnVal As New Decimal

        ' Any exception, such as margin 100 dividing by zero, returns 0.
        Try
            If CalcMargin Then
                ReturnVal = (FromVal / (100 + FromVal)) * 100
            Else
                ReturnVal = (FromVal / (100 - FromVal)) * 100
            End If
        Catch ex As Exception
        End Try

        Return ReturnVal
    End Function

End Class
