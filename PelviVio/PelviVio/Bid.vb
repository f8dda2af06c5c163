Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb

Imports MyGeneration.dOOdads

Namespace PelviVio
Public Class Bid
	Inherits _Bid
#Region "BidNumber"
    ''' <summary>
    ''' Length in minutes of one cache time bucket used by CalcExpiration. With 10, each hour holds
    ''' six buckets.
    ''' </summary>
    Private _time As Integer = 10
    ''' <summary>
    ''' Shared by all Bid instances and keyed "BidId-F-bucket", for example "1234-F-88". Every
    ''' method here that touches it locks the dictionary itself.
    ''' </summary>
    Private Shared _cache As New Dictionary(Of String, Bid)()


    ''' <summary>
    ''' Empties the whole cache, so every later LoadByBidId without bypass reads from the database.
    ''' </summary>
    Public Shared Sub ClearCache()
        SyncLock _cache
            _cache.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' For each row this entity holds, removes every cache key whose BidId prefix matches that
    ''' row's BidId, whatever time bucket the key was stored under. The keys are copied to an array
    ''' first because entries are removed while looping. With an empty cache, keys(-1) makes an
    ''' empty array and nothing is removed.
    ''' </summary>
    Public Sub ClearUpdatedRecords()
        If Not MyBase.DataTable Is Nothing Then
            For Each dr As DataRow In MyBase.DataTable.Rows

                SyncLock (_cache)
                    Dim keys(_cache.Count - 1) As String
                    _cache.Keys.CopyTo(keys, 0)

                    For Each searchKey As String In keys
                        ' The text before the first "-" is the BidId, for example 1234 from
                        ' "1234-F-88".
                        Dim id As Integer = CType(searchKey.Substring(0, searchKey.IndexOf("-")), Integer)

                        If dr("BidId") = id Then
                            _cache.Remove(searchKey)
                        End If
                    Next

                End SyncLock


            Next
        End If
    End Sub


    ''' <summary>
    ''' Sold is 1 and JobApproved follows as 2. The job loaders below treat any value other than
    ''' JobApproved as Sold.
    ''' </summary>
    Public Enum JOB_FILTER_TYPE
        Sold = 1
        JobApproved
    End Enum


    ''' <summary>
    ''' Plain get and set over the public _BidItems field. DuplicateBid and CalculateBid use their
    ''' own BidItems instances, not this one.
    ''' </summary>
    Public Property BidItems() As BidItems
        Get
            Return Me._BidItems
        End Get
        Set(ByVal value As BidItems)
            Me._BidItems = value
        End Set
    End Property


#Region "Bid Dashboard"
    Public Property DateFilter() As String
        Get
            Return _DateFilter
        End Get
        Set(ByVal value As String)
            _DateFilter = value
        End Set
    End Property
#End Region
    Public _BidItems As BidItems
    Private _DateFilter As String

#End Region


    ''' <summary>
    ''' The subquery finds the highest BidNumber, and the outer query returns every bid carrying it.
    ''' On an empty table, or when all BidNumbers are null, no row comes back.
    ''' </summary>
    Public Function GetMaxBidNumberBid() As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where BidNumber = (select Max(BidNumber) from Bid)")
    End Function

    ''' <summary>
    ''' Copies bid BidId into a new bid for client ClientId, together with its items, room notes
    ''' and, when flagged, its systems. It then loads the new bid into this entity. The flags
    ''' control four things: refreshing prices from current settings and products, resetting
    ''' statuses, zeroing cable, program and shipping amounts, and letting the product's hide flag
    ''' pass through.
    ''' </summary>
    Public Function DuplicateBid(ByVal BidId As Integer, ByVal ClientId As Integer, ByVal BidName As String, _
                  ByVal UpdatePrice As Boolean, ByVal ResetBidStatuses As Boolean, ByVal ResetOrderStatuses As Boolean, _
                  ByVal ZeroProgram As Boolean, ByVal ZeroCable As Boolean, ByVal ZeroShipping As Boolean, _
                  ByVal AllowIsHide As Boolean) As Boolean
        ' The transaction manager belongs to the current thread. The saves of the bid, its items,
        ' systems and notes all run between BeginTransaction and CommitTransaction below.
        Dim th As TransactionMgr = TransactionMgr.ThreadTransactionMgr
        Dim newBid As New Bid
        Dim oCampus As New Campus
        Dim dt As DataTable
        Dim bidMax As DataTable

        th.BeginTransaction()

        Dim cli As New Client
        cli.LoadByPrimaryKey(ClientId)


        ' newBid first holds the source row. After Duplicate, the fields below overwrite it, and
        ' the later Save gives it the BidId that the child rows use.
        newBid.LoadByPrimaryKey(BidId)
        newBid.Duplicate()

        ' The job contact fields are replaced with the target client's company details, whether or
        ' not the client changes.
        newBid.JoAddr = cli.s_CoAddress
        newBid.JoCity = cli.s_CoCity
        newBid.JoState = cli.s_CoState
        newBid.JoZip = cli.s_CoZip
        newBid.JoPhone = cli.s_CoPhone
        newBid.JoFax = cli.s_CoFax
        newBid.JoMobile = cli.s_CoMobile
        newBid.JoEmail = cli.s_CoEmail
        newBid.JoName = cli.s_CoName


        ' ClientNum still holds the source bid's client here. It is overwritten with ClientId only
        ' further down, so both client comparisons must stay above that assignment. When the
        ' client changes, CopyCampus is called with the source campus id, and the new bid takes
        ' oCampus.CampusId.
        If newBid.ClientNum <> ClientId Then
            'copy the campus to the new Client
            oCampus.CopyCampus(ClientId, newBid.CampusId)
            newBid.CampusId = oCampus.CampusId
        End If

        newBid.BidName = BidName
        If newBid.ClientNum <> ClientId Then
            newBid.CampusId = oCampus.CampusId
        End If

        newBid.ClientNum = ClientId

        ' GlobalSetting rows are read as ParamName/ParamValue pairs. The same table dt is reused
        ' later for the per-item labor rates.
        Dim gs As New GlobalSetting
        gs.LoadAll()
        dt = gs.DataTable

        ' Refreshes the bid's tax and price-level settings from the current global values. Names
        ' not listed leave the copied value. A boolean setting is true only when its text,
        ' upper-cased, is "TRUE".
        If UpdatePrice Then
            For Each rowtmp As DataRow In dt.Rows
                Select Case rowtmp("ParamName")
                    Case "Admin"
                        newBid.Admin = CDec(rowtmp("ParamValue"))
                    Case "TaxRate"
                        newBid.TaxRate = CDec(rowtmp("ParamValue"))
                    Case "LaborTax"
                        newBid.LaborTax = CDec(rowtmp("ParamValue"))
                    Case "IsLaborTax"
                        newBid.IsInstallTax = rowtmp("ParamValue").ToString.ToUpper = "TRUE"
                    Case "GSTRate"
                        newBid.GSTRate = CDec(rowtmp("ParamValue"))
                    Case "IsGST"
                        newBid.IsGST = rowtmp("ParamValue").ToString.ToUpper = "TRUE"
                    Case "PriceLevelRate"
                        newBid.PriceLevelRate = CDec(rowtmp("ParamValue"))
                    Case "IsPriceLevel"
                        newBid.IsPriceLevel = rowtmp("ParamValue").ToString.ToUpper = "TRUE"
                    Case "IsCostPriceLevel"
                        newBid.IsCostPriceLevel = rowtmp("ParamValue").ToString.ToUpper = "TRUE"
                End Select
            Next


            ' Each rate or sub-flag is kept only while its controlling flag is on. For example,
            ' with IsLaborTax set to "false", IsInstallTax becomes False, and IsMgmtTax, IsProgTax
            ' and LaborTax drop to False, False and 0. IsGST and IsPriceLevel govern their values
            ' the same way.
            newBid.IsMgmtTax = CBool(IIf(newBid.IsInstallTax, newBid.IsMgmtTax, False))
            newBid.IsProgTax = CBool(IIf(newBid.IsInstallTax, newBid.IsProgTax, False))
            newBid.LaborTax = CDec(IIf(newBid.IsInstallTax, newBid.LaborTax, 0.0))

            newBid.GSTRate = CDec(IIf(newBid.IsGST, newBid.GSTRate, 0.0))
            newBid.PriceLevelRate = CDec(IIf(newBid.IsPriceLevel, newBid.PriceLevelRate, 0.0))
            newBid.IsCostPriceLevel = CBool(IIf(newBid.IsPriceLevel, newBid.IsCostPriceLevel, False))
        End If

        ' The next number is the current maximum plus one, for example 517 becomes 518. With no
        ' numbered bid, numbering starts at 1. Only row 0 is read if several bids share the
        ' maximum.
        Dim bidmaxnumber As New Bid()
        bidmaxnumber.GetMaxBidNumberBid()
        bidMax = bidmaxnumber.DataTable

        If bidMax.Rows.Count > 0 Then
            newBid.BidNumber = bidMax.Rows(0)("BidNumber") + 1
        Else
            newBid.BidNumber = 1
        End If

        ' The long job name, note, folders and CRM project link are set to null, so the copy does
        ' not carry the source's values.
        newBid.IsLockChanges = False
        newBid.SetColumnNull("JobNameLong")
        newBid.SetColumnNull("JobNoteId")
        newBid.JobNameLock = False
        newBid.SetColumnNull("JobFolder")
        newBid.SetColumnNull("JobFolderPrivate")
        newBid.SetColumnNull("CrmProjectId")

        ' Sale-cycle flags and their dates are reset only on request. Otherwise the copy keeps the
        ' source's statuses.
        If ResetBidStatuses Then
            newBid.IsDelivered = False
            newBid.IsSold = False
            newBid.IsAbandoned = False
            newBid.IsJobApproved = False
            newBid.IsLockChanges = False
            newBid.SetColumnNull("DeliveredDate")
            newBid.SetColumnNull("SoldDate")
            newBid.SetColumnNull("AbandonedDate")
            newBid.SetColumnNull("JobApprovedDate")
        End If

        ' CreatedDate and LastEditDate get the same local time.
        newBid.CreatedDate = Now()
        newBid.LastEditDate = newBid.CreatedDate

        ' Saved before any child row so that newBid.BidId, read by the item, system and note
        ' loops, belongs to the saved bid.
        newBid.Save()

        ' Loads the source bid's items. Each row is duplicated, pointed at the new bid and saved
        ' in turn.
        Dim bidItem As New BidItems()
        bidItem.LoadByBidId(BidId, True)

        bidItem.Rewind()

        ' Maps each source AssetToken to its replacement, so items that shared a token in the
        ' source still share one new token. The empty Guid maps to itself. For example, two items
        ' with token A both receive the same new Guid X, while items without an image keep
        ' Guid.Empty.
        Dim dictionaryImages As New Dictionary(Of Guid, Guid)()

        While (Not bidItem.EOF)

            With bidItem
                .Duplicate()
                .BidId = newBid.BidId

                Dim imgToken As Guid = bidItem.AssetToken
                If imgToken <> Guid.Empty AndAlso Not dictionaryImages.ContainsKey(imgToken) Then
                    dictionaryImages.Add(imgToken, Guid.NewGuid())
                ElseIf imgToken = Guid.Empty AndAlso Not dictionaryImages.ContainsKey(Guid.Empty) Then
                    dictionaryImages.Add(imgToken, Guid.Empty)
                End If

                ' Every token is in the map by this point, because both branches above add a
                ' missing key before the lookup.
                .AssetToken = dictionaryImages(imgToken)


                ' Items are refreshed from the product only when the price update is requested.
                ' Otherwise only the order fields are reset, and only on request.
                If UpdatePrice Then
                    Dim oProduct As New Product
                    oProduct.LoadByModel(.ProductModel, False)

                    ' The refresh needs exactly one product with this model. Zero or several
                    ' matches keep the copied values and only prefix the description.
                    If oProduct.RowCount = 1 Then
                        Dim dt2 As DataTable = oProduct.DataTable

                        ' Double.TryParse writes qty in every case: the parsed quantity, or 0 when
                        ' s_Quantity is empty or not numeric. rentTerm below behaves the same way.
                        Dim qty As Double = 1
                        Double.TryParse(.s_Quantity, qty)

                        ' Rental items refresh the four rate columns from the product and price
                        ' the line at the rate for its RentUnit times rentTerm. For example, a
                        ' weekly rate of 25 with a term of 3 gives 75. A RentUnit other than dy,
                        ' wk, mo or yr leaves UnitPrice as copied.
                        If newBid.IsRental Then
                            Dim rentTerm As Double = 1
                            Double.TryParse(.s_RentTerm, rentTerm)
                            .ItemRentDyRate = CDec(DBNulltoValue(oProduct.s_RentDyRate, "Decimal"))
                            .ItemRentWkRate = CDec(DBNulltoValue(oProduct.s_RentWkRate, "Decimal"))
                            .ItemRentMoRate = CDec(DBNulltoValue(oProduct.s_RentMoRate, "Decimal"))
                            .ItemRentYrRate = CDec(DBNulltoValue(oProduct.s_RentYrRate, "Decimal"))

                            Select Case .RentUnit.ToLower
                                Case "dy"
                                    .UnitPrice = CDec(.ItemRentDyRate * rentTerm)
                                Case "wk"
                                    .UnitPrice = CDec(.ItemRentWkRate * rentTerm)
                                Case "mo"
                                    .UnitPrice = CDec(.ItemRentMoRate * rentTerm)
                                Case "yr"
                                    .UnitPrice = CDec(.ItemRentYrRate * rentTerm)
                            End Select
                        Else
                            ' Non-rental items have their rental fields cleared and take the
                            ' product's sell price, or 0 when the product has none.
                            .RentTerm = 0
                            .RentUnit = String.Empty
                            .ItemRentDyRate = 0
                            .ItemRentWkRate = 0
                            .ItemRentMoRate = 0
                            .ItemRentYrRate = 0
                            .UnitPrice = CDec(DBNulltoValue(oProduct.s_SellPrice, "Decimal"))
                        End If

                        ' UnitPriceBase keeps the price before the price level. When both the bid
                        ' and the item use price levels, UnitPrice is scaled by PriceLevelRate:
                        ' for example, 100 at 1.1 becomes 110, and TotalPrice is then 110 times
                        ' qty.
                        .UnitPriceBase = .UnitPrice
                        If newBid.IsPriceLevel AndAlso .IsPriceLevel Then
                            .UnitPrice = .UnitPrice * newBid.PriceLevelRate
                        End If

                        .TotalPrice = CDec(.UnitPrice * qty)
                        .Description = oProduct.s_Description
                        .Features = oProduct.s_Features
                        .Phase = oProduct.s_Phase
                        .ItemMFGNumber = oProduct.s_MFGNumber
                        .ItemMFGName = oProduct.s_MFGName
                        .ItemSupplier = oProduct.s_Supplier
                        .ProductUrl = oProduct.s_ProductUrl
                        .UnitType = oProduct.s_UnitType
                        .QBId = oProduct.s_QBId
                        ' DBNulltoValue turns a null, empty or unconvertible type into 0 before
                        ' CInt.
                        .QBtype = CInt(DBNulltoValue(oProduct.s_QBType, "Integer"))
                        .Height = oProduct.s_Height
                        .Width = oProduct.s_Width
                        .Depth = oProduct.s_Depth
                        .Weight = oProduct.s_Weight
                        ' Hours for each labor phase come from the product. Null, empty or
                        ' unconvertible values become 0 before CDbl.
                        .ItemPreWireHr = CDbl(DBNulltoValue(oProduct.s_PrewireHr, "Double"))
                        .ItemTrimHr = CDbl(DBNulltoValue(oProduct.s_TrimHr, "Double"))
                        .ItemFinishHr = CDbl(DBNulltoValue(oProduct.s_FinishHr, "Double"))
                        .ItemPhase4Hr = CDbl(DBNulltoValue(oProduct.s_Phase4Hr, "Double"))
                        .ItemPhase5Hr = CDbl(DBNulltoValue(oProduct.s_Phase5Hr, "Double"))
                        .ItemPhase6Hr = CDbl(DBNulltoValue(oProduct.s_Phase6Hr, "Double"))
                        .ItemPhase7Hr = CDbl(DBNulltoValue(oProduct.s_Phase7Hr, "Double"))
                        .ItemPhase8Hr = CDbl(DBNulltoValue(oProduct.s_Phase8Hr, "Double"))
                        .ItemPhase9Hr = CDbl(DBNulltoValue(oProduct.s_Phase9Hr, "Double"))
                        .ItemPhase10Hr = CDbl(DBNulltoValue(oProduct.s_Phase10Hr, "Double"))
                        .ItemInstall = CDec(DBNulltoValue(oProduct.s_Install, "Decimal"))
                        .ItemInstallCost = CDec(DBNulltoValue(oProduct.s_InstallCost, "Decimal"))

                        ' The Zero flags replace cable, program or shipping amounts with 0 instead
                        ' of the product's values.
                        If ZeroCable Then
                            .ItemCable = 0
                            .ItemCableCost = 0
                        Else
                            .ItemCable = CDec(DBNulltoValue(oProduct.s_CableHard, "Decimal"))
                            .ItemCableCost = CDec(DBNulltoValue(oProduct.s_CableHardCost, "Decimal"))
                        End If

                        If ZeroProgram Then
                            .ItemProgram = 0
                            .ItemProgramCost = 0
                        Else
                            .ItemProgram = CDec(DBNulltoValue(oProduct.s_Program, "Decimal"))
                            .ItemProgramCost = CDec(DBNulltoValue(oProduct.s_ProgramCost, "Decimal"))
                        End If

                        If ZeroShipping Then
                            .ItemShipping = 0
                        Else
                            .ItemShipping = CDec(DBNulltoValue(oProduct.s_Shipping, "Decimal"))
                        End If


                        ' IsHide passes through from the product only when AllowIsHide is set and
                        ' the product column is not null. Otherwise it is False.
                        If AllowIsHide Then
                            If IsDBNull(dt2.Rows(0).Item("IsHide")) Or dt2.Rows(0).Item("IsHide") Is DBNull.Value Or dt2.Rows(0).Item("IsHide") Is Nothing Then
                                .IsHide = False
                            Else
                                .IsHide = oProduct.IsHide
                            End If

                        Else
                            .IsHide = False
                        End If
                        ' ProductUnitPrice holds the product's unit cost. CalculateBid uses it as
                        ' the taxable base of lines that do not tax the sell price.
                        .ProductUnitPrice = CDec(DBNulltoValue(oProduct.s_UnitCost, "Decimal"))

                        ' A null product flag defaults IsTaxSellPrice to True, which makes
                        ' CalculateBid tax the line's TotalPrice rather than its cost.
                        If IsDBNull(dt2.Rows(0).Item("IsTaxSellPrice")) Or dt2.Rows(0).Item("IsTaxSellPrice") Is DBNull.Value Or dt2.Rows(0).Item("IsTaxSellPrice") Is Nothing Then
                            .IsTaxSellPrice = True
                        Else
                            .IsTaxSellPrice = oProduct.IsTaxSellPrice
                        End If

                        ' A null IsOption becomes False, so the line counts in CalculateBid's
                        ' totals.
                        If IsDBNull(dt2.Rows(0).Item("IsOption")) Or dt2.Rows(0).Item("IsOption") Is DBNull.Value Or dt2.Rows(0).Item("IsOption") Is Nothing Then
                            .IsOption = False
                        Else
                            .IsOption = oProduct.IsOption
                        End If

                        ' ItemImage follows the product image, and becomes null when the product
                        ' has none.
                        If Not oProduct.IsColumnNull("ProductImage") Then
                            .ItemImage = oProduct.ProductImage
                        Else
                            .SetColumnNull("ItemImage")
                        End If

                        ' The item takes its taxable flags from the product only when labor tax is
                        ' on. Boolean.TryParse leaves False for text other than "True" or "False",
                        ' and the second parse overwrites booTmp. When labor tax is off, the
                        ' copied flags stay.
                        If newBid.IsInstallTax Then
                            Dim booTmp As Boolean
                            Boolean.TryParse(oProduct.s_IsTaxLabor, booTmp)
                            .TaxableLabor = booTmp
                            Boolean.TryParse(oProduct.s_IsTaxableAmount, booTmp)
                            .Taxable = booTmp
                        End If

                        ' Order-workflow flags, quantities and transfer fields are always cleared
                        ' on a priced copy. JobLineStatus and ProdSerial are cleared only when
                        ' ResetOrderStatuses is set.
                        .IsOrderRequested = False
                        .IsOrderApproved = False
                        .IsOrderNow = False
                        .IsOrdered = False
                        .IsReceived = False
                        .IsInstalled = False
                        .IsInvoiceNow = False
                        .IsInvoiced = False
                        .IsAllocated = False

                        If ResetOrderStatuses Then
                            .JobLineStatus = ""
                            .ProdSerial = ""
                        End If

                        .ReceivedQty = 0
                        .BackOrderQty = 0
                        .AllocatedQty = 0
                        .TransferSendQty = 0
                        .s_TransferSendDate = ""
                        .TransferReceiveQty = 0
                        .s_TransferReceiveDate = ""
                        .s_TransferReceiveUserID = ""
                        .s_TransferSendUserID = ""

                        ' Prewire, trim and finish rates and costs come from the global settings
                        ' loaded above. A setting with no usable value gives 0.
                        For Each rowtmp As DataRow In dt.Rows
                            Select Case rowtmp("ParamName")
                                Case "PrewireRate"
                                    .ItemPreWireRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                                Case "TrimRate"
                                    .ItemTrimRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                                Case "FinishRate"
                                    .ItemFinishRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                                Case "PrewireCost"
                                    .ItemPrewireCostRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                                Case "TrimCost"
                                    .ItemTrimCostRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                                Case "FinishCost"
                                    .ItemFinishCostRt = CDec(DBNulltoValue(rowtmp("ParamValue").ToString, "Decimal"))
                            End Select
                        Next

                        ' The Phase table is read once per item. PhaseID 4 to 10 feed the matching
                        ' ItemPhaseNCostRt and ItemPhaseNRt, a null Cost or Rate gives 0, and
                        ' other ids are ignored.
                        Dim oPhase As New Phase
                        oPhase.LoadAll(False)
                        While Not oPhase.EOF
                            Select Case oPhase.PhaseID

                                Case 4
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase4CostRt = 0
                                    Else
                                        .ItemPhase4CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))

                                    End If

                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase4Rt = 0
                                    Else
                                        .ItemPhase4Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 5
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase5CostRt = 0
                                    Else
                                        .ItemPhase5CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase5Rt = 0
                                    Else
                                        .ItemPhase5Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 6
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase6CostRt = 0
                                    Else
                                        .ItemPhase6CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase6Rt = 0
                                    Else
                                        .ItemPhase6Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 7
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase7CostRt = 0
                                    Else
                                        .ItemPhase7CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase7Rt = 0
                                    Else
                                        .ItemPhase7Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 8
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase8CostRt = 0
                                    Else
                                        .ItemPhase8CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase8Rt = 0
                                    Else
                                        .ItemPhase8Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 9
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase9CostRt = 0
                                    Else
                                        .ItemPhase9CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase9Rt = 0
                                    Else
                                        .ItemPhase9Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                                Case 10
                                    If oPhase.IsColumnNull("Cost") Then
                                        .ItemPhase10CostRt = 0
                                    Else
                                        .ItemPhase10CostRt = CDec(DBNulltoValue(oPhase.s_Cost, "Decimal"))
                                    End If
                                    If oPhase.IsColumnNull("Rate") Then
                                        .ItemPhase10Rt = 0
                                    Else
                                        .ItemPhase10Rt = CDec(DBNulltoValue(oPhase.s_Rate, "Decimal"))
                                    End If
                            End Select
                            ' Advancing here is what lets EOF end the loop.
                            oPhase.MoveNext()
                        End While

                        ' Each labor amount is rate times hours. For example, a rate of 65 over
                        ' 1.5 hours gives 97.5. CalculateBid later multiplies these amounts by
                        ' quantity.
                        .ItemPreWire = CDec(.ItemPreWireRt * .ItemPreWireHr)
                        .ItemTrim = CDec(.ItemTrimRt * .ItemTrimHr)
                        .ItemFinish = CDec(.ItemFinishRt * .ItemFinishHr)
                        .ItemPhase4 = CDec(.ItemPhase4Rt * .ItemPhase4Hr)
                        .ItemPhase5 = CDec(.ItemPhase5Rt * .ItemPhase5Hr)
                        .ItemPhase6 = CDec(.ItemPhase6Rt * .ItemPhase6Hr)
                        .ItemPhase7 = CDec(.ItemPhase7Rt * .ItemPhase7Hr)
                        .ItemPhase8 = CDec(.ItemPhase8Rt * .ItemPhase8Hr)
                        .ItemPhase9 = CDec(.ItemPhase9Rt * .ItemPhase9Hr)
                        .ItemPhase10 = CDec(.ItemPhase10Rt * .ItemPhase10Hr)
                    Else
                        ' The prefix "PRODUCT DELETED." is added in front of the copied
                        ' description. Prices and rates keep their source values.
                        .Description = "PRODUCT DELETED." & bidItem.Description
                    End If

                Else
                    ' Without a price refresh, statuses, quantities, transfer fields and serial
                    ' are cleared only on request.
                    If ResetOrderStatuses Then
                        .IsOrderRequested = False
                        .IsOrderApproved = False
                        .IsOrderNow = False
                        .IsOrdered = False
                        .IsReceived = False
                        .IsInstalled = False
                        .IsInvoiceNow = False
                        .IsInvoiced = False
                        .IsAllocated = False
                        .JobLineStatus = ""
                        .ReceivedQty = 0
                        .BackOrderQty = 0
                        .AllocatedQty = 0
                        .TransferSendQty = 0
                        .s_TransferSendDate = ""
                        .TransferReceiveQty = 0
                        .s_TransferReceiveDate = ""
                        .s_TransferReceiveUserID = ""
                        .s_TransferSendUserID = ""
                        .ProdSerial = ""
                    End If
                End If

                ' These nulls are replaced on every copied item, priced or not, so the saved row
                ' has values for MSRP and the two order flags.
                If .IsColumnNull("MSRP") Then
                    .MSRP = 0
                End If

                If .IsColumnNull("IsOrderRequested") Then
                    .IsOrderRequested = False
                End If


                If .IsColumnNull("IsOrderApproved") Then
                    .IsOrderApproved = False
                End If

                ' ShippedQty is reset on request in both branches.
                If ResetOrderStatuses Then
                    .ShippedQty = 0
                End If

                ' Each item is saved as soon as it is processed, not in one batch at the end.
                .Save()
            End With

            bidItem.MoveNext()
        End While

        ' System rows are copied only when the new bid's IsSystemsAdd, carried over from the
        ' source, is true. Null or unconvertible values count as False.
        If CBool(DBNulltoValue(newBid.s_IsSystemsAdd, "Bool")) Then
            Dim bidSystem As New BidSystems()
            bidSystem.LoadByBidId(BidId)
            bidSystem.Rewind()

            While (Not bidSystem.EOF)
                With bidSystem
                    .Duplicate()
                    .BidId = newBid.BidId
                    .Save()
                End With
                bidSystem.MoveNext()
            End While
        End If

        ' Room notes link to a bid through their BidNumber column, which here receives the new
        ' bid's BidId.
        Dim bidNote As New BidRoomNote()
        bidNote.LoadByBidId(BidId, True)

        If bidNote.RowCount > 0 Then
            bidNote.Rewind()

            While (Not bidNote.EOF)
                With bidNote
                    .Duplicate()
                    .BidNumber = newBid.BidId

                    .Save()
                End With

                bidNote.MoveNext()
            End While
        End If

        ' Recalculation runs only after a price refresh. Any exception from it is caught and
        ' ignored, so the transaction is still committed, with the bid's totals as copied.
        If UpdatePrice Then
            Try
                CalculateBid(newBid.BidId)
            Catch
            End Try
        End If

        th.CommitTransaction()

        ' Leaves this entity holding the newly created bid. The return value tells whether that
        ' row was found.
        Return Me.LoadFromRawSql("Select * from Bid where BidId = {0}", newBid.BidId)
    End Function

    ''' <summary>
    ''' Recomputes and saves the stored totals of one bid from its non-option items. It does nothing
    ''' when the bid is not found.
    ''' </summary>
    Private Sub CalculateBid(ByVal targetBidId As Integer)
        Dim itemCable As Decimal
        Dim itemProgram As Decimal
        Dim sumCable As Decimal
        Dim sumProgram As Decimal
        Dim totInstall As Decimal
        Dim totLineFreight As Decimal
        Dim gstTemp As Decimal
        Dim projMgmtTemp As Double
        Dim totHide As Decimal
        Dim subTotal As Decimal
        Dim laborTot As Decimal
        Dim laborTaxBase As Decimal
        Dim itemLabor As Decimal
        Dim adjTaxable As Decimal
        Dim oBid As New Bid
        Dim oBidItem As New BidItems

        oBid.LoadByPrimaryKey(targetBidId)

        If oBid.RowCount > 0 Then   'found Bid


            itemCable = CDec(IIf(oBid.IsCableTax, oBid.AdjCable * oBid.TaxRate, 0))
            itemProgram = CDec(IIf(oBid.IsProgTax, oBid.AdjProgram * oBid.TaxRate, 0))
            projMgmtTemp = CDec(IIf(oBid.IsMgmtTax, oBid.AdjDesign * oBid.TaxRate, 0))
            sumCable = 0
            totHide = 0
            sumProgram = 0
            totInstall = 0
            totLineFreight = 0
            laborTot = 0
            gstTemp = 0
            laborTaxBase = 0
            subTotal = 0
            itemLabor = 0
            adjTaxable = 0
            Dim iQty As Double = 0

            oBidItem.LoadByBidId(targetBidId, False)
            oBidItem.Rewind()
            While Not oBidItem.EOF
                ' Option lines are skipped entirely and add nothing to any total.
                If Not oBidItem.IsOption Then
                    iQty = oBidItem.Quantity

                    'calc item
                    sumCable += oBidItem.ItemCable * iQty

                    ' Hidden lines stay out of the equipment subtotal and the taxable base. Their
                    ' TotalPrice is collected in totHide and later added to TotCable.
                    If oBidItem.IsHide Then
                        totHide += oBidItem.TotalPrice
                    Else
                        subTotal += oBidItem.TotalPrice

                        ' A line's taxable base is its TotalPrice when IsTaxSellPrice is set, and
                        ' otherwise cost times quantity. Only Taxable lines add it to gstTemp. For
                        ' example, a line priced 220 with cost 80 and quantity 2 adds 220 or 160.
                        If oBidItem.IsTaxSellPrice Then
                            adjTaxable = oBidItem.TotalPrice
                        Else
                            adjTaxable = oBidItem.ProductUnitPrice * oBidItem.Quantity
                        End If

                        gstTemp += IIf(oBidItem.Taxable, adjTaxable, 0)
                    End If

                    sumProgram += oBidItem.ItemProgram * iQty
                    ' itemLabor is quantity times the sum of the prewire, trim, finish, install
                    ' and phase 4 to 10 amounts. For example, quantity 2 with 97.5 plus 40 of
                    ' labor gives 275.
                    itemLabor = iQty * _
                        (oBidItem.ItemPreWire + oBidItem.ItemTrim + oBidItem.ItemFinish + _
                         oBidItem.ItemInstall)

                    itemLabor += iQty * _
                               (oBidItem.ItemPhase4 + oBidItem.ItemPhase5 + oBidItem.ItemPhase6 + _
                                oBidItem.ItemPhase7 + oBidItem.ItemPhase8 + _
                                  oBidItem.ItemPhase9 + oBidItem.ItemPhase10)

                    laborTot += itemLabor

                    ' Install is counted in itemLabor and also kept separately in totInstall.
                    totInstall += (oBidItem.ItemInstall * iQty)

                    totLineFreight += oBidItem.ItemShipping * iQty

                    ' Only TaxableLabor lines add their labor to the labor tax base.
                    laborTaxBase += IIf(oBidItem.TaxableLabor, itemLabor, 0)
                End If

                oBidItem.MoveNext()
            End While

            ' Bid-level adjustments are added to each total. TotInstallation is set before
            ' laborTot takes in AdjProgram and AdjInstall, so it holds item labor plus AdjInstall
            ' only.
            oBid.TotCable = sumCable + totHide + oBid.AdjCable
            oBid.TotProgram = sumProgram + oBid.AdjProgram
            oBid.TotInstallation = laborTot + oBid.AdjInstall
            oBid.TotShipping = totLineFreight + oBid.AdjShipping
            laborTot += oBid.AdjProgram + oBid.AdjInstall
            oBid.TotEquipment = subTotal
            ' gstTemp is extended only after TotCable is set, because the cable total can join the
            ' sales tax base. TotDiscounted is read as stored on the bid.
            gstTemp += IIf(oBid.IsCableTax, oBid.TotCable, 0)
            gstTemp += IIf(oBid.IsDiscTax, oBid.TotDiscounted, 0)
            ' Example: a taxable base of 1000 at TaxRate 0.08 gives TotSalesTax 80.
            oBid.TotSalesTax = gstTemp * oBid.TaxRate
            ' Project management is a BidDesign percentage of cable, labor, equipment and
            ' discount, plus AdjDesign. For example, 10000 at 5 gives 500 plus AdjDesign.
            projMgmtTemp = (((oBid.TotCable + laborTot + subTotal + oBid.TotDiscounted) * (oBid.BidDesign / 100)) + oBid.AdjDesign)
            ' AdjInstall joins the labor tax base, and TotProgram and project management join it
            ' when their tax flags are set. TotLaborTax stays zero unless IsInstallTax is set.
            laborTaxBase += oBid.AdjInstall
            laborTaxBase += IIf(oBid.IsProgTax, oBid.TotProgram, 0) + IIf(oBid.IsMgmtTax, projMgmtTemp, 0)
            oBid.TotLaborTax = IIf(oBid.IsInstallTax, laborTaxBase * oBid.LaborTax, 0)

            ' With GST on, TotGST applies GSTRate to the sales and labor tax bases together, and
            ' the grand total takes GST in place of labor tax. Otherwise TotGST is 0 and labor tax
            ' is added. Example: subtotal 1000, sales tax 80, labor 300 and labor tax 15 give 1395
            ' before the additions below.
            If oBid.IsGST Then
                oBid.TotGST = (gstTemp + laborTaxBase) * oBid.GSTRate
                oBid.TotGrand = subTotal + oBid.TotSalesTax + laborTot + oBid.TotGST
            Else
                oBid.TotGST = 0
                oBid.TotGrand = subTotal + oBid.TotSalesTax + laborTot + oBid.TotLaborTax
            End If
            ' Cable, discount, project management and shipping are added last, whichever form the
            ' grand total took.
            oBid.TotGrand += CDbl(oBid.TotCable + oBid.TotDiscounted) _
                          + projMgmtTemp _
                          + CDbl(oBid.TotShipping)

            ' LastEditDate is stamped in UTC here.
            oBid.LastEditDate = Date.UtcNow

            oBid.Save()
        End If
    End Sub

    ''' <summary>
    ''' Maps null, DBNull, Nothing and values that fail conversion to a default for the named type:
    ''' 0, 0.0, False, "" or today's date. An unknown type name returns the value unchanged, or 0
    ''' when it is null. "Decimal" converts through CDbl, so callers wrap the result in CDec.
    ''' </summary>
    Private Function DBNulltoValue(ByVal str As Object, ByVal DataType As String) As Object
        If IsDBNull(str) Or str Is DBNull.Value Or str Is Nothing Or str Is String.Empty Then
            Select Case DataType
                Case "String"
                    DBNulltoValue = ""
                Case "Int", "Integer"
                    DBNulltoValue = 0
                Case "Decimal", "Double"
                    DBNulltoValue = 0.0
                Case "Bool", "Boolean"
                    DBNulltoValue = False
                Case "DateTime", "Date"
                    DBNulltoValue = Date.Today
                Case Else
                    DBNulltoValue = 0
            End Select
        Else
            Select Case DataType
                Case "String"
                    Try
                        DBNulltoValue = CStr(str)
                    Catch ex As Exception
                        DBNulltoValue = ""
                    End Try
                Case "Int", "Integer"
                    Try
                        DBNulltoValue = CInt(str)
                    Catch ex As Exception
                        DBNulltoValue = 0
                    End Try
                Case "Decimal", "Double"
                    Try
                        DBNulltoValue = CDbl(str)
                    Catch ex As Exception
                        DBNulltoValue = 0.0
                    End Try
                Case "Bool", "Boolean"
                    Try
                        DBNulltoValue = CBool(str)
                    Catch ex As Exception
                        DBNulltoValue = False
                    End Try
                Case "DateTime", "Date"
                    Try
                        DBNulltoValue = CDate(str)
                    Catch ex As Exception
                        DBNulltoValue = Date.Today()
                    End Try

                Case Else
                    DBNulltoValue = str
            End Select
        End If
    End Function

    ''' <summary>
    ''' With bypass False and an entry for the current time bucket, the cached table is copied in,
    ''' so edits here never reach the cache. Otherwise the bid loads from the database. Without
    ''' bypass, a CacheCopy is stored under the key; with bypass, the current bucket's entry is
    ''' dropped so the next cached read reloads.
    ''' </summary>
    Public Function LoadByBidId(ByVal BidId As Integer, Optional ByVal bypass As Boolean = False) As Boolean
        Dim keystr As String = (BidId.ToString & "-F-" & CalcExpiration().ToString)
        SyncLock _cache
        If _cache.Count > 0 Then
            ' Stale buckets are purged on each call before the lookup.
            RemoveByTime()
        End If
        If _cache.ContainsKey(keystr) AndAlso Not bypass Then
            MyBase.DataTable = _cache(keystr).DataTable().Copy()
            ' Returns True only when the cached copy has rows, so a cached empty result is served
            ' as False.
            Return (MyBase.DataTable.Rows.Count > 0)
        Else
            Dim rtn As Boolean = Me.LoadByPrimaryKey(BidId)
            If Not bypass Then
                _cache.Add(keystr, CacheCopy(Me))
            Else
                If _cache.ContainsKey(keystr) Then _cache.Remove(keystr)
            End If
            Return rtn
        End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Counts the _time-minute buckets since midnight, rounded by CType to the nearest integer. For
    ''' example, at 14:37 with _time 10, 877 / 10 = 87.7 becomes 88. Values run from 0 to 144.
    ''' </summary>
    Private Function CalcExpiration() As Integer
        Return CType((((Now.Hour * 60) + Now.Minute) / _time), Integer)
    End Function

    ''' <summary>
    ''' Removes each key whose bucket, the text after the last "-", differs from the current bucket
    ''' by more than 1. At bucket 88, an entry from 87 stays and one from 86 goes. Across midnight,
    ''' the jump from 144 to 0 drops all entries.
    ''' </summary>
    Public Sub RemoveByTime()
        SyncLock (_cache)

            Dim keys(_cache.Count - 1) As String
            _cache.Keys.CopyTo(keys, 0)

            For Each searchKey As String In keys

                If Math.Abs(Integer.Parse(CStr(CalcExpiration() - CDbl(searchKey.Substring(searchKey.LastIndexOf("-") + 1))))) > 1 Then
                    _cache.Remove(searchKey)
                End If
            Next

        End SyncLock
    End Sub


    ''' <summary>
    ''' BidName fills the {0} placeholder as an argument to LoadFromRawSql, rather than being
    ''' written into the text here.
    ''' </summary>
    Public Function LoadByBidName(ByVal BidName As String) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where BidName = {0}", BidName)
    End Function

    Public Function LoadByCrmProjectId(ByVal CrmProjectId As String) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where CrmProjectId = {0}", CrmProjectId)
    End Function

    Public Function LoadByBidNameClientId(ByVal BidName As String, ByVal ClientId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where BidName = {0} and ClientNum = {1} " & _
                                 "Order by BidName", BidName, ClientId)
    End Function

    ''' <summary>
    ''' 'ALLSALESMAN' in place of a name matches every salesman. A bid qualifies when any of its
    ''' created, delivered, sold or abandoned dates falls in the range, and abandoned bids are then
    ''' excluded.
    ''' </summary>
    Public Function LoadBySalesManDate(ByVal SalesMan As String, ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where " & _
                                    "((SalesMan = {0}) OR ({0}='ALLSALESMAN')) AND " & _
                                    "( (CreatedDate between {1} and {2}) OR " & _
                                    "(DeliveredDate between {1} and {2}) OR " & _
                                    "(SoldDate between {1} and {2}) OR " & _
                                    "(AbandonedDate between {1} and {2})) AND " & _
                                    "(isAbandoned = 0) " & _
                                    "Order by SalesMan,BidName", SalesMan, StartDate, EndDate)
    End Function

    Public Function LoadByClientId(ByVal ClientId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where ClientNum = {0} order by BidName", ClientId)
    End Function
    Public Function LoadByLocation(ByVal Location As String) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where Location = {0} order by BidName", Location)
    End Function
    Public Function LoadByClientIdLocation(ByVal ClientId As Integer, ByVal Location As String) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid where ClientNum = {0} and Location = {1} " & _
                                 "order by BidName", ClientId, Location)
    End Function

    ''' <summary>
    ''' A blank or whitespace Location drops the location condition. UserId -1 matches every user,
    ''' so a bid then appears once per UsersBid row. The inner join keeps only bids with a UsersBid
    ''' row, and null permission columns read as 0.
    ''' </summary>
    Public Function LoadByClientIdUserIdLocation(ByVal ClientId As Integer, ByVal UserId As Integer, ByVal Location As String) As Boolean
        If Location.Trim.Length > 0 Then
            Return Me.LoadFromRawSql("Select a.*, IsNull(b.CanRead,0) CanRead, Isnull(b.CanUPdate,0) CanUpdate, " & _
                                  "IsNull(b.CanDelete,0) CanDelete,  isNull(b.isOwner,0) isOwner " & _
                                  "from Bid a Inner Join UsersBid b on a.BidId = b.BidId " & _
                                  "where a.ClientNum = {0} And (b.UserId = {1} OR {1}=-1) And a.Location = {2} order by BidName",
                                  ClientId, UserId, Location)
        Else

            Return Me.LoadFromRawSql("Select a.*, IsNull(b.CanRead,0) CanRead, Isnull(b.CanUPdate,0) CanUpdate, " & _
                                  "IsNull(b.CanDelete,0) CanDelete,  isNull(b.isOwner,0) isOwner " & _
                                  "from Bid a Inner Join UsersBid b on a.BidId = b.BidId " & _
                                  "where a.ClientNum = {0} And (b.UserId = {1} OR {1}=-1) order by BidName",
                                  ClientId, UserId)
        End If
    End Function


    Public Function LoadByClientIdUserId(ByVal ClientId As Integer, ByVal UserId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select a.*, IsNull(b.CanRead,0) CanRead, Isnull(b.CanUPdate,0) CanUpdate, " & _
                                  "IsNull(b.CanDelete,0) CanDelete,  isNull(b.isOwner,0) isOwner " & _
                                  "from Bid a Inner Join UsersBid b on a.BidId = b.BidId " & _
                                  "where a.ClientNum = {0} And (b.UserId = {1} OR {1}=-1) order by BidName",
                                  ClientId, UserId)
    End Function

    Public Function LoadByUserId(ByVal UserId As Integer) As Boolean
        Return Me.LoadFromRawSql("Select a.*, IsNull(b.CanRead,0) CanRead, Isnull(b.CanUPdate,0) CanUpdate, " & _
                                 "IsNull(b.CanDelete,0) CanDelete,  isNull(b.isOwner,0) isOwner " & _
                                 "from Bid a Inner Join UsersBid b on a.BidId = b.BidId " & _
                                 "where (b.UserId = {0} OR {0}=-1) order by BidName", UserId)
    End Function
    ''' <summary>
    ''' Filter is inserted into the statement text as a complete SQL condition, not as a placeholder
    ''' value, so it must be valid SQL over the joined tables. The UserSetting join keeps bids in
    ''' the user's configured location, or all bids when it is 'LocationAll'. A user without that
    ''' setting gets no rows. PO bids are excluded, and the three status columns come from
    ''' BidJobLineStatus.
    ''' </summary>
    Public Function LoadByUserIdDashboard(ByVal UserId As Integer, ByVal Filter As String, Optional ByVal Location As String = "") As Boolean
        Return Me.LoadFromRawSql("SELECT a.*, ISNULL(b.CanRead,0) CanRead, ISNULL(b.CanUPdate,0) CanUpdate, ISNULL(b.CanDelete,0) CanDelete, ISNULL(b.IsOwner,0) IsOwner, " & _
                                  "(select [dbo].BidJobLineStatus(a.BidId, 'P1')) As P1Status, " & _
                                  "(select [dbo].BidJobLineStatus(a.BidId, 'P2')) As P2Status, " & _
                                  "(select [dbo].BidJobLineStatus(a.BidId, 'P3')) As P3Status " & _
                                  "FROM Bid a INNER JOIN UsersBid b ON a.BidId = b.BidId  " & _
                                  "INNER JOIN UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and a.Location = (CASE WHEN uss.ParamValue='LocationAll' THEN a.Location ELSE uss.ParamValue END) " & _
                                  "WHERE ((b.UserId = {0} OR {0}=-1) AND IsNull(IsPoBid,0) <> 1 and (a.location={1} or {1}='LocationAll')) AND (" & Filter & ") " & _
                                  "ORDER BY BidName", UserId, Location)
    End Function


    ''' <summary>
    ''' UserId -1 skips the UserSetting location restriction and keeps only the Location argument
    ''' and Filter. Other ids apply the user's location setting but, unlike LoadByUserIdDashboard,
    ''' do not join UsersBid.
    ''' </summary>
    Public Function LoadAllDashboard(ByVal UserId As Integer, ByVal Filter As String, Optional ByVal Location As String = "") As Boolean
        If UserId = -1 Then
        Return Me.LoadFromRawSql("SELECT a.*, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P1')) As P1Status, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P2')) As P2Status, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P3')) As P3Status " & _
                               "FROM BID a WHERE (IsNull(IsPoBid,0) <> 1 and (a.location={0} or {0}='LocationAll')) AND (" & Filter & ")", Location)
        Else
            Return Me.LoadFromRawSql("SELECT a.*, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P1')) As P1Status, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P2')) As P2Status, " & _
                               "(select [dbo].BidJobLineStatus(BidId, 'P3')) As P3Status " & _
                               "FROM BID a INNER JOIN UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and a.Location = (CASE WHEN uss.ParamValue='LocationAll' THEN a.Location ELSE uss.ParamValue END) " & _
                               "WHERE (IsNull(IsPoBid,0) <> 1 and (a.location={1} or {1}='LocationAll')) AND (" & Filter & ")", UserId, Location)
        End If

    End Function


    ''' <summary>
    ''' Returns one "Month Year" text per bid, newest first, with duplicates kept. Month names come
    ''' from DATENAME in the session's language.
    ''' </summary>
    Public Function LoadDashboardDatesByUserId(ByVal UserId As Integer) As Boolean
        Return Me.LoadFromRawSql("SELECT DATENAME(MONTH, CreatedDate) + ' ' + CAST(YEAR(CreatedDate) AS VARCHAR) AS DateFilter " & _
                                 "FROM Bid a  " & _
                                 "INNER JOIN UsersBid b ON a.BidId = b.BidId   " & _
                                 "INNER JOIN UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and a.Location = (CASE WHEN uss.ParamValue='LocationAll' THEN a.Location ELSE uss.ParamValue END)  " & _
                                 "WHERE (b.UserId = {0} OR {0}=-1) AND IsNull(IsPoBid,0) <> 1  ORDER BY CreatedDate DESC", UserId)
    End Function


    ''' <summary>
    ''' Returns the same date list as LoadDashboardDatesByUserId, but without the UsersBid join.
    ''' UserId -1 applies no location setting.
    ''' </summary>
    Public Function LoadDashboardDates(ByVal UserId As Integer) As Boolean
        If UserId = -1 Then
            Return Me.LoadFromRawSql("SELECT DATENAME(MONTH, CreatedDate) + ' ' + CAST(YEAR(CreatedDate) AS VARCHAR) AS DateFilter " &
                                "FROM BID a WHERE IsNull(IsPoBid,0) <> 1 ORDER BY CreatedDate DESC")
        Else
            Return Me.LoadFromRawSql("SELECT DATENAME(MONTH, CreatedDate) + ' ' + CAST(YEAR(CreatedDate) AS VARCHAR) AS DateFilter " &
                               "FROM BID a  " &
                               "INNER JOIN UserSetting uss on uss.UserId={0} and uss.ParamName='Location' and a.Location = (CASE WHEN uss.ParamValue='LocationAll' THEN a.Location ELSE uss.ParamValue END) " &
                               "Where(IsNull(IsPoBid, 0) <> 1) " &
                               "ORDER BY CreatedDate DESC", UserId)
        End If
    End Function


#Region "Master Password Screen"

    ''' <summary>
    ''' Gives every bid of the client the permission columns, all set to 1, in the same shape the
    ''' UsersBid queries return.
    ''' </summary>
    Public Function LoadByClientIdAccessAll(ByVal ClientId) As Boolean
        Return Me.LoadFromRawSql("Select *, CanRead = 1, CanUpdate = 1, CanDelete = 1, " & _
                                  "IsOwner = 1 " & _
                                  "from Bid " & _
                                  "where ClientNum = {0} order by BidName",
                                  ClientId)
    End Function

#End Region


    ''' <summary>
    ''' Only PhaseId 4 to 10 pick a column, Phase4Rate to Phase10Rate. Null rates count as 0, so
    ''' only bids with a positive rate for that phase are returned.
    ''' </summary>
    Public Function LoadByPhaseRtNotZero(ByVal PhaseId As Integer) As Boolean
        Dim sqlstr As String = "Select * from Bid where "
        Dim additionalcri As String = String.Empty

        If PhaseId = 4 Then
            additionalcri = "Phase4Rate"
        ElseIf PhaseId = 5 Then
            additionalcri = "Phase5Rate"
        ElseIf PhaseId = 6 Then
            additionalcri = "Phase6Rate"
        ElseIf PhaseId = 7 Then
            additionalcri = "Phase7Rate"
        ElseIf PhaseId = 8 Then
            additionalcri = "Phase8Rate"
        ElseIf PhaseId = 9 Then
            additionalcri = "Phase9Rate"
        ElseIf PhaseId = 10 Then
            additionalcri = "Phase10Rate"
        End If

        sqlstr += " IsNull(" + additionalcri + ", 0) > 0"

        Return Me.LoadFromRawSql(sqlstr)
    End Function

    ''' <summary>
    ''' Reads from the BidItemsInventory_V view into this Bid entity, so the rows carry the view's
    ''' columns.
    ''' </summary>
    Public Function LoadByLocationBidNumber(ByVal Location As String, ByVal BidNumber As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * from BidItemsInventory_V where Location = {0} and BidNumber = {1}", Location, BidNumber)
    End Function


    Public Function LoadInventory() As Boolean
        Return Me.LoadFromRawSql("Select * from BidItemsInventory_V")
    End Function

    ''' <summary>
    ''' The query starts from "Where 1=1" so each condition can be appended with AND. The doubled
    ''' braces survive String.Format as a literal {0}, which LoadFromRawSql then fills from args.
    ''' For example, a location with JobApproved gives "... AND &lt;approved filter&gt; AND Location
    ''' = {0}" with that location as the single argument.
    ''' </summary>
    Public Function LoadJobsByLocation(ByVal Location As String, ByVal JobFilter As Bid.JOB_FILTER_TYPE) As Boolean
        Dim strTmp As String = "Select * From Bid Where 1=1"
        Dim args As New List(Of Object)()

        If JobFilter = Bid.JOB_FILTER_TYPE.JobApproved Then
            strTmp = String.Format("{0} AND {1}", strTmp, JOB_FILTER_APPROVED)
        Else
            strTmp = String.Format("{0} AND {1}", strTmp, JOB_FILTER_SOLD)
        End If

        If Not String.IsNullOrEmpty(Location) Then
            strTmp = String.Format("{0} AND Location = {{0}}", strTmp)
            args.Add(Location)
        End If

        Return Me.LoadFromRawSql(strTmp, args.ToArray())
    End Function

    ''' <summary>
    ''' Lists each bid that has purchase order lines, once, with its client name. An empty or null
    ''' Location returns them all.
    ''' </summary>
    Public Function LoadJobsWithPOsByLocation(ByVal Location As String) As Boolean
        Dim strTmp As String = "SELECT Distinct a.BidId, b.BidName, b.BidNumber, b.JobNameLong, c.clName " & _
            "FROM PurchaseOrderDetail a LEFT JOIN Bid b ON a.BidId = b.BidId INNER JOIN Client c ON b.clientNum = c.ClientId " & _
            "WHERE 1=1"
        Dim args As New List(Of Object)()

        If Not String.IsNullOrEmpty(Location) Then
            strTmp = String.Format("{0} AND Location = {{0}}", strTmp)
            args.Add(Location)
        End If

        Return Me.LoadFromRawSql(strTmp, args.ToArray())
    End Function

    ''' <summary>
    ''' Combines jobs matching the sold or approved filter with PO bids that have no client number,
    ''' ordered by long job name and then by bid name.
    ''' </summary>
    Public Function LoadJobsAndPOsByLocation(ByVal Location As String, ByVal JobFilter As Bid.JOB_FILTER_TYPE) As Boolean
        Dim strTmp As String = "Select b.BidId, b.BidNumber, b.BidName, b.JobNameLong, b.clientNum, b.Location, c.clName " & _
            "From Bid b Inner Join Client c on b.clientnum = c.clientid " & _
            "Where 1=1 "
        Dim args As New List(Of Object)()

        If JobFilter = Bid.JOB_FILTER_TYPE.JobApproved Then
            strTmp = String.Format("{0} AND ({1} OR {2})", strTmp, JOB_FILTER_APPROVED, PO_BID_FILTER)
        Else
            strTmp = String.Format("{0} AND ({1} OR {2})", strTmp, JOB_FILTER_SOLD, PO_BID_FILTER)
        End If

        If Not String.IsNullOrEmpty(Location) Then
            strTmp = String.Format("{0} AND b.Location = {{0}}", strTmp)
            args.Add(Location)
        End If

        strTmp = String.Format("{0} ORDER BY JobNameLong, BidName", strTmp)

        Return Me.LoadFromRawSql(strTmp, args.ToArray())
    End Function

    Public Function LoadByJobNameLong(ByVal JobNameLong As String) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid Where JobNameLong = {0}", JobNameLong)
    End Function

    Public Function LoadByBidNumber(ByVal BidNumber As Integer) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid Where BidNumber = {0}", BidNumber)
    End Function

    Public Function LoadByIsPoBid(ByVal IsPoBid As Boolean) As Boolean
        Return Me.LoadFromRawSql("Select * from Bid Where IsNull(IsPoBid,0) = {0}", IsPoBid)
    End Function

    ''' <summary>
    ''' Both job filters exclude PO and abandoned bids and treat nulls as 0. They are inserted into
    ''' statements as SQL text.
    ''' </summary>
    Public Shared ReadOnly JOB_FILTER_SOLD As String = "((ISNULL(IsPoBid, 0) = 0) AND (ISNULL(isAbandoned, 0) = 0) AND (ISNULL(IsSold,0) = 1))"
    Public Shared ReadOnly JOB_FILTER_APPROVED As String = "((ISNULL(IsPoBid, 0) = 0) AND (ISNULL(isAbandoned, 0) = 0) AND (ISNULL(IsJobApproved,0) = 1))"
    ''' <summary>
    ''' Matches PO bids whose client number is null or zero.
    ''' </summary>
    Public Shared ReadOnly PO_BID_FILTER As String = "((IsPoBid = 1) AND (ISNULL(clientNum,0) = 0))"

    ''' <summary>
    ''' Builds the IN list from the integers: for example, {3, 7} gives "In (3,7)". Nothing or an
    ''' empty array gives "In (0)".
    ''' </summary>
    Public Function LoadByMultiBidId(ByVal aBidId() As Integer) As Boolean
        Dim sSql As String = ""
        Dim strBidId As String = "0"
        If Not aBidId Is Nothing Then If aBidId.Length > 0 Then strBidId = String.Join(",", Array.ConvertAll(aBidId, Function(intParameter) intParameter.ToString()))
        sSql = String.Format("Select * From Bid Where BidId In ({0})", strBidId)
        Return Me.LoadFromRawSql(sSql)

    End Function

    Public Function LoadDistinctStage() As Object

        Return Me.LoadFromRawSql("select distinct [Stage] from [dbo].[Bid] where [Stage] is not null")

    End Function

    Public Function LoadDistinctProbability() As Object

        Return Me.LoadFromRawSql("select distinct [Probability] from [dbo].[Bid] where [Probability] is not null")

    End Function

    ''' <summary>
    ''' Returns, for each Stage, the count and a label made of the stage and its total target
    ''' budget. The .Date calls drop the time, and BETWEEN is inclusive, so a close date later than
    ''' midnight on endDate falls outside the range.
    ''' </summary>
    Public Function LoadByNextFollowup(ByVal startDate As Date, ByVal endDate As Date) As Boolean

        Return Me.LoadFromRawSql("select count(Stage) as Stage, Stage + ' - ' + convert(nvarchar, sum(isNull(targetbudget, 0)), 100) as StageName from [dbo].[Bid] where stage is not null and [ExpectedCloseDate] between {0} and {1} group by Stage", startDate.Date, endDate.Date)

    End Function

    ''' <summary>
    ''' Same grouping as LoadByNextFollowup, restricted to one salesman.
    ''' </summary>
    Public Function LoadBySalesman(ByVal salesman As String, ByVal startDate As Date, ByVal endDate As Date) As Boolean

        Return Me.LoadFromRawSql("select count(Stage) as Stage, Stage + ' - ' + convert(nvarchar, sum(isNull(targetbudget, 0)), 100) as StageName from [dbo].[Bid] where Salesman = {0} and stage is not null and [ExpectedCloseDate] between {1} and {2} group by Stage", salesman, startDate.Date, endDate.Date)

    End Function

    ''' <summary>
    ''' Lists the years of bids that have a close date, a non-zero grand total and are not
    ''' abandoned. A null IsAbandoned fails the = 0 test and is left out.
    ''' </summary>
    Public Function LoadBidsExcpectedCloseDateYear() As Boolean

        Return Me.LoadFromRawSql(String.Format("SELECT DISTINCT DATENAME(year,ExpectedCloseDate) as [DateYear] FROM [dbo].[Bid] WHERE ExpectedCloseDate is not null and TotGrand <> 0 and IsAbandoned = 0"))

    End Function

    ''' <summary>
    ''' Passes "ALL" as the salesman argument. The other overload passes a name instead.
    ''' </summary>
    Public Function LoadBidsMonthlySales(ByVal DateYear As String, ByVal GetBidTot As Boolean) As Boolean

        Return Me.LoadFromRawSql("Exec [dbo].[proc_MonthlyBidSalesLoadAll] {0}, {1}, {2}", "ALL", DateYear.ToString, GetBidTot)

    End Function

    Public Function LoadBidsMonthlySales(ByVal DateYear As String, ByVal Salesman As String, ByVal GetBidTot As Boolean) As Boolean

        Return Me.LoadFromRawSql("Exec [dbo].[proc_MonthlyBidSalesLoadAll] {0}, {1}, {2}", Salesman.ToString, DateYear.ToString, GetBidTot)

    End Function

    Public Function LoadDistinctSalesman() As Object

        Return Me.LoadFromRawSql("SELECT DISTINCT [Salesman] FROM [dbo].[Bid] WHERE [Salesman] is not null")

    End Function

    ''' <summary>
    ''' Runs the clean-up procedure through the load path, so any result set it returns becomes this
    ''' entity's data.
    ''' </summary>
    Public Function RunCleanUpQuery() As Boolean

        Return Me.LoadFromRawSql("Exec [dbo].[proc_CleanUpQuery]")

    End Function

    ''' <summary>
    ''' Returns each distinct row of the Location table.
    ''' </summary>
    Public Function LoadLocation() As Boolean
        Return Me.LoadFromRawSql(String.Format("SELECT DISTINCT * FROM [dbo].[Location]"))
    End Function

    ''' <summary>
    ''' Calls made on a Bid-typed variable reach this function, which returns the base entity's
    ''' table typed as Object. In LoadByBidId, the .Copy() on the cached entry is therefore resolved
    ''' at run time.
    ''' </summary>
    Public Function DataTable() As Object

        Return MyBase.DataTable

    End Function


End Class
End Namespace
