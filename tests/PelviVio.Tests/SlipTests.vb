Imports System.IO
Imports PelviVio.PelviVio

' The database tests share one stand-in file, which DataLayerTests deletes before each test: run the
' test classes one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Faults mended in PelviVio, on the SQL Server stand-in: the cache entries dropped by
' Bid's and BidItems' ClearUpdatedRecords, and in a portable bid new systems and
' custom phases ranked after the last one, a new product stored with its supplier created once
' (lookups before a create bypass the caches), and the phase error rolled back.
Public Class SlipTests

    ''' <summary>
    ''' This runs before every test, so the database file and the shared Company and Bid caches
    ''' start empty and no entry left from a deleted file can answer.
    ''' </summary>
    Public Sub New()
        File.Delete("PelviVio.Tests.db")
        Company.ClearCache()
        Bid.ClearCache()
    End Sub

    ''' <summary>
    ''' Builds a portable bid with systems VID and NET and the given phase table; both permissions
    ''' are granted, and one test turns the system permission off.
    ''' </summary>
    Private Shared Function Portable(phases As DataTable) As PortableBid
        Dim p As New PortableBid
        p.Client = New Client
        p.Client.AddNew()
        p.Client.ClientId = 77
        p.Client.ClName = "Harbor School"
        p.Bid = New Bid
        p.Bid.AddNew()
        p.Bid.BidName = "Survey"
        p.Bid.IsSystemsAdd = True
        p.Bid.PriceLevelRate = 1D
        p.BidItems = New BidItems
        p.BidSystems = New BidSystems
        p.SystemName = New SystemName
        For Each code In {"VID", "NET"}
            p.SystemName.AddNew()
            p.SystemName.Code = code
            ' Rank is read after AddNew, so VID gets 1 and NET gets 2.
            p.SystemName.Rank = p.SystemName.RowCount
        Next
        p.SystemUserPermission = True
        p.Phase = New Phase
        p.Phase.SetDataTable(phases)
        p.PhaseUserPermission = True
        Return p
    End Function

    <Fact>
    Public Sub NewSystemsAndCustomPhaseTakeTheNextRanks()
        Dim co As New Company
        co.AddNew()
        co.Location = "Main"
        co.Save()
        For i As Integer = 1 To 5
            Dim ph As New Phase
            ph.AddNew()
            ' Three active phases get ranks 1 to 3, and the other two stay inactive with no rank.
            ph.IsActive = i <= 3
            If i <= 3 Then ph.Rank = i
            ph.Save()
        Next
        Dim audio As New SystemName
        audio.AddNew()
        audio.Code = "AUD"
        ' The stored system AUD holds rank 5, the highest rank stored.
        audio.Rank = 5
        audio.Save()
        Dim phases As New DataTable
        phases.Columns.Add("PhaseID", GetType(Integer))
        phases.Columns.Add("DisplayName", GetType(String))
        phases.Columns.Add("Rate", GetType(Decimal))
        ' The custom phase row carries PhaseID 4, the display name Walkthrough and rate 20.
        phases.Rows.Add(4, "Walkthrough", 20D)

        Dim p = Portable(phases)
        Dim clientId, bidId As Integer
        Dim message As String = Nothing
        Assert.True(p.SavePortableBid(clientId, bidId, message))
        ' The portable bid set no Location; after the save it carries Main, the only company's
        ' location.
        Assert.Equal("Main", p.Location)
        Dim sys As New SystemName
        sys.LoadByCode("NET", True)
        ' New systems follow the highest stored rank, 5, so VID becomes 6 and NET becomes 7.
        Assert.Equal(7, sys.Rank)
        Dim walk As New Phase
        walk.LoadByDisplayName("Walkthrough", True)
        Assert.Equal(4, walk.PhaseID)
        ' The custom phase keeps PhaseID 4 and its rate 20, and takes rank 4, the next after the
        ' active phases' highest rank, 3.
        Assert.Equal(4, walk.Rank)
        Assert.Equal(20D, walk.Rate)
    End Sub

    <Fact>
    Public Sub NewProductIsStoredWithItsCategoryMarginAndOneSupplier()
        ' No phase table is given in this test.
        Dim p = Portable(Nothing)
        p.Supplier = New Supplier
        p.Supplier.AddNew()
        p.Supplier.Name = "Acme"
        p.Product = New Product
        p.Product.AddNew()
        p.Product.Model = "SPK-200"
        p.Product.Category = "Speakers"
        ' The product names the same supplier that the portable bid carries.
        p.Product.Supplier = "Acme"
        p.Product.MarkUp = 25D
        Dim clientId, bidId As Integer
        Dim message As String = Nothing
        Assert.True(p.SavePortableBid(clientId, bidId, message))
        Assert.True(New Category().LoadCategoryByName("Speakers"))
        Dim stored As New Product
        stored.LoadByModel("SPK-200", True)
        ' Markup 25 is stored as margin 20, the share that 25 takes of a price of 125.
        Assert.Equal(20D, stored.Margin)
        Dim acme As New Supplier
        acme.LoadSupplierByName("Acme", True)
        ' Acme is stored once, although both the supplier and the product name it.
        Assert.Equal(1, acme.RowCount)
    End Sub

    <Fact>
    Public Sub PhasesWithoutPhaseIdRollTheImportBack()
        ' The phase table has no PhaseID column, which makes the import fail.
        Dim phases As New DataTable
        phases.Columns.Add("DisplayName", GetType(String))
        phases.Rows.Add("Walkthrough")
        Dim clientId, bidId As Integer
        Dim message As String = Nothing
        Dim p = Portable(phases)
        p.SystemUserPermission = False
        Assert.False(p.SavePortableBid(clientId, bidId, message))
        ' The message names the phase step, and the client written before that step is rolled
        ' back.
        Assert.Equal("Error Loading Bid. Custom Phase information bypassed.", message)
        Assert.False(New Client().LoadClientByName("Harbor School"))
    End Sub

    <Fact>
    Public Sub ClearUpdatedRecordsDropsTheCachedBidAndItem()
        Dim b As New Bid
        b.AddNew()
        b.BidName = "Gym"
        b.Save()
        Dim cached As New Bid
        ' This load puts the bid into Bid's cache under the name Gym.
        cached.LoadByBidId(b.BidId)
        b.BidName = "Hall"
        b.Save()
        ' Called on the instance that loaded the bid, this drops the cached entry, so the next
        ' load reads Hall from the database.
        cached.ClearUpdatedRecords()
        Dim fresh As New Bid
        fresh.LoadByBidId(b.BidId)
        Assert.Equal("Hall", fresh.BidName)

        Dim item As New BidItems
        item.AddNew()
        item.BidId = b.BidId
        item.ProductModel = "SPK-200"
        item.Save()
        Dim cachedItem As New BidItems
        ' The item is cached under its BidItemId with model SPK-200 before the model changes.
        cachedItem.LoadByBidItemIdToAssetToken(item.BidItemId)
        item.ProductModel = "AMP-40"
        item.Save()
        ' Dropping the item's entry lets the fresh load see AMP-40.
        cachedItem.ClearUpdatedRecords()
        Dim freshItem As New BidItems
        freshItem.LoadByBidItemIdToAssetToken(item.BidItemId)
        Assert.Equal("AMP-40", freshItem.ProductModel)
    End Sub

End Class
