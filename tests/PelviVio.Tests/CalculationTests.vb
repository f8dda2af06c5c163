Imports PelviVio.PelviVio

' Calculations, ZipMan and UserComposite, through PelviVio's own classes;
' no database is touched.
Public Class CalculationTests

    <Fact>
    Public Sub TotalPriceAddsCableAndShippingToSellPriceWithNullAsZero()
        Dim p As New Product
        p.AddNew()
        p.SellPrice = 100D
        p.s_CableHard = "5.5"
        p.s_Shipping = ""
        ' Sell price 100, plus cable 5.5, plus shipping that is empty and so counts as zero, gives
        ' 105.5.
        Assert.Equal(105.5D, p.ComputeTotalPrice())
    End Sub

    <Fact>
    Public Sub MarginAndMarkupConvertBothWaysAndFullMarginGivesZero()
        ' True turns markup into margin: markup 25 on cost 100 is 25 out of a price of 125, a
        ' margin of 20. False turns margin 20 back into markup 25, which is 20 over the remaining
        ' 80.
        Assert.Equal(20D, BasePage.MarginMarkupConversion(25D, True))
        Assert.Equal(25D, BasePage.MarginMarkupConversion(20D, False))
        ' A margin of 100 leaves nothing of the price as cost, and the conversion answers 0 rather
        ' than failing.
        Assert.Equal(0D, BasePage.MarginMarkupConversion(100D, False))
    End Sub

    <Fact>
    Public Sub ZipManRoundTripsAndAnswersNothingWithNothing()
        Dim zip As New ZipMan
        ' Five thousand repeated characters give input that has to shrink when compressed.
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(New String("x"c, 5000) & "<PatronLicense/>")
        Dim packed As Byte() = zip.Compress(data)
        Assert.True(packed.Length < data.Length)
        Assert.Equal(data, zip.Decompress(packed))
        Assert.Null(zip.Compress(Nothing))
        Assert.Null(zip.Decompress(Nothing))
    End Sub

    <Fact>
    Public Sub UserCompositeGivesNameByIdAndIdByName()
        Dim users As New Dictionary(Of String, UserComposite)
        users.Add("7", New UserComposite With {.UserId = "7", .UserName = "ann"})
        users.Add("9", New UserComposite With {.UserId = "9", .UserName = "bob"})
        Assert.Equal("bob", UserComposite.GetUserName("9", users))
        Assert.Equal("7", UserComposite.GetUserId("ann", users))
        ' An unknown name yields an empty string, not Nothing.
        Assert.Equal("", UserComposite.GetUserId("eve", users))
    End Sub

End Class
