Imports System.IO
Imports PelviVio.PelviVio

' The data layer's work on the SQL Server stand-in. App.config points dbConnection
' at PelviVio.Tests.db; each test deletes it first, so the stand-in opens an empty file with the schema.
Public Class DataLayerTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test and each test
    ''' meets an empty database.
    ''' </summary>
    Public Sub New()
        File.Delete("PelviVio.Tests.db")
    End Sub

    ''' <summary>
    ''' The client is saved at once so that it carries its generated ClientId for bids to reference.
    ''' </summary>
    Private Shared Function NewClient(name As String) As Client
        Dim c As New Client
        c.AddNew()
        c.ClName = name
        c.CoName = name
        c.Save()
        Return c
    End Function

    ''' <summary>
    ''' Every bid made here gets BidNumber 1, so only its name and client tell the bids apart.
    ''' </summary>
    Private Shared Function NewBid(clientId As Integer, name As String) As Bid
        Dim b As New Bid
        b.AddNew()
        b.BidNumber = 1
        b.BidName = name
        b.ClientNum = clientId
        b.Save()
        Return b
    End Function

    <Fact>
    Public Sub EntityIsSavedLoadedByKeyChangedAndDeleted()
        Dim role As New Role
        role.AddNew()
        role.RoleName = "Estimator"
        role.Save()
        ' Save writes the generated key back into the entity, so RoleId is positive as soon as
        ' Save returns.
        Assert.True(role.RoleId > 0)

        Dim loaded As New Role
        Assert.True(loaded.LoadByPrimaryKey(role.RoleId))
        loaded.RoleName = "Installer"
        loaded.Save()
        ' The first instance, reloaded by key, sees the name that the second instance saved.
        Assert.True(role.LoadByPrimaryKey(role.RoleId))
        Assert.Equal("Installer", role.RoleName)

        ' Deleting the row in the DataTable and then saving removes it from the database, so a
        ' fresh load by key finds nothing.
        role.DataTable.Rows(0).Delete()
        role.Save()
        Assert.False(New Role().LoadByPrimaryKey(loaded.RoleId))
    End Sub

    <Fact>
    Public Sub HandWrittenFindersSelectTheirRows()
        ' On an empty table the largest ClientId is reported as 0.
        Assert.Equal(0, New Client().GetMaxClientId())
        Dim cli = NewClient("Harbor School")
        NewBid(cli.ClientId, "Gym")
        NewBid(cli.ClientId, "Hall")
        NewBid(NewClient("Other").ClientId, "Lobby")
        Dim bids As New Bid
        ' Three bids exist, but only two belong to this client; after loading, the current row is
        ' the first of them, Gym.
        Assert.True(bids.LoadByClientId(cli.ClientId))
        Assert.Equal(2, bids.RowCount)
        Assert.Equal("Gym", bids.BidName)

        For Each name In {"ann", "bob"}
            Dim u As New Users
            u.AddNew()
            u.UserName = name
            u.UserPassword = name & "-pw"
            u.Save()
        Next
        Dim user As New Users
        Assert.True(user.LoadByUserNamePassword("bob", "bob-pw"))
        Assert.Equal("bob", user.UserName)
        ' The right name with another user's password matches no row.
        Assert.False(New Users().LoadByUserNamePassword("bob", "ann-pw"))

        For Each name In {"Acme", "Bolt"}
            Dim s As New Supplier
            s.AddNew()
            s.Name = name
            s.Save()
        Next
        Dim sup As New Supplier
        ' The trailing True bypasses the shared cache, as CacheAnswersUntilBypassedOrCleared
        ' shows, so the rows just saved are read.
        Assert.True(sup.LoadSupplierByName("Bolt", True))
        Assert.Equal(1, sup.RowCount)
        Assert.Equal("Bolt", sup.Name)

        Dim token As New QBOToken
        token.AddNew()
        token.CompanyID = "9130347596"
        token.Save()
        Assert.True(New QBOToken().LoadByCompanyId("9130347596", True))
        Dim grid As New GridManager
        grid.AddNew()
        ' An owner containing an apostrophe must still be matched by the finder.
        grid.FormOwner = "O'Brien"
        grid.GridName = "Bids"
        grid.Save()
        Assert.True(New GridManager().LoadByFormOwnerGridName("O'Brien", "Bids", True))
        ' Nothing has stored a RootPath setting in the fresh database, so this lookup fails.
        Assert.False(New GlobalSetting().LoadByParamName("RootPath", True))

        For Each model In {"A1", "B2", "C3", "D4", "E5"}
            Dim p As New Product
            p.AddNew()
            p.Model = model
            p.Save()
        Next
        Dim page As New Product
        ' With five models sorted A1 to E5, these arguments select two rows starting with C3, the
        ' third and fourth.
        Assert.True(page.LoadByPage("", 1, 2, "Model"))
        Assert.Equal(2, page.RowCount)
        Assert.Equal("C3", page.Model)
        Dim finder As New Product
        Assert.True(finder.LoadAllFinder("Model"))
        Assert.Equal(5, finder.RowCount)

        ' A linked item takes the next number after the parent's own linked items only.
        Dim parent As New Product
        parent.AddNew()
        parent.Model = "SPK-200"
        parent.Save()
        ' This creates the first linked item of SPK-200.
        Assert.True(New Product().CreateParentLinkedItem(parent.ProductId))
        Dim wide As New Product
        wide.AddNew()
        ' SPK-200W begins with the parent's model but is not one of the parent's linked items.
        wide.Model = "SPK-200W"
        wide.Save()
        Assert.True(New Product().CreateParentLinkedItem(parent.ProductId))
        ' The second linked item must be SPK-200{2}, with SPK-200W left out of the count.
        Assert.True(New Product().LoadByModel("SPK-200{2}", True))
    End Sub

    <Fact>
    Public Sub CacheAnswersUntilBypassedOrCleared()
        ' The cache is shared by every Supplier, so entries left by earlier tests are dropped
        ' before this test counts rows.
        Supplier.ClearCache()
        Dim s As New Supplier
        s.AddNew()
        s.Name = "Acme"
        s.Save()
        ' This load fills the Acme entry with the single row saved so far.
        Assert.True(New Supplier().LoadSupplierByName("Acme"))
        ' Duplicate adds a second Acme row, and Save writes it to the database without touching
        ' the cache.
        s.Duplicate()
        s.Save()

        Dim hit As New Supplier
        hit.LoadSupplierByName("Acme")
        ' A cache hit still answers with the one row that was cached before the duplicate was
        ' saved.
        Assert.Equal(1, hit.RowCount)
        Dim bypassed As New Supplier
        bypassed.LoadSupplierByName("Acme", True)
        Assert.Equal(2, bypassed.RowCount)
        Supplier.ClearCache()
        Dim reloaded As New Supplier
        reloaded.LoadSupplierByName("Acme")
        ' After clearing, the next load goes to the database and caches both rows.
        Assert.Equal(2, reloaded.RowCount)

        ' An entry keeps the rows it was loaded with: the loading instance's next load and a hit's
        ' edits leave it alone.
        reloaded.LoadSupplierByName("Nobody")
        Dim edited As New Supplier
        Assert.True(edited.LoadSupplierByName("Acme"))
        ' The edit is never saved, so only the hit's own rows change.
        edited.Name = "Zed"
        Dim again As New Supplier
        again.LoadSupplierByName("Acme")
        Assert.Equal("Acme", again.Name)

        ' Lookups of one class by different columns keep apart, even with the same text.
        Company.ClearCache()
        Dim co As New Company
        co.AddNew()
        co.Location = "Main"
        co.LocationCode = "M1"
        co.Save()
        Assert.True(New Company().LoadCompanyLocationByName("Main"))
        ' Location is Main and LocationCode is M1, so looking up Main as a code finds nothing.
        Assert.False(New Company().LoadByLocationCode("Main"))

        ' A lookup whose other arguments differ is not answered from the first one's entry.
        Phase.ClearCache()
        Dim ph As New Phase
        ph.AddNew()
        ph.DisplayName = "Rough-in"
        ph.Rate = 10D
        ph.Cost = 5D
        ph.Save()
        ' The saved phase has rate 10 and cost 5, so asking with rate 20 finds no match.
        Assert.False(New Phase().GetExistingPhase(ph.PhaseID, "Rough-in", 20D, 5D))
        ' The same id and name with rate 10 must not be answered by the failed lookup's entry.
        Assert.True(New Phase().GetExistingPhase(ph.PhaseID, "Rough-in", 10D, 5D))
    End Sub

    <Fact>
    Public Sub DuplicateBidCopiesItemsRoomNoteAndSystemToAnotherClient()
        Dim cli = NewClient("Harbor School")
        Dim campus As New Campus
        campus.AddNew()
        campus.ClientId = cli.ClientId
        campus.CampusName = "North"
        campus.Save()
        Dim bid = NewBid(cli.ClientId, "Gym")
        ' The campus and the systems flag are set after the first save, so the bid is saved a
        ' second time.
        bid.CampusId = campus.CampusId
        bid.IsSystemsAdd = True
        bid.Save()
        Dim items As New BidItems
        For Each model In {"SPK-200", "AMP-40"}
            items.AddNew()
            items.BidId = bid.BidId
            items.ProductModel = model
            items.RoomName = "Gym"
            items.Save()
        Next
        Dim note As New BidRoomNote
        note.AddNew()
        ' The note refers to the bid by holding its BidId in BidNumber.
        note.BidNumber = bid.BidId
        note.RoomName = "Gym"
        note.RoomSummary = "Ceiling mounts"
        note.Save()
        Dim system As New BidSystems
        system.AddNew()
        system.BidId = bid.BidId
        system.SystemNameCode = "AUD"
        system.Save()
        Dim other = NewClient("Bay Clinic")

        Dim copy As New Bid
        ' The copy goes to another client under a new name; the first flag after the name is
        ' False, so prices are not updated here.
        Assert.True(copy.DuplicateBid(bid.BidId, other.ClientId, "Gym copy", False, True, True, False, False, False, False))

        Assert.NotEqual(bid.BidId, copy.BidId)
        Assert.Equal(other.ClientId, copy.ClientNum)
        Assert.Equal("Gym copy", copy.BidName)
        Dim source As New Bid
        source.LoadByPrimaryKey(bid.BidId)
        ' The source bid keeps its campus and an empty JoName, so duplicating leaves it untouched.
        Assert.Equal(campus.CampusId, source.CampusId)
        Assert.Equal("", source.s_JoName)
        Dim copiedCampus As New Campus
        ' The copy points to a new campus that belongs to the other client.
        Assert.True(copiedCampus.LoadByPrimaryKey(copy.CampusId))
        Assert.Equal(other.ClientId, copiedCampus.ClientId)
        Dim copiedItems As New BidItems
        copiedItems.LoadByBidId(copy.BidId, True)
        Assert.Equal(2, copiedItems.RowCount)
        Dim sourceItems As New BidItems
        sourceItems.LoadByBidId(bid.BidId)
        ' The source still has both items, so they were copied, not moved.
        Assert.Equal(2, sourceItems.RowCount)
        Dim copiedNote As New BidRoomNote
        copiedNote.LoadByBidId(copy.BidId, True)
        Assert.Equal("Ceiling mounts", copiedNote.RoomSummary)
        Dim copiedSystem As New BidSystems
        copiedSystem.LoadByBidId(copy.BidId)
        Assert.Equal("AUD", copiedSystem.SystemNameCode)

        ' With prices updated, the copy's totals are counted again, part quantities included.
        Dim cable As New Product
        cable.AddNew()
        cable.Model = "CBL-10"
        ' CableHard 2 per unit, on an item of quantity 2.5, should give a cable total of 5.
        cable.CableHard = 2D
        cable.Save()
        items.AddNew()
        items.BidId = bid.BidId
        items.ProductModel = "CBL-10"
        items.Quantity = 2.5
        items.Save()
        Dim priced As New Bid
        ' Only the first flag after the name changes to True, and TotCable then counts the cable
        ' item as 2 × 2.5 = 5, so part quantities are multiplied in.
        Assert.True(priced.DuplicateBid(bid.BidId, other.ClientId, "Gym priced", True, True, True, False, False, False, False))
        Assert.Equal(5D, priced.TotCable)
    End Sub

    ''' <summary>
    ''' Builds a portable bid in memory with one client, one bid and one item; withPriceLevel
    ''' decides whether the bid carries PriceLevelRate 1, and with it whether the save succeeds.
    ''' </summary>
    Private Shared Function Portable(clientName As String, withPriceLevel As Boolean) As PortableBid
        Dim p As New PortableBid
        p.Client = New Client
        p.Client.AddNew()
        ' ClientId 77 is set in memory only; after the save, the clientId output and the bid's
        ' ClientNum must agree.
        p.Client.ClientId = 77
        p.Client.ClName = clientName
        p.Bid = New Bid
        p.Bid.AddNew()
        p.Bid.BidName = "Survey"
        p.Bid.Location = "Main"
        If withPriceLevel Then p.Bid.PriceLevelRate = 1D
        p.BidItems = New BidItems
        p.BidItems.AddNew()
        p.BidItems.ProductModel = "SPK-200"
        p.BidItems.RoomName = "Gym"
        Return p
    End Function

    <Fact>
    Public Sub SavePortableBidStoresBidWithClientAndRollsBackOnError()
        Dim clientId, bidId As Integer
        Dim message As String = Nothing
        ' A price level with rate 1 and a tax rate of 8.25 exist before the import and match the
        ' values the portable bid carries.
        Dim level As New PriceLevel
        level.AddNew()
        level.PriceLevelRate = 1D
        level.Name = "Retail"
        level.Save()
        Dim rate As New TaxRate
        rate.AddNew()
        rate.TaxRate = 8.25D
        rate.Description = "County"
        rate.Save()
        Dim stored = Portable("Harbor School", True)
        stored.Bid.TaxRate = 8.25D
        Dim ok = stored.SavePortableBid(clientId, bidId, message)
        ' On success, message comes back as an empty string, not Nothing.
        Assert.Equal("", message)
        Assert.True(ok)
        Assert.Equal(clientId, stored.ClientNum)
        Assert.True(New Client().LoadClientByName("Harbor School"))
        Dim items As New BidItems
        items.LoadByBidId(bidId, True)
        Assert.Equal("SPK-200", items.ProductModel)
        ' The existing price level and tax rate still read back with their names after the import.
        Assert.True(level.LoadByPrimaryKey(1D))
        Assert.Equal("Retail", level.Name)
        Assert.True(rate.LoadByPrimaryKey(rate.TaxRateID))
        Assert.Equal("County", rate.Description)

        ' A bid without a price level fails after its client and bid were written: both roll back.
        Assert.False(Portable("Bay Clinic", False).SavePortableBid(clientId, bidId, message))
        ' The message must match this text exactly.
        Assert.Equal("An error was encountered during Bid Save process.", message)
        Assert.False(New Client().LoadClientByName("Bay Clinic"))
    End Sub

    ' The database's own procedures are asked of SQL Server by name; the stand-in holds none.
    <Fact>
    Public Sub DatabaseProceduresGoToTheDatabaseByName()
        Dim ex = Assert.Throws(Of NotSupportedException)(Function() New Users().MakeBackupDB("nightly.bak"))
        ' The exception message has to name the procedure that was asked for.
        Assert.Contains("proc_BackupDB", ex.Message)
    End Sub

    <Fact>
    Public Sub LicenceRecordsLoadByHardwareId()
        Dim patron As New Patron
        patron.AddNew()
        ' A patron saved with no fields set still gets a PatronId for licences to point at.
        patron.Save()
        For Each hw In {"HW-1", "HW-2"}
            Dim lic As New PatronLicense
            lic.AddNew()
            lic.PatronId = patron.PatronId
            lic.HardwareId = hw
            lic.Save()
        Next
        Dim found As New PatronLicense
        ' Only the licence with HW-2 is loaded, not both of the patron's licences.
        Assert.True(found.LoadByHardwareId("HW-2"))
        Assert.Equal(1, found.RowCount)
        Dim owner As New Patron
        ' The patron is found through the hardware id of one of its licences.
        Assert.True(owner.LoadByHardwareId("HW-2"))
        Assert.Equal(patron.PatronId, owner.PatronId)
    End Sub

End Class
