''' <summary>
''' Walks the data layer from an empty database. A client is saved first so that its generated
''' ClientId can own a bid. The bid's BidId then owns two items, and the bid is read back by key.
''' DuplicateBid then copies the bid for the same client, and the copy's items are listed by walking
''' the loaded rows until EOF.
''' </summary>
Module Program

    ' Creates a client and a bid with two items on the SQL Server stand-in, loads the bid back by
    ' its key and duplicates it with Bid.DuplicateBid.
    Sub Main()
        ' Removing the file lets each run start from an empty database.
        File.Delete("PelviVioExample.db")

        Dim cli As New Client
        cli.AddNew()
        cli.ClName = "Riverside Clinic"
        cli.CoName = "Riverside Clinic"
        cli.Save()

        Dim bid As New Bid
        bid.AddNew()
        bid.BidNumber = 1
        bid.BidName = "Waiting room audio"
        bid.ClientNum = cli.ClientId
        bid.Save()
        Console.WriteLine("Saved client {0} and bid {1}", cli.ClientId, bid.BidId)

        Dim items As New BidItems
        For Each model In {"SPK-200", "AMP-40"}
            ' One BidItems object holds both rows: each AddNew appends a row, and the following
            ' Save writes it.
            items.AddNew()
            items.BidId = bid.BidId
            items.ProductModel = model
            items.RoomName = "Waiting room"
            items.Quantity = 2
            items.UnitPrice = 150D
            items.Save()
        Next

        Dim loaded As New Bid
        loaded.LoadByPrimaryKey(bid.BidId)
        Console.WriteLine("Loaded bid {0} '{1}', number {2}, client {3}", loaded.BidId, loaded.BidName, loaded.BidNumber, loaded.ClientNum)

        Dim copy As New Bid
        ' The first flag after the name is False here, so prices are not updated; DataLayerTests
        ' sets it True to have the copy's totals counted again.
        copy.DuplicateBid(bid.BidId, cli.ClientId, "Waiting room audio (copy)", False, True, True, False, False, False, False)
        Console.WriteLine("Duplicated as bid {0} '{1}', number {2}, client {3}", copy.BidId, copy.BidName, copy.BidNumber, copy.ClientNum)

        Dim copiedItems As New BidItems
        ' True bypasses the lookup cache, so the rows DuplicateBid has just written are read.
        copiedItems.LoadByBidId(copy.BidId, True)
        While Not copiedItems.EOF
            Console.WriteLine("  item {0}: {1} x {2} in {3}", copiedItems.BidItemId, copiedItems.Quantity, copiedItems.ProductModel, copiedItems.RoomName)
            copiedItems.MoveNext()
        End While
    End Sub

End Module
