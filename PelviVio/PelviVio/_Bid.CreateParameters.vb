' Prepares a SqlCommand so a data adapter can fill its parameters from a data row: for each column
' it adds the parameter object taken from _Bid.Parameters, names the row column it reads from, and
' sets it to read the row's current values. Nothing here opens a connection or runs the command;
' the caller owns the command and decides whether it is used for inserts or updates. SqlClient
' matches parameters by name, so the sequence of Add calls does not decide binding. The names
' carried by the _Bid.Parameters objects must match those in the command text or stored procedure.
' The same three-step pattern repeats for every column, so a new column needs one more block here.
Imports DMG = MyGeneration.dOOdads

Namespace PelviVio

Partial Public MustInherit Class _Bid
    Inherits DMG.SqlClientEntity

    ''' <summary>
    ''' Works on the command passed in and returns nothing; the added parameters stay in
    ''' cmd.Parameters afterwards. SqlParameterCollection.Add rejects a SqlParameter that already
    ''' belongs to another command's collection, so each call relies on _Bid.Parameters handing back
    ''' objects that are not attached elsewhere.
    ''' </summary>
    Private Sub CreateParameters(cmd As System.Data.SqlClient.SqlCommand)
        ' One variable is reused for every column. Add returns the parameter it inserted, so the
        ' two assignments after each Add act on the object that cmd now holds.
        Dim p As SqlClient.SqlParameter

        ' BidId is bound like any other column, with the Current version. If the row's BidId has
        ' been changed before the adapter runs, the changed value is sent, not the value first
        ' loaded.
        p = cmd.Parameters.Add(_Bid.Parameters.BidId)
        p.SourceColumn = "BidId"
        ' With SourceVersion set to Current, the adapter reads each value from the row's current
        ' version at update time. A row in the Deleted state has no current version, so these
        ' parameters suit commands run for added or modified rows.
        p.SourceVersion = DataRowVersion.Current

        ' SourceColumn is the string the adapter uses to find the row value. It is not checked
        ' against any table here, so renaming a table column means changing this string as well.
        p = cmd.Parameters.Add(_Bid.Parameters.BidNumber)
        p.SourceColumn = "BidNumber"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.BidName)
        p.SourceColumn = "BidName"
        p.SourceVersion = DataRowVersion.Current

        ' The column string is not always spelled like the property name. Here it starts in lower
        ' case, as do the tot and most is columns further down. Keep each string as the table
        ' column is named, rather than aligning it with the property.
        p = cmd.Parameters.Add(_Bid.Parameters.ClientNum)
        p.SourceColumn = "clientNum"
        p.SourceVersion = DataRowVersion.Current

        ' The Adj columns form a run, but each block stands alone. Moving blocks around changes
        ' only the position in cmd.Parameters, not how SqlClient binds them by name.
        p = cmd.Parameters.Add(_Bid.Parameters.AdjProgram)
        p.SourceColumn = "AdjProgram"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.AdjCable)
        p.SourceColumn = "AdjCable"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.AdjInstall)
        p.SourceColumn = "AdjInstall"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.AdjDesign)
        p.SourceColumn = "AdjDesign"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.SystemDiscount)
        p.SourceColumn = "SystemDiscount"
        p.SourceVersion = DataRowVersion.Current

        ' This method sets no type, size or precision for any parameter. Those come from the
        ' object supplied by _Bid.Parameters, and the row value is assigned to that object as it
        ' is stored.
        p = cmd.Parameters.Add(_Bid.Parameters.TaxRate)
        p.SourceColumn = "TaxRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Admin)
        p.SourceColumn = "Admin"
        p.SourceVersion = DataRowVersion.Current

        ' The tot columns are bound to stored values like every other column. Nothing here
        ' computes them, so whatever totals the row holds at update time are written as they
        ' stand.
        p = cmd.Parameters.Add(_Bid.Parameters.TotCable)
        p.SourceColumn = "totCable"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotProgram)
        p.SourceColumn = "totProgram"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotInstallation)
        p.SourceColumn = "totInstallation"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotEquipment)
        p.SourceColumn = "totEquipment"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotDiscounted)
        p.SourceColumn = "totDiscounted"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotSalesTax)
        p.SourceColumn = "totSalesTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotLaborTax)
        p.SourceColumn = "totLaborTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotGrand)
        p.SourceColumn = "totGrand"
        p.SourceVersion = DataRowVersion.Current

        ' "bidDesign" starts in lower case, while the later "BidDesignCost" does not. Each string
        ' must match its own column, not the style of its neighbours.
        p = cmd.Parameters.Add(_Bid.Parameters.BidDesign)
        p.SourceColumn = "bidDesign"
        p.SourceVersion = DataRowVersion.Current

        ' If the row's current value is DBNull, the parameter receives DBNull.Value, which
        ' SqlClient sends as SQL NULL. Nothing here substitutes a default for an empty column.
        p = cmd.Parameters.Add(_Bid.Parameters.Comment)
        p.SourceColumn = "Comment"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.InstallHrs)
        p.SourceColumn = "InstallHrs"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.InstallRate)
        p.SourceColumn = "InstallRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Salesman)
        p.SourceColumn = "Salesman"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.SalesmanPhone)
        p.SourceColumn = "SalesmanPhone"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.LaborTax)
        p.SourceColumn = "LaborTax"
        p.SourceVersion = DataRowVersion.Current

        ' The Jo block binds name, address and contact columns as separate parameters, one column
        ' per parameter. None of them is split, joined or formatted here.
        p = cmd.Parameters.Add(_Bid.Parameters.JoName)
        p.SourceColumn = "JoName"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoAddr)
        p.SourceColumn = "JoAddr"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoCity)
        p.SourceColumn = "JoCity"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoState)
        p.SourceColumn = "JoState"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoZip)
        p.SourceColumn = "JoZip"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoPhone)
        p.SourceColumn = "JoPhone"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoFax)
        p.SourceColumn = "JoFax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoMobile)
        p.SourceColumn = "JoMobile"
        p.SourceVersion = DataRowVersion.Current

        ' JoCountryCodeId and the later JoCountry are separate columns. Nothing here keeps the two
        ' consistent with each other.
        p = cmd.Parameters.Add(_Bid.Parameters.JoCountryCodeId)
        p.SourceColumn = "JoCountryCodeId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoEmail)
        p.SourceColumn = "JoEmail"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.ClientPortalUrl)
        p.SourceColumn = "ClientPortalUrl"
        p.SourceVersion = DataRowVersion.Current

        ' The flags are bound as stored and are never read by this method. No flag changes which
        ' parameters are added, so every row gets the same full set.
        p = cmd.Parameters.Add(_Bid.Parameters.IsRecurring)
        p.SourceColumn = "IsRecurring"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsCableTax)
        p.SourceColumn = "isCableTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsProgTax)
        p.SourceColumn = "isProgTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsMgmtTax)
        p.SourceColumn = "isMgmtTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsInstallTax)
        p.SourceColumn = "isInstallTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsDiscTax)
        p.SourceColumn = "isDiscTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsHideItem)
        p.SourceColumn = "isHideItem"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsCreated)
        p.SourceColumn = "isCreated"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsDelivered)
        p.SourceColumn = "isDelivered"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsSold)
        p.SourceColumn = "isSold"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsAbandoned)
        p.SourceColumn = "isAbandoned"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsLockChanges)
        p.SourceColumn = "isLockChanges"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsSentToPortal)
        p.SourceColumn = "isSentToPortal"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.PaymentPlanStatusOn)
        p.SourceColumn = "PaymentPlanStatusOn"
        p.SourceVersion = DataRowVersion.Current

        ' Date columns such as CreatedDate are not stamped here. Whether the row holds DBNull or
        ' an older date, that value is what goes out.
        p = cmd.Parameters.Add(_Bid.Parameters.CreatedDate)
        p.SourceColumn = "CreatedDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.DeliveredDate)
        p.SourceColumn = "DeliveredDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.SoldDate)
        p.SourceColumn = "SoldDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.AbandonedDate)
        p.SourceColumn = "AbandonedDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.PONum)
        p.SourceColumn = "PONum"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.DirectionsToJobSite)
        p.SourceColumn = "DirectionsToJobSite"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Completed)
        p.SourceColumn = "Completed"
        p.SourceVersion = DataRowVersion.Current

        ' LastEditDate is also taken straight from the row. This method does not set it to the
        ' time of the update.
        p = cmd.Parameters.Add(_Bid.Parameters.LastEditDate)
        p.SourceColumn = "LastEditDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.SerialNumber)
        p.SourceColumn = "SerialNumber"
        p.SourceVersion = DataRowVersion.Current

        ' totGST, GSTRate and isGST are three independent parameters. Clearing the flag in the row
        ' does not clear the rate or total that is sent with it.
        p = cmd.Parameters.Add(_Bid.Parameters.TotGST)
        p.SourceColumn = "totGST"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.GSTRate)
        p.SourceColumn = "GSTRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsGST)
        p.SourceColumn = "isGST"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsTaxSellPrice)
        p.SourceColumn = "isTaxSellPrice"
        p.SourceVersion = DataRowVersion.Current

        ' AdjShipping and totShipping sit here, while isShippingTax appears further down. Their
        ' positions in cmd.Parameters do not matter because binding goes by name.
        p = cmd.Parameters.Add(_Bid.Parameters.AdjShipping)
        p.SourceColumn = "AdjShipping"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TotShipping)
        p.SourceColumn = "totShipping"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsRental)
        p.SourceColumn = "isRental"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPriceLevel)
        p.SourceColumn = "isPriceLevel"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.PriceLevelRate)
        p.SourceColumn = "PriceLevelRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.PreWireRate)
        ' "PreWireRate" has an upper-case W, while "PrewireCost" and "isPrewireLDEnabled" below do
        ' not. Each string must match its own column exactly as the table names it.
        p.SourceColumn = "PreWireRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TrimRate)
        p.SourceColumn = "TrimRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.FinishRate)
        p.SourceColumn = "FinishRate"
        p.SourceVersion = DataRowVersion.Current

        ' OpeningDocument, ClosingDocument and the later VisioDocument are bound exactly like the
        ' scalar columns. Any size limit comes from the parameter object, not from this method.
        p = cmd.Parameters.Add(_Bid.Parameters.OpeningDocument)
        p.SourceColumn = "OpeningDocument"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.ClosingDocument)
        p.SourceColumn = "ClosingDocument"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.InvNum)
        p.SourceColumn = "InvNum"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsSystemsAdd)
        p.SourceColumn = "isSystemsAdd"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsCostPriceLevel)
        p.SourceColumn = "isCostPriceLevel"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsShippingTax)
        p.SourceColumn = "isShippingTax"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.VisioDocument)
        p.SourceColumn = "VisioDocument"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoCountry)
        p.SourceColumn = "JoCountry"
        p.SourceVersion = DataRowVersion.Current

        ' Phase4Cost through Phase10Cost use one hand-written block per column, with no loop. A
        ' new phase therefore needs its own block here and its own member in _Bid.Parameters.
        p = cmd.Parameters.Add(_Bid.Parameters.Phase4Cost)
        p.SourceColumn = "Phase4Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase5Cost)
        p.SourceColumn = "Phase5Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase6Cost)
        p.SourceColumn = "Phase6Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase7Cost)
        p.SourceColumn = "Phase7Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase8Cost)
        p.SourceColumn = "Phase8Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase9Cost)
        p.SourceColumn = "Phase9Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase10Cost)
        p.SourceColumn = "Phase10Cost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.PrewireCost)
        p.SourceColumn = "PrewireCost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TrimCost)
        p.SourceColumn = "TrimCost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.FinishCost)
        p.SourceColumn = "FinishCost"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.BidDesignCost)
        p.SourceColumn = "BidDesignCost"
        p.SourceVersion = DataRowVersion.Current

        ' Phase4Rate through Phase10Rate mirror the cost blocks above. Nothing here pairs a rate
        ' with its cost or derives one from the other.
        p = cmd.Parameters.Add(_Bid.Parameters.Phase4Rate)
        p.SourceColumn = "Phase4Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase5Rate)
        p.SourceColumn = "Phase5Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase6Rate)
        p.SourceColumn = "Phase6Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase7Rate)
        p.SourceColumn = "Phase7Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase8Rate)
        p.SourceColumn = "Phase8Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase9Rate)
        p.SourceColumn = "Phase9Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Phase10Rate)
        p.SourceColumn = "Phase10Rate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Location)
        p.SourceColumn = "Location"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobNameLong)
        p.SourceColumn = "JobNameLong"
        p.SourceVersion = DataRowVersion.Current

        ' Id columns such as JobNoteId and CrmProjectId are sent as the row holds them. This
        ' method does not check that they refer to an existing record.
        p = cmd.Parameters.Add(_Bid.Parameters.JobNoteId)
        p.SourceColumn = "JobNoteId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobStatus)
        p.SourceColumn = "JobStatus"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.CrmProjectId)
        p.SourceColumn = "CrmProjectId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobNameLock)
        p.SourceColumn = "JobNameLock"
        p.SourceVersion = DataRowVersion.Current

        ' isJobApproved and JobApprovedDate are bound separately. Setting one of them in the row
        ' does not set the other here.
        p = cmd.Parameters.Add(_Bid.Parameters.IsJobApproved)
        p.SourceColumn = "isJobApproved"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobApprovedDate)
        p.SourceColumn = "JobApprovedDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoContactPerson)
        p.SourceColumn = "JoContactPerson"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TargetBudget)
        p.SourceColumn = "TargetBudget"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPoBid)
        p.SourceColumn = "IsPoBid"
        p.SourceVersion = DataRowVersion.Current

        ' JoAddressInfoID and JoAddressAdHoc are both always bound. Nothing here chooses between
        ' them or clears one when the other is set.
        p = cmd.Parameters.Add(_Bid.Parameters.JoAddressInfoID)
        p.SourceColumn = "JoAddressInfoID"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JoAddressAdHoc)
        p.SourceColumn = "JoAddressAdHoc"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsService)
        p.SourceColumn = "IsService"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobFolder)
        p.SourceColumn = "JobFolder"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.CoverPage)
        p.SourceColumn = "CoverPage"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Note)
        p.SourceColumn = "Note"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.CampusId)
        p.SourceColumn = "CampusId"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.UseAssetTracking)
        p.SourceColumn = "UseAssetTracking"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.NotifyStatus)
        p.SourceColumn = "NotifyStatus"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.JobFolderPrivate)
        p.SourceColumn = "JobFolderPrivate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsSuppressLabor)
        p.SourceColumn = "IsSuppressLabor"
        p.SourceVersion = DataRowVersion.Current

        ' Probability goes out as stored, and no range is enforced here. An out-of-range value is
        ' caught only by the column's own type or constraints.
        p = cmd.Parameters.Add(_Bid.Parameters.Probability)
        p.SourceColumn = "Probability"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.NextFollowup)
        p.SourceColumn = "NextFollowup"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.LastFollowup)
        p.SourceColumn = "LastFollowup"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.ExpectedCloseDate)
        p.SourceColumn = "ExpectedCloseDate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.Stage)
        p.SourceColumn = "Stage"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.ProjectManager)
        p.SourceColumn = "ProjectManager"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.LastResult)
        p.SourceColumn = "LastResult"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.NextAction)
        p.SourceColumn = "NextAction"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.ShipTo)
        p.SourceColumn = "ShipTo"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.TaxRateDesc)
        p.SourceColumn = "TaxRateDesc"
        p.SourceVersion = DataRowVersion.Current

        ' "totDiscountedPercentage" keeps the lower-case tot prefix, even though its property name
        ' starts with Tot.
        p = cmd.Parameters.Add(_Bid.Parameters.TotDiscountedPercentage)
        p.SourceColumn = "totDiscountedPercentage"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.LaborDifficulty)
        p.SourceColumn = "LaborDifficulty"
        p.SourceVersion = DataRowVersion.Current

        ' The LD flags run in the same sequence as the costs and rates: seven phase flags (4 to
        ' 10), then Prewire, Trim and Finish, ten in all. As with the costs, a new phase needs its
        ' own block here.
        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase4LDEnabled)
        p.SourceColumn = "isPhase4LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase5LDEnabled)
        p.SourceColumn = "isPhase5LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase6LDEnabled)
        p.SourceColumn = "isPhase6LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase7LDEnabled)
        p.SourceColumn = "isPhase7LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase8LDEnabled)
        p.SourceColumn = "isPhase8LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase9LDEnabled)
        p.SourceColumn = "isPhase9LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPhase10LDEnabled)
        p.SourceColumn = "isPhase10LDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsPrewireLDEnabled)
        p.SourceColumn = "isPrewireLDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsTrimLDEnabled)
        p.SourceColumn = "isTrimLDEnabled"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsFinishLDEnabled)
        p.SourceColumn = "isFinishLDEnabled"
        p.SourceVersion = DataRowVersion.Current

        ' isSendEmailToClient and isSentToQB are only copied from the row. Nothing here sends mail
        ' or contacts another system.
        p = cmd.Parameters.Add(_Bid.Parameters.IsSendEmailToClient)
        p.SourceColumn = "isSendEmailToClient"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.IsSentToQB)
        p.SourceColumn = "isSentToQB"
        p.SourceVersion = DataRowVersion.Current

        ' SurtaxRate and SurtaxLimit are separate values, and no limit is applied to the rate in
        ' this method.
        p = cmd.Parameters.Add(_Bid.Parameters.SurtaxRate)
        p.SourceColumn = "SurtaxRate"
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_Bid.Parameters.SurtaxLimit)
        p.SourceColumn = "SurtaxLimit"
        p.SourceVersion = DataRowVersion.Current

        ' "IsSurtaxOn" starts with an upper-case I, unlike most of the is columns above, so keep
        ' it as the table names it. After this block, cmd holds one parameter for each block in
        ' this method. A caller that needs fewer parameters has to remove the others after the
        ' call.
        p = cmd.Parameters.Add(_Bid.Parameters.IsSurtaxOn)
        p.SourceColumn = "IsSurtaxOn"
        p.SourceVersion = DataRowVersion.Current

    End Sub

End Class

End Namespace
