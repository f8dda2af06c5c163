Imports System
Imports System.Data.SqlClient
Imports System.Collections


Imports MyGeneration.dOOdads


Namespace PelviVio
Partial Public MustInherit Class _Bid
    Inherits SqlClientEntity

#Region "Where Clause"
    Partial Public Class PropertyNames

#Region "ToColumnName"

        ''' <summary>
        ''' Maps a property name from PropertyNames to the database column it is stored in. Keys use
        ''' the Hashtable's default comparison, so lookup is case-sensitive and the argument must
        ''' match the constant exactly. A Nothing argument makes the Hashtable indexer throw
        ''' ArgumentNullException.
        ''' </summary>
        Public Shared Function ToColumnName(ByVal propertyName As String) As String

            ' The table is built on the first call and kept in the shared field for every later
            ' call. An entry added to the block below takes effect only when the table is built,
            ' which in a running process is the first call.
            SyncLock GetType(PropertyNames)
            ' The ht tested here is the Shared field declared on the PropertyNames part in
            ' _Bid.ColumnNames.vb, not the field of the same name in ColumnNames. The two tables
            ' are separate and built under separate locks, so filling one never fills the other.
            ' Every caller takes this lock, even once the table exists, so no caller can read a
            ' half-filled table while the first call is still adding entries.
            If ht Is Nothing Then

                ' The indexer assignments below replace an existing key instead of throwing as Add
                ' would. A repeated key silently keeps only its last value, so list each key once.
                ht = New Hashtable

                ' Where key and value are the same constant, the column is spelled exactly like
                ' the property. A literal value gives the column's own spelling instead, so
                ' ToColumnName(PropertyNames.ClientNum) returns "clientNum". When a column is
                ' renamed, change only the value side so callers that pass the property name keep
                ' working.
                ht(BidId) = BidId
                ' For columns spelled like their property, the two maps are exact inverses.
                ' ToColumnName("BidNumber") returns "BidNumber", and
                ' ColumnNames.ToPropertyName("BidNumber") returns the same text.
                ht(BidNumber) = BidNumber
                ht(BidName) = BidName
                ' This literal repeats the text of ColumnNames.ClientNum rather than referring to
                ' it, so the two spellings must be edited together. Traced both ways,
                ' ToColumnName("ClientNum") gives "clientNum", and
                ' ColumnNames.ToPropertyName("clientNum") gives "ClientNum" back.
                ht(ClientNum) = "clientNum"
                ' Key and value here are the same constant, so changing that constant's text
                ' changes both the lookup key and the column name returned. For the Adj entries
                ' the database spelling would then no longer match unless it changed as well.
                ht(AdjProgram) = AdjProgram
                ht(AdjCable) = AdjCable
                ht(AdjInstall) = AdjInstall
                ht(AdjDesign) = AdjDesign
                ht(SystemDiscount) = SystemDiscount
                ' Qualified with the class path so both key and value resolve to the PropertyNames
                ' constant, whatever else named TaxRate is in scope.
                ht(_Bid.PropertyNames.TaxRate) = _Bid.PropertyNames.TaxRate
                ht(Admin) = Admin
                ' The Tot, Is and BidDesign entries with literals take a lower-case first letter
                ' for the column. Some Is entries further down (IsRecurring, IsPoBid, IsService,
                ' IsSuppressLabor, IsSurtaxOn) use the constant as the value instead. Do not
                ' assume all flag columns share one spelling; check each entry.
                ht(TotCable) = "totCable"
                ' Keys are spelled only as properties. ToColumnName("TotProgram") returns
                ' "totProgram", while ToColumnName("totProgram") finds no key and returns Nothing,
                ' so passing a column name back in does not round-trip.
                ht(TotProgram) = "totProgram"
                ht(TotInstallation) = "totInstallation"
                ht(TotEquipment) = "totEquipment"
                ht(TotDiscounted) = "totDiscounted"
                ht(TotSalesTax) = "totSalesTax"
                ht(TotLaborTax) = "totLaborTax"
                ht(TotGrand) = "totGrand"
                ' Only the first letter is lowered here, giving "bidDesign". BidDesignCost further
                ' down keeps its constant as value, so these two related columns differ in
                ' first-letter case in the database.
                ht(BidDesign) = "bidDesign"
                ' From Comment through ClientPortalUrl each column keeps the property spelling, so
                ' ToColumnName returns its argument unchanged for these names. For example,
                ' "JoCity" gives "JoCity".
                ht(Comment) = Comment
                ht(InstallHrs) = InstallHrs
                ht(InstallRate) = InstallRate
                ht(Salesman) = Salesman
                ht(SalesmanPhone) = SalesmanPhone
                ht(LaborTax) = LaborTax
                ht(JoName) = JoName
                ht(JoAddr) = JoAddr
                ht(JoCity) = JoCity
                ht(JoState) = JoState
                ht(JoZip) = JoZip
                ht(JoPhone) = JoPhone
                ht(JoFax) = JoFax
                ht(JoMobile) = JoMobile
                ht(JoCountryCodeId) = JoCountryCodeId
                ht(JoEmail) = JoEmail
                ht(ClientPortalUrl) = ClientPortalUrl
                ' IsRecurring is a flag whose column is stored capitalised, so it takes the
                ' constant as value. The lower-case flag literals start on the next entry, and
                ' copying this line's form to them would return "IsCableTax" instead of
                ' "isCableTax".
                ht(IsRecurring) = IsRecurring
                ' Each literal is the column spelling and does not follow the constant. Changing
                ' the constant's value here would change the key but not the column name.
                ht(IsCableTax) = "isCableTax"
                ht(IsProgTax) = "isProgTax"
                ht(IsMgmtTax) = "isMgmtTax"
                ht(IsInstallTax) = "isInstallTax"
                ht(IsDiscTax) = "isDiscTax"
                ht(IsHideItem) = "isHideItem"
                ht(IsCreated) = "isCreated"
                ht(IsDelivered) = "isDelivered"
                ht(IsSold) = "isSold"
                ht(IsAbandoned) = "isAbandoned"
                ht(IsLockChanges) = "isLockChanges"
                ' IsSentToPortal ends this run of lower-case flags. PaymentPlanStatusOn on the
                ' next line returns to the constant form.
                ht(IsSentToPortal) = "isSentToPortal"
                ' The date and number columns from PaymentPlanStatusOn through SerialNumber are
                ' spelled like their properties, so ToColumnName("SoldDate") returns "SoldDate".
                ht(PaymentPlanStatusOn) = PaymentPlanStatusOn
                ht(CreatedDate) = CreatedDate
                ht(DeliveredDate) = DeliveredDate
                ht(SoldDate) = SoldDate
                ht(AbandonedDate) = AbandonedDate
                ht(PONum) = PONum
                ht(DirectionsToJobSite) = DirectionsToJobSite
                ht(Completed) = Completed
                ht(LastEditDate) = LastEditDate
                ht(SerialNumber) = SerialNumber
                ' The GST group mixes both forms within three lines. TotGST and IsGST map to
                ' "totGST" and "isGST", while GSTRate sits between them with its constant as
                ' value.
                ht(TotGST) = "totGST"
                ht(GSTRate) = GSTRate
                ht(IsGST) = "isGST"
                ' "isTaxSellPrice" is lower-case although several rate columns nearby are not.
                ' Each line must be checked against ColumnNames rather than against its
                ' neighbours.
                ht(IsTaxSellPrice) = "isTaxSellPrice"
                ht(AdjShipping) = AdjShipping
                ' TotShipping maps to "totShipping", while AdjShipping on the line above keeps
                ' "AdjShipping". The adjustment and the total for the same item therefore differ
                ' in first-letter case.
                ht(TotShipping) = "totShipping"
                ht(IsRental) = "isRental"
                ht(IsPriceLevel) = "isPriceLevel"
                ' The rate and document columns from PriceLevelRate through InvNum keep the
                ' property spelling. PreWireRate has an upper-case W, unlike PrewireCost further
                ' down. Both are exact keys, so ToColumnName("PrewireRate") returns Nothing.
                ht(PriceLevelRate) = PriceLevelRate
                ht(PreWireRate) = PreWireRate
                ht(TrimRate) = TrimRate
                ht(FinishRate) = FinishRate
                ht(OpeningDocument) = OpeningDocument
                ht(ClosingDocument) = ClosingDocument
                ht(InvNum) = InvNum
                ' These three flags follow the lower-case rule, for example
                ' ToColumnName("IsShippingTax") gives "isShippingTax".
                ht(IsSystemsAdd) = "isSystemsAdd"
                ht(IsCostPriceLevel) = "isCostPriceLevel"
                ht(IsShippingTax) = "isShippingTax"
                ht(VisioDocument) = VisioDocument
                ht(JoCountry) = JoCountry
                ' The Phase cost entries run from 4 to 10, followed by Prewire, Trim, Finish and
                ' BidDesign. No Phase1 to Phase3 keys exist in this table, so
                ' ToColumnName("Phase1Cost") returns Nothing.
                ht(Phase4Cost) = Phase4Cost
                ht(Phase5Cost) = Phase5Cost
                ht(Phase6Cost) = Phase6Cost
                ht(Phase7Cost) = Phase7Cost
                ht(Phase8Cost) = Phase8Cost
                ht(Phase9Cost) = Phase9Cost
                ht(Phase10Cost) = Phase10Cost
                ht(PrewireCost) = PrewireCost
                ht(TrimCost) = TrimCost
                ht(FinishCost) = FinishCost
                ' BidDesignCost keeps its constant as value, so ToColumnName("BidDesignCost")
                ' returns "BidDesignCost". By contrast, ToColumnName("BidDesign") returns
                ' "bidDesign".
                ht(BidDesignCost) = BidDesignCost
                ' The Phase rate entries cover the same 4 to 10 range as the costs. The Prewire,
                ' Trim and Finish rates are listed earlier under PreWireRate, TrimRate and
                ' FinishRate.
                ht(Phase4Rate) = Phase4Rate
                ht(Phase5Rate) = Phase5Rate
                ht(Phase6Rate) = Phase6Rate
                ht(Phase7Rate) = Phase7Rate
                ht(Phase8Rate) = Phase8Rate
                ht(Phase9Rate) = Phase9Rate
                ht(Phase10Rate) = Phase10Rate
                ht(Location) = Location
                ht(JobNameLong) = JobNameLong
                ht(JobNoteId) = JobNoteId
                ' Qualified for the same reason as the TaxRate entry.
                ht(_Bid.PropertyNames.JobStatus) = _Bid.PropertyNames.JobStatus
                ht(CrmProjectId) = CrmProjectId
                ht(JobNameLock) = JobNameLock
                ' "isJobApproved" is lower-case even though the other Job entries around it keep
                ' their constants. JobApprovedDate on the next line returns "JobApprovedDate" with
                ' a capital J.
                ht(IsJobApproved) = "isJobApproved"
                ht(JobApprovedDate) = JobApprovedDate
                ht(JoContactPerson) = JoContactPerson
                ht(TargetBudget) = TargetBudget
                ' IsPoBid, and IsService three lines down, are flags stored capitalised. Unlike
                ' IsJobApproved above, they take the constant as value, so ToColumnName("IsPoBid")
                ' returns "IsPoBid".
                ht(IsPoBid) = IsPoBid
                ht(JoAddressInfoID) = JoAddressInfoID
                ht(JoAddressAdHoc) = JoAddressAdHoc
                ht(IsService) = IsService
                ht(JobFolder) = JobFolder
                ht(CoverPage) = CoverPage
                ht(Note) = Note
                ht(CampusId) = CampusId
                ht(UseAssetTracking) = UseAssetTracking
                ht(NotifyStatus) = NotifyStatus
                ht(JobFolderPrivate) = JobFolderPrivate
                ' IsSuppressLabor is capitalised like IsPoBid. Before choosing between a literal
                ' and the constant for a new flag, check its spelling in ColumnNames.
                ht(IsSuppressLabor) = IsSuppressLabor
                ' The fields from Probability through TaxRateDesc all keep the property spelling,
                ' so each returns its own name.
                ht(Probability) = Probability
                ht(NextFollowup) = NextFollowup
                ht(LastFollowup) = LastFollowup
                ht(ExpectedCloseDate) = ExpectedCloseDate
                ht(Stage) = Stage
                ht(ProjectManager) = ProjectManager
                ht(LastResult) = LastResult
                ht(NextAction) = NextAction
                ht(ShipTo) = ShipTo
                ht(TaxRateDesc) = TaxRateDesc
                ' This is a tot column placed among capitalised ones. Using the constant as value
                ' here would return "TotDiscountedPercentage", which does not match
                ' ColumnNames.TotDiscountedPercentage.
                ht(TotDiscountedPercentage) = "totDiscountedPercentage"
                ht(LaborDifficulty) = LaborDifficulty
                ' The per-phase flag literals differ from their keys only in the first letter, so
                ' ToColumnName("IsPhase7LDEnabled") gives "isPhase7LDEnabled". The phase numbers
                ' must line up between key and literal. A mismatch would send one property to
                ' another phase's column with no error.
                ht(IsPhase4LDEnabled) = "isPhase4LDEnabled"
                ht(IsPhase5LDEnabled) = "isPhase5LDEnabled"
                ht(IsPhase6LDEnabled) = "isPhase6LDEnabled"
                ht(IsPhase7LDEnabled) = "isPhase7LDEnabled"
                ht(IsPhase8LDEnabled) = "isPhase8LDEnabled"
                ht(IsPhase9LDEnabled) = "isPhase9LDEnabled"
                ht(IsPhase10LDEnabled) = "isPhase10LDEnabled"
                ht(IsPrewireLDEnabled) = "isPrewireLDEnabled"
                ht(IsTrimLDEnabled) = "isTrimLDEnabled"
                ht(IsFinishLDEnabled) = "isFinishLDEnabled"
                ' These two flags follow the same lower-case rule, so ToColumnName("IsSentToQB")
                ' returns "isSentToQB".
                ht(IsSendEmailToClient) = "isSendEmailToClient"
                ht(IsSentToQB) = "isSentToQB"
                ' SurtaxRate and SurtaxLimit keep their constants, as IsSurtaxOn does after them.
                ' The whole surtax group is therefore spelled the same in property and column
                ' form.
                ht(SurtaxRate) = SurtaxRate
                ht(SurtaxLimit) = SurtaxLimit
                ' This is the last mapped property. A new column needs an entry here, a constant
                ' in StringPropertyNames and a field in WhereClause. The three lists hold the same
                ' 147 names in the same order.
                ht(IsSurtaxOn) = IsSurtaxOn

            End If
            End SyncLock

            ' A name with no entry yields Nothing here, not an empty string and not an error,
            ' because the indexer returns Nothing and CStr passes it through. Code that builds SQL
            ' text from the result must check for Nothing before using it.
            Return CStr(ht(propertyName))

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Holds the names of the string-form accessors, each being the property name with an s_
    ''' prefix, for example "s_BidId" for BidId. It is declared directly in _Bid, not inside
    ''' PropertyNames, so callers reach it as _Bid.StringPropertyNames. Keep it in step with the
    ''' ToColumnName entries: one constant per mapped property.
    ''' </summary>
    Public Class StringPropertyNames

        ''' <summary>
        ''' These are Const values, so they are compiled into every assembly that uses them.
        ''' Changing a value here takes effect elsewhere only after those assemblies are rebuilt.
        ''' </summary>
        Public Const BidId As String = "s_BidId"
        ''' <summary>
        ''' Each value is the PropertyNames text with "s_" in front, never the column text.
        ''' ClientNum therefore gets "s_ClientNum", not "s_clientNum". Neither lookup table holds
        ''' these strings as keys, so ToColumnName("s_BidNumber") and ToPropertyName("s_BidNumber")
        ''' both return Nothing.
        ''' </summary>
        Public Const BidNumber As String = "s_BidNumber"
        Public Const BidName As String = "s_BidName"
        Public Const ClientNum As String = "s_ClientNum"
        Public Const AdjProgram As String = "s_AdjProgram"
        Public Const AdjCable As String = "s_AdjCable"
        Public Const AdjInstall As String = "s_AdjInstall"
        Public Const AdjDesign As String = "s_AdjDesign"
        Public Const SystemDiscount As String = "s_SystemDiscount"
        Public Const TaxRate As String = "s_TaxRate"
        Public Const Admin As String = "s_Admin"
        ''' <summary>
        ''' The tot values take a capital T after the prefix, as in "s_TotCable". They follow the
        ''' property, not the "totCable" column.
        ''' </summary>
        Public Const TotCable As String = "s_TotCable"
        Public Const TotProgram As String = "s_TotProgram"
        Public Const TotInstallation As String = "s_TotInstallation"
        Public Const TotEquipment As String = "s_TotEquipment"
        Public Const TotDiscounted As String = "s_TotDiscounted"
        Public Const TotSalesTax As String = "s_TotSalesTax"
        Public Const TotLaborTax As String = "s_TotLaborTax"
        Public Const TotGrand As String = "s_TotGrand"
        Public Const BidDesign As String = "s_BidDesign"
        Public Const Comment As String = "s_Comment"
        Public Const InstallHrs As String = "s_InstallHrs"
        Public Const InstallRate As String = "s_InstallRate"
        Public Const Salesman As String = "s_Salesman"
        Public Const SalesmanPhone As String = "s_SalesmanPhone"
        Public Const LaborTax As String = "s_LaborTax"
        Public Const JoName As String = "s_JoName"
        Public Const JoAddr As String = "s_JoAddr"
        Public Const JoCity As String = "s_JoCity"
        Public Const JoState As String = "s_JoState"
        Public Const JoZip As String = "s_JoZip"
        Public Const JoPhone As String = "s_JoPhone"
        Public Const JoFax As String = "s_JoFax"
        Public Const JoMobile As String = "s_JoMobile"
        Public Const JoCountryCodeId As String = "s_JoCountryCodeId"
        Public Const JoEmail As String = "s_JoEmail"
        Public Const ClientPortalUrl As String = "s_ClientPortalUrl"
        ''' <summary>
        ''' IsRecurring and the lower-case flags after it all take the same "s_Is" form. This list
        ''' does not carry the column case differences that ToColumnName keeps.
        ''' </summary>
        Public Const IsRecurring As String = "s_IsRecurring"
        Public Const IsCableTax As String = "s_IsCableTax"
        Public Const IsProgTax As String = "s_IsProgTax"
        Public Const IsMgmtTax As String = "s_IsMgmtTax"
        Public Const IsInstallTax As String = "s_IsInstallTax"
        Public Const IsDiscTax As String = "s_IsDiscTax"
        Public Const IsHideItem As String = "s_IsHideItem"
        Public Const IsCreated As String = "s_IsCreated"
        Public Const IsDelivered As String = "s_IsDelivered"
        Public Const IsSold As String = "s_IsSold"
        Public Const IsAbandoned As String = "s_IsAbandoned"
        Public Const IsLockChanges As String = "s_IsLockChanges"
        Public Const IsSentToPortal As String = "s_IsSentToPortal"
        Public Const PaymentPlanStatusOn As String = "s_PaymentPlanStatusOn"
        Public Const CreatedDate As String = "s_CreatedDate"
        Public Const DeliveredDate As String = "s_DeliveredDate"
        Public Const SoldDate As String = "s_SoldDate"
        Public Const AbandonedDate As String = "s_AbandonedDate"
        Public Const PONum As String = "s_PONum"
        Public Const DirectionsToJobSite As String = "s_DirectionsToJobSite"
        Public Const Completed As String = "s_Completed"
        Public Const LastEditDate As String = "s_LastEditDate"
        Public Const SerialNumber As String = "s_SerialNumber"
        Public Const TotGST As String = "s_TotGST"
        Public Const GSTRate As String = "s_GSTRate"
        Public Const IsGST As String = "s_IsGST"
        Public Const IsTaxSellPrice As String = "s_IsTaxSellPrice"
        Public Const AdjShipping As String = "s_AdjShipping"
        Public Const TotShipping As String = "s_TotShipping"
        Public Const IsRental As String = "s_IsRental"
        Public Const IsPriceLevel As String = "s_IsPriceLevel"
        Public Const PriceLevelRate As String = "s_PriceLevelRate"
        ''' <summary>
        ''' "s_PreWireRate" keeps the upper-case W of its property, while "s_PrewireCost" below does
        ''' not. These strings are matched exactly, so the capitalisation must be copied as it
        ''' stands.
        ''' </summary>
        Public Const PreWireRate As String = "s_PreWireRate"
        Public Const TrimRate As String = "s_TrimRate"
        Public Const FinishRate As String = "s_FinishRate"
        Public Const OpeningDocument As String = "s_OpeningDocument"
        Public Const ClosingDocument As String = "s_ClosingDocument"
        Public Const InvNum As String = "s_InvNum"
        Public Const IsSystemsAdd As String = "s_IsSystemsAdd"
        Public Const IsCostPriceLevel As String = "s_IsCostPriceLevel"
        Public Const IsShippingTax As String = "s_IsShippingTax"
        Public Const VisioDocument As String = "s_VisioDocument"
        Public Const JoCountry As String = "s_JoCountry"
        ''' <summary>
        ''' The phase values mirror the property names from Phase4 to Phase10. No string constant
        ''' exists for a phase below 4.
        ''' </summary>
        Public Const Phase4Cost As String = "s_Phase4Cost"
        Public Const Phase5Cost As String = "s_Phase5Cost"
        Public Const Phase6Cost As String = "s_Phase6Cost"
        Public Const Phase7Cost As String = "s_Phase7Cost"
        Public Const Phase8Cost As String = "s_Phase8Cost"
        Public Const Phase9Cost As String = "s_Phase9Cost"
        Public Const Phase10Cost As String = "s_Phase10Cost"
        Public Const PrewireCost As String = "s_PrewireCost"
        Public Const TrimCost As String = "s_TrimCost"
        Public Const FinishCost As String = "s_FinishCost"
        Public Const BidDesignCost As String = "s_BidDesignCost"
        Public Const Phase4Rate As String = "s_Phase4Rate"
        Public Const Phase5Rate As String = "s_Phase5Rate"
        Public Const Phase6Rate As String = "s_Phase6Rate"
        Public Const Phase7Rate As String = "s_Phase7Rate"
        Public Const Phase8Rate As String = "s_Phase8Rate"
        Public Const Phase9Rate As String = "s_Phase9Rate"
        Public Const Phase10Rate As String = "s_Phase10Rate"
        Public Const Location As String = "s_Location"
        Public Const JobNameLong As String = "s_JobNameLong"
        Public Const JobNoteId As String = "s_JobNoteId"
        Public Const JobStatus As String = "s_JobStatus"
        Public Const CrmProjectId As String = "s_CrmProjectId"
        Public Const JobNameLock As String = "s_JobNameLock"
        ''' <summary>
        ''' "s_IsJobApproved" is capitalised even though its column is "isJobApproved".
        ''' </summary>
        Public Const IsJobApproved As String = "s_IsJobApproved"
        Public Const JobApprovedDate As String = "s_JobApprovedDate"
        Public Const JoContactPerson As String = "s_JoContactPerson"
        Public Const TargetBudget As String = "s_TargetBudget"
        Public Const IsPoBid As String = "s_IsPoBid"
        Public Const JoAddressInfoID As String = "s_JoAddressInfoID"
        Public Const JoAddressAdHoc As String = "s_JoAddressAdHoc"
        Public Const IsService As String = "s_IsService"
        Public Const JobFolder As String = "s_JobFolder"
        Public Const CoverPage As String = "s_CoverPage"
        Public Const Note As String = "s_Note"
        Public Const CampusId As String = "s_CampusId"
        Public Const UseAssetTracking As String = "s_UseAssetTracking"
        Public Const NotifyStatus As String = "s_NotifyStatus"
        Public Const JobFolderPrivate As String = "s_JobFolderPrivate"
        Public Const IsSuppressLabor As String = "s_IsSuppressLabor"
        Public Const Probability As String = "s_Probability"
        Public Const NextFollowup As String = "s_NextFollowup"
        Public Const LastFollowup As String = "s_LastFollowup"
        Public Const ExpectedCloseDate As String = "s_ExpectedCloseDate"
        Public Const Stage As String = "s_Stage"
        Public Const ProjectManager As String = "s_ProjectManager"
        Public Const LastResult As String = "s_LastResult"
        Public Const NextAction As String = "s_NextAction"
        Public Const ShipTo As String = "s_ShipTo"
        Public Const TaxRateDesc As String = "s_TaxRateDesc"
        ''' <summary>
        ''' This name is built from the property, giving "s_TotDiscountedPercentage" and not the
        ''' lower-case column form.
        ''' </summary>
        Public Const TotDiscountedPercentage As String = "s_TotDiscountedPercentage"
        Public Const LaborDifficulty As String = "s_LaborDifficulty"
        Public Const IsPhase4LDEnabled As String = "s_IsPhase4LDEnabled"
        Public Const IsPhase5LDEnabled As String = "s_IsPhase5LDEnabled"
        Public Const IsPhase6LDEnabled As String = "s_IsPhase6LDEnabled"
        Public Const IsPhase7LDEnabled As String = "s_IsPhase7LDEnabled"
        Public Const IsPhase8LDEnabled As String = "s_IsPhase8LDEnabled"
        Public Const IsPhase9LDEnabled As String = "s_IsPhase9LDEnabled"
        Public Const IsPhase10LDEnabled As String = "s_IsPhase10LDEnabled"
        Public Const IsPrewireLDEnabled As String = "s_IsPrewireLDEnabled"
        Public Const IsTrimLDEnabled As String = "s_IsTrimLDEnabled"
        Public Const IsFinishLDEnabled As String = "s_IsFinishLDEnabled"
        Public Const IsSendEmailToClient As String = "s_IsSendEmailToClient"
        Public Const IsSentToQB As String = "s_IsSentToQB"
        Public Const SurtaxRate As String = "s_SurtaxRate"
        Public Const SurtaxLimit As String = "s_SurtaxLimit"
        ''' <summary>
        ''' This is the last constant and pairs with IsSurtaxOn as the last ToColumnName entry.
        ''' Keeping the lists in the same order means a new entry follows this one in each.
        ''' </summary>
        Public Const IsSurtaxOn As String = "s_IsSurtaxOn"
    End Class
#End Region
#Region "WhereClause"
    Partial Public Class WhereClause

        ''' <summary>
        ''' Holds one filter field per column, in the same order as ToColumnName and
        ''' StringPropertyNames. Each field defaults to Nothing, so code that reads a field must
        ''' handle a filter that was never set.
        ''' </summary>
        Private _BidId_W As WhereParameter
        ''' <summary>
        ''' Field names come from the property spelling with a leading underscore and a "_W" suffix.
        ''' The lower-case column clientNum therefore has the field _ClientNum_W.
        ''' </summary>
        Private _BidNumber_W As WhereParameter
        Private _BidName_W As WhereParameter
        Private _ClientNum_W As WhereParameter
        Private _AdjProgram_W As WhereParameter
        Private _AdjCable_W As WhereParameter
        Private _AdjInstall_W As WhereParameter
        Private _AdjDesign_W As WhereParameter
        Private _SystemDiscount_W As WhereParameter
        Private _TaxRate_W As WhereParameter
        Private _Admin_W As WhereParameter
        ''' <summary>
        ''' The tot fields are named from the property, so column "totCable" has _TotCable_W, and
        ''' the same holds through _TotGrand_W.
        ''' </summary>
        Private _TotCable_W As WhereParameter
        Private _TotProgram_W As WhereParameter
        Private _TotInstallation_W As WhereParameter
        Private _TotEquipment_W As WhereParameter
        Private _TotDiscounted_W As WhereParameter
        Private _TotSalesTax_W As WhereParameter
        Private _TotLaborTax_W As WhereParameter
        Private _TotGrand_W As WhereParameter
        Private _BidDesign_W As WhereParameter
        Private _Comment_W As WhereParameter
        Private _InstallHrs_W As WhereParameter
        Private _InstallRate_W As WhereParameter
        Private _Salesman_W As WhereParameter
        Private _SalesmanPhone_W As WhereParameter
        Private _LaborTax_W As WhereParameter
        Private _JoName_W As WhereParameter
        Private _JoAddr_W As WhereParameter
        Private _JoCity_W As WhereParameter
        Private _JoState_W As WhereParameter
        Private _JoZip_W As WhereParameter
        Private _JoPhone_W As WhereParameter
        Private _JoFax_W As WhereParameter
        Private _JoMobile_W As WhereParameter
        Private _JoCountryCodeId_W As WhereParameter
        Private _JoEmail_W As WhereParameter
        Private _ClientPortalUrl_W As WhereParameter
        Private _IsRecurring_W As WhereParameter
        ''' <summary>
        ''' The flag fields use "_Is" whatever the column case. Column "isCableTax" has
        ''' _IsCableTax_W, and column "IsRecurring" above has _IsRecurring_W.
        ''' </summary>
        Private _IsCableTax_W As WhereParameter
        Private _IsProgTax_W As WhereParameter
        Private _IsMgmtTax_W As WhereParameter
        Private _IsInstallTax_W As WhereParameter
        Private _IsDiscTax_W As WhereParameter
        Private _IsHideItem_W As WhereParameter
        Private _IsCreated_W As WhereParameter
        Private _IsDelivered_W As WhereParameter
        Private _IsSold_W As WhereParameter
        Private _IsAbandoned_W As WhereParameter
        Private _IsLockChanges_W As WhereParameter
        Private _IsSentToPortal_W As WhereParameter
        Private _PaymentPlanStatusOn_W As WhereParameter
        Private _CreatedDate_W As WhereParameter
        Private _DeliveredDate_W As WhereParameter
        Private _SoldDate_W As WhereParameter
        Private _AbandonedDate_W As WhereParameter
        Private _PONum_W As WhereParameter
        Private _DirectionsToJobSite_W As WhereParameter
        Private _Completed_W As WhereParameter
        Private _LastEditDate_W As WhereParameter
        Private _SerialNumber_W As WhereParameter
        Private _TotGST_W As WhereParameter
        Private _GSTRate_W As WhereParameter
        Private _IsGST_W As WhereParameter
        Private _IsTaxSellPrice_W As WhereParameter
        Private _AdjShipping_W As WhereParameter
        Private _TotShipping_W As WhereParameter
        Private _IsRental_W As WhereParameter
        Private _IsPriceLevel_W As WhereParameter
        Private _PriceLevelRate_W As WhereParameter
        ''' <summary>
        ''' _PreWireRate_W keeps the capital W, while _PrewireCost_W below keeps the lower-case w,
        ''' matching their PropertyNames constants.
        ''' </summary>
        Private _PreWireRate_W As WhereParameter
        Private _TrimRate_W As WhereParameter
        Private _FinishRate_W As WhereParameter
        Private _OpeningDocument_W As WhereParameter
        Private _ClosingDocument_W As WhereParameter
        Private _InvNum_W As WhereParameter
        Private _IsSystemsAdd_W As WhereParameter
        Private _IsCostPriceLevel_W As WhereParameter
        Private _IsShippingTax_W As WhereParameter
        Private _VisioDocument_W As WhereParameter
        Private _JoCountry_W As WhereParameter
        ''' <summary>
        ''' The phase cost fields run from 4 to 10, the same range as in ToColumnName and
        ''' StringPropertyNames.
        ''' </summary>
        Private _Phase4Cost_W As WhereParameter
        Private _Phase5Cost_W As WhereParameter
        Private _Phase6Cost_W As WhereParameter
        Private _Phase7Cost_W As WhereParameter
        Private _Phase8Cost_W As WhereParameter
        Private _Phase9Cost_W As WhereParameter
        Private _Phase10Cost_W As WhereParameter
        Private _PrewireCost_W As WhereParameter
        Private _TrimCost_W As WhereParameter
        Private _FinishCost_W As WhereParameter
        Private _BidDesignCost_W As WhereParameter
        Private _Phase4Rate_W As WhereParameter
        Private _Phase5Rate_W As WhereParameter
        Private _Phase6Rate_W As WhereParameter
        Private _Phase7Rate_W As WhereParameter
        Private _Phase8Rate_W As WhereParameter
        Private _Phase9Rate_W As WhereParameter
        Private _Phase10Rate_W As WhereParameter
        Private _Location_W As WhereParameter
        Private _JobNameLong_W As WhereParameter
        Private _JobNoteId_W As WhereParameter
        Private _JobStatus_W As WhereParameter
        Private _CrmProjectId_W As WhereParameter
        Private _JobNameLock_W As WhereParameter
        ''' <summary>
        ''' _IsJobApproved_W is capitalised like its property, although its column is
        ''' "isJobApproved".
        ''' </summary>
        Private _IsJobApproved_W As WhereParameter
        Private _JobApprovedDate_W As WhereParameter
        Private _JoContactPerson_W As WhereParameter
        Private _TargetBudget_W As WhereParameter
        Private _IsPoBid_W As WhereParameter
        Private _JoAddressInfoID_W As WhereParameter
        Private _JoAddressAdHoc_W As WhereParameter
        Private _IsService_W As WhereParameter
        Private _JobFolder_W As WhereParameter
        Private _CoverPage_W As WhereParameter
        Private _Note_W As WhereParameter
        Private _CampusId_W As WhereParameter
        Private _UseAssetTracking_W As WhereParameter
        Private _NotifyStatus_W As WhereParameter
        Private _JobFolderPrivate_W As WhereParameter
        Private _IsSuppressLabor_W As WhereParameter
        Private _Probability_W As WhereParameter
        Private _NextFollowup_W As WhereParameter
        Private _LastFollowup_W As WhereParameter
        Private _ExpectedCloseDate_W As WhereParameter
        Private _Stage_W As WhereParameter
        Private _ProjectManager_W As WhereParameter
        Private _LastResult_W As WhereParameter
        Private _NextAction_W As WhereParameter
        Private _ShipTo_W As WhereParameter
        Private _TaxRateDesc_W As WhereParameter
        Private _TotDiscountedPercentage_W As WhereParameter
        Private _LaborDifficulty_W As WhereParameter
        Private _IsPhase4LDEnabled_W As WhereParameter
        Private _IsPhase5LDEnabled_W As WhereParameter
        Private _IsPhase6LDEnabled_W As WhereParameter
        Private _IsPhase7LDEnabled_W As WhereParameter
        Private _IsPhase8LDEnabled_W As WhereParameter
        Private _IsPhase9LDEnabled_W As WhereParameter
        Private _IsPhase10LDEnabled_W As WhereParameter
        Private _IsPrewireLDEnabled_W As WhereParameter
        Private _IsTrimLDEnabled_W As WhereParameter
        Private _IsFinishLDEnabled_W As WhereParameter
        Private _IsSendEmailToClient_W As WhereParameter
        Private _IsSentToQB_W As WhereParameter
        Private _SurtaxRate_W As WhereParameter
        Private _SurtaxLimit_W As WhereParameter
        ''' <summary>
        ''' This is the last per-column field and pairs with IsSurtaxOn at the end of ToColumnName
        ''' and StringPropertyNames. A field for a new column belongs after it to keep the three
        ''' lists aligned.
        ''' </summary>
        Private _IsSurtaxOn_W As WhereParameter

        ''' <summary>
        ''' Both fields default to Nothing like the per-column filters above.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter

    End Class
#End Region




End Class
End Namespace
