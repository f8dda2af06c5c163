' Maps between the data-source column names that the _Bid entity uses and the entity's own
' property names, within the dOOdads SqlClientEntity base. ColumnNames holds the column spellings
' as string constants, and PropertyNames holds the matching property spellings. For some members
' the two spellings differ only in the case of the first letter, such as clientNum versus
' ClientNum or isSold versus IsSold. ColumnNames.ToPropertyName converts a column name to its
' property name through a shared Hashtable. The first call builds that table under a lock, and
' later calls only read it, so callers need no set-up call before the first lookup.
Imports System
Imports System.Data.SqlClient
Imports System.Collections

Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

		''' <summary>
		''' Column spellings, one constant per column. The strings here are the keys that
		''' ToPropertyName accepts. Some of these strings start with a lowercase letter, so they are
		''' not interchangeable with the PropertyNames strings even where the constant names are
		''' identical.
		''' </summary>
		Public Class ColumnNames
		
			''' <summary>
			''' Most constants hold a string equal to their own name, so their column and property
			''' spellings agree. The ones that differ in case are noted where each group first
			''' appears.
			''' </summary>
			Public Const BidId As String = "BidId"
			Public Const BidNumber As String = "BidNumber"
			Public Const BidName As String = "BidName"
			''' <summary>
			''' The column starts with a lowercase letter (clientNum) while the property is
			''' ClientNum, so ToPropertyName maps this one through PropertyNames instead of
			''' returning the same text.
			''' </summary>
			Public Const ClientNum As String = "clientNum"
			Public Const AdjProgram As String = "AdjProgram"
			Public Const AdjCable As String = "AdjCable"
			Public Const AdjInstall As String = "AdjInstall"
			Public Const AdjDesign As String = "AdjDesign"
			Public Const SystemDiscount As String = "SystemDiscount"
			Public Const TaxRate As String = "TaxRate"
			Public Const Admin As String = "Admin"
			''' <summary>
			''' The tot group, from totCable through totGrand, is spelled with a lowercase t. The
			''' property names capitalize it. The same holds for bidDesign just below.
			''' </summary>
			Public Const TotCable As String = "totCable"
			Public Const TotProgram As String = "totProgram"
			Public Const TotInstallation As String = "totInstallation"
			Public Const TotEquipment As String = "totEquipment"
			Public Const TotDiscounted As String = "totDiscounted"
			Public Const TotSalesTax As String = "totSalesTax"
			Public Const TotLaborTax As String = "totLaborTax"
			Public Const TotGrand As String = "totGrand"
			Public Const BidDesign As String = "bidDesign"
			Public Const Comment As String = "Comment"
			Public Const InstallHrs As String = "InstallHrs"
			Public Const InstallRate As String = "InstallRate"
			Public Const Salesman As String = "Salesman"
			Public Const SalesmanPhone As String = "SalesmanPhone"
			Public Const LaborTax As String = "LaborTax"
			Public Const JoName As String = "JoName"
			Public Const JoAddr As String = "JoAddr"
			Public Const JoCity As String = "JoCity"
			Public Const JoState As String = "JoState"
			Public Const JoZip As String = "JoZip"
			Public Const JoPhone As String = "JoPhone"
			Public Const JoFax As String = "JoFax"
			Public Const JoMobile As String = "JoMobile"
			Public Const JoCountryCodeId As String = "JoCountryCodeId"
			Public Const JoEmail As String = "JoEmail"
			Public Const ClientPortalUrl As String = "ClientPortalUrl"
			Public Const IsRecurring As String = "IsRecurring"
			''' <summary>
			''' This run of flags, from isCableTax to isSentToPortal, uses a lowercase is in the
			''' column name. Each is paired with an Is-prefixed property name.
			''' </summary>
			Public Const IsCableTax As String = "isCableTax"
			Public Const IsProgTax As String = "isProgTax"
			Public Const IsMgmtTax As String = "isMgmtTax"
			Public Const IsInstallTax As String = "isInstallTax"
			Public Const IsDiscTax As String = "isDiscTax"
			Public Const IsHideItem As String = "isHideItem"
			Public Const IsCreated As String = "isCreated"
			Public Const IsDelivered As String = "isDelivered"
			Public Const IsSold As String = "isSold"
			Public Const IsAbandoned As String = "isAbandoned"
			Public Const IsLockChanges As String = "isLockChanges"
			Public Const IsSentToPortal As String = "isSentToPortal"
			Public Const PaymentPlanStatusOn As String = "PaymentPlanStatusOn"
			Public Const CreatedDate As String = "CreatedDate"
			Public Const DeliveredDate As String = "DeliveredDate"
			Public Const SoldDate As String = "SoldDate"
			Public Const AbandonedDate As String = "AbandonedDate"
			Public Const PONum As String = "PONum"
			Public Const DirectionsToJobSite As String = "DirectionsToJobSite"
			Public Const Completed As String = "Completed"
			Public Const LastEditDate As String = "LastEditDate"
			Public Const SerialNumber As String = "SerialNumber"
			''' <summary>
			''' totGST, isGST, isTaxSellPrice, totShipping, isRental and isPriceLevel follow the
			''' lowercase pattern. GSTRate, AdjShipping and PriceLevelRate, placed among them,
			''' already match their property names.
			''' </summary>
			Public Const TotGST As String = "totGST"
			Public Const GSTRate As String = "GSTRate"
			Public Const IsGST As String = "isGST"
			Public Const IsTaxSellPrice As String = "isTaxSellPrice"
			Public Const AdjShipping As String = "AdjShipping"
			Public Const TotShipping As String = "totShipping"
			Public Const IsRental As String = "isRental"
			Public Const IsPriceLevel As String = "isPriceLevel"
			Public Const PriceLevelRate As String = "PriceLevelRate"
			Public Const PreWireRate As String = "PreWireRate"
			Public Const TrimRate As String = "TrimRate"
			Public Const FinishRate As String = "FinishRate"
			Public Const OpeningDocument As String = "OpeningDocument"
			Public Const ClosingDocument As String = "ClosingDocument"
			Public Const InvNum As String = "InvNum"
			Public Const IsSystemsAdd As String = "isSystemsAdd"
			Public Const IsCostPriceLevel As String = "isCostPriceLevel"
			Public Const IsShippingTax As String = "isShippingTax"
			Public Const VisioDocument As String = "VisioDocument"
			Public Const JoCountry As String = "JoCountry"
			Public Const Phase4Cost As String = "Phase4Cost"
			Public Const Phase5Cost As String = "Phase5Cost"
			Public Const Phase6Cost As String = "Phase6Cost"
			Public Const Phase7Cost As String = "Phase7Cost"
			Public Const Phase8Cost As String = "Phase8Cost"
			Public Const Phase9Cost As String = "Phase9Cost"
			Public Const Phase10Cost As String = "Phase10Cost"
			Public Const PrewireCost As String = "PrewireCost"
			Public Const TrimCost As String = "TrimCost"
			Public Const FinishCost As String = "FinishCost"
			Public Const BidDesignCost As String = "BidDesignCost"
			''' <summary>
			''' The phase rate columns, like the phase cost columns above them, match their property
			''' names exactly. This continues down to Location and the job columns after it.
			''' </summary>
			Public Const Phase4Rate As String = "Phase4Rate"
			Public Const Phase5Rate As String = "Phase5Rate"
			Public Const Phase6Rate As String = "Phase6Rate"
			Public Const Phase7Rate As String = "Phase7Rate"
			Public Const Phase8Rate As String = "Phase8Rate"
			Public Const Phase9Rate As String = "Phase9Rate"
			Public Const Phase10Rate As String = "Phase10Rate"
			Public Const Location As String = "Location"
			Public Const JobNameLong As String = "JobNameLong"
			Public Const JobNoteId As String = "JobNoteId"
			Public Const JobStatus As String = "JobStatus"
			Public Const CrmProjectId As String = "CrmProjectId"
			Public Const JobNameLock As String = "JobNameLock"
			Public Const IsJobApproved As String = "isJobApproved"
			Public Const JobApprovedDate As String = "JobApprovedDate"
			Public Const JoContactPerson As String = "JoContactPerson"
			Public Const TargetBudget As String = "TargetBudget"
			Public Const IsPoBid As String = "IsPoBid"
			Public Const JoAddressInfoID As String = "JoAddressInfoID"
			Public Const JoAddressAdHoc As String = "JoAddressAdHoc"
			Public Const IsService As String = "IsService"
			Public Const JobFolder As String = "JobFolder"
			Public Const CoverPage As String = "CoverPage"
			Public Const Note As String = "Note"
			Public Const CampusId As String = "CampusId"
			Public Const UseAssetTracking As String = "UseAssetTracking"
			Public Const NotifyStatus As String = "NotifyStatus"
			Public Const JobFolderPrivate As String = "JobFolderPrivate"
			Public Const IsSuppressLabor As String = "IsSuppressLabor"
			Public Const Probability As String = "Probability"
			Public Const NextFollowup As String = "NextFollowup"
			Public Const LastFollowup As String = "LastFollowup"
			Public Const ExpectedCloseDate As String = "ExpectedCloseDate"
			Public Const Stage As String = "Stage"
			Public Const ProjectManager As String = "ProjectManager"
			Public Const LastResult As String = "LastResult"
			Public Const NextAction As String = "NextAction"
			Public Const ShipTo As String = "ShipTo"
			Public Const TaxRateDesc As String = "TaxRateDesc"
			''' <summary>
			''' totDiscountedPercentage and the flags below it are further lowercase columns that
			''' need the PropertyNames spelling. These run from isPhase4LDEnabled through
			''' isFinishLDEnabled, then isSendEmailToClient and isSentToQB.
			''' </summary>
			Public Const TotDiscountedPercentage As String = "totDiscountedPercentage"
			Public Const LaborDifficulty As String = "LaborDifficulty"
			Public Const IsPhase4LDEnabled As String = "isPhase4LDEnabled"
			Public Const IsPhase5LDEnabled As String = "isPhase5LDEnabled"
			Public Const IsPhase6LDEnabled As String = "isPhase6LDEnabled"
			Public Const IsPhase7LDEnabled As String = "isPhase7LDEnabled"
			Public Const IsPhase8LDEnabled As String = "isPhase8LDEnabled"
			Public Const IsPhase9LDEnabled As String = "isPhase9LDEnabled"
			Public Const IsPhase10LDEnabled As String = "isPhase10LDEnabled"
			Public Const IsPrewireLDEnabled As String = "isPrewireLDEnabled"
			Public Const IsTrimLDEnabled As String = "isTrimLDEnabled"
			Public Const IsFinishLDEnabled As String = "isFinishLDEnabled"
			Public Const IsSendEmailToClient As String = "isSendEmailToClient"
			Public Const IsSentToQB As String = "isSentToQB"
			''' <summary>
			''' The three surtax columns close the list and match their property names, IsSurtaxOn
			''' included.
			''' </summary>
			Public Const SurtaxRate As String = "SurtaxRate"
			Public Const SurtaxLimit As String = "SurtaxLimit"
			Public Const IsSurtaxOn As String = "IsSurtaxOn"

			''' <summary>
			''' Shared lookup from column name to property name. It stays Nothing until the first
			''' ToPropertyName call fills it, and all instances and threads then share this one
			''' table.
			''' </summary>
			Shared Private ht As Hashtable = Nothing
			''' <summary>
			''' Returns the property name for a column name by looking it up in ht. The match is
			''' case sensitive, because Hashtable compares String keys with String.Equals.
			''' ToPropertyName("clientNum") returns "ClientNum", but ToPropertyName("ClientNum")
			''' finds no key and returns Nothing, as does any name not listed above. Passing Nothing
			''' makes the Hashtable indexer throw ArgumentNullException.
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String

				' The lock covers both the Nothing test and the filling. When two threads make the
				' first call together, only one builds the table; the other waits, then finds ht
				' already set and skips the build. Every call takes this lock, even after the
				' table exists.
				SyncLock GetType(ColumnNames)
				' Only the first call arrives here with ht empty. Nothing in ColumnNames resets
				' ht, so the table is built at most once per application domain.
				If ht Is Nothing Then

					' ht receives the new, empty table before any entries are added. No caller
					' sees it half filled, because each caller reaches the lookup below only after
					' passing through this locked block.
					ht = new Hashtable
					' The entries follow the constant list above in the same order. The
					' unqualified name on the left is the ColumnNames constant, which is the
					' column spelling. Where the column and property strings are equal, the value
					' is taken from ColumnNames, as here, which yields the same text as the
					' PropertyNames constant.
					ht(BidId) = _Bid.ColumnNames.BidId
					ht(BidNumber) = _Bid.ColumnNames.BidNumber
					ht(BidName) = _Bid.ColumnNames.BidName
					' The case differs here, so the value comes from PropertyNames: the key
					' clientNum maps to the value ClientNum.
					ht(ClientNum) = _Bid.PropertyNames.ClientNum
					ht(AdjProgram) = _Bid.ColumnNames.AdjProgram
					ht(AdjCable) = _Bid.ColumnNames.AdjCable
					ht(AdjInstall) = _Bid.ColumnNames.AdjInstall
					ht(AdjDesign) = _Bid.ColumnNames.AdjDesign
					ht(SystemDiscount) = _Bid.ColumnNames.SystemDiscount
					ht(TaxRate) = _Bid.ColumnNames.TaxRate
					ht(Admin) = _Bid.ColumnNames.Admin
					' Lowercase tot columns map to capitalized properties, such as totCable to
					' TotCable. This runs on through totGrand, and then bidDesign maps to
					' BidDesign.
					ht(TotCable) = _Bid.PropertyNames.TotCable
					ht(TotProgram) = _Bid.PropertyNames.TotProgram
					ht(TotInstallation) = _Bid.PropertyNames.TotInstallation
					ht(TotEquipment) = _Bid.PropertyNames.TotEquipment
					ht(TotDiscounted) = _Bid.PropertyNames.TotDiscounted
					ht(TotSalesTax) = _Bid.PropertyNames.TotSalesTax
					ht(TotLaborTax) = _Bid.PropertyNames.TotLaborTax
					ht(TotGrand) = _Bid.PropertyNames.TotGrand
					ht(BidDesign) = _Bid.PropertyNames.BidDesign
					ht(Comment) = _Bid.ColumnNames.Comment
					ht(InstallHrs) = _Bid.ColumnNames.InstallHrs
					ht(InstallRate) = _Bid.ColumnNames.InstallRate
					ht(Salesman) = _Bid.ColumnNames.Salesman
					ht(SalesmanPhone) = _Bid.ColumnNames.SalesmanPhone
					ht(LaborTax) = _Bid.ColumnNames.LaborTax
					ht(JoName) = _Bid.ColumnNames.JoName
					ht(JoAddr) = _Bid.ColumnNames.JoAddr
					ht(JoCity) = _Bid.ColumnNames.JoCity
					ht(JoState) = _Bid.ColumnNames.JoState
					ht(JoZip) = _Bid.ColumnNames.JoZip
					ht(JoPhone) = _Bid.ColumnNames.JoPhone
					ht(JoFax) = _Bid.ColumnNames.JoFax
					ht(JoMobile) = _Bid.ColumnNames.JoMobile
					ht(JoCountryCodeId) = _Bid.ColumnNames.JoCountryCodeId
					ht(JoEmail) = _Bid.ColumnNames.JoEmail
					ht(ClientPortalUrl) = _Bid.ColumnNames.ClientPortalUrl
					' IsRecurring maps to itself. The lines after it switch to PropertyNames
					' values because those columns start with a lowercase is.
					ht(IsRecurring) = _Bid.ColumnNames.IsRecurring
					' isCableTax becomes IsCableTax, and the same one-letter case change applies
					' down to isSentToPortal.
					ht(IsCableTax) = _Bid.PropertyNames.IsCableTax
					ht(IsProgTax) = _Bid.PropertyNames.IsProgTax
					ht(IsMgmtTax) = _Bid.PropertyNames.IsMgmtTax
					ht(IsInstallTax) = _Bid.PropertyNames.IsInstallTax
					ht(IsDiscTax) = _Bid.PropertyNames.IsDiscTax
					ht(IsHideItem) = _Bid.PropertyNames.IsHideItem
					ht(IsCreated) = _Bid.PropertyNames.IsCreated
					ht(IsDelivered) = _Bid.PropertyNames.IsDelivered
					ht(IsSold) = _Bid.PropertyNames.IsSold
					ht(IsAbandoned) = _Bid.PropertyNames.IsAbandoned
					ht(IsLockChanges) = _Bid.PropertyNames.IsLockChanges
					ht(IsSentToPortal) = _Bid.PropertyNames.IsSentToPortal
					ht(PaymentPlanStatusOn) = _Bid.ColumnNames.PaymentPlanStatusOn
					ht(CreatedDate) = _Bid.ColumnNames.CreatedDate
					ht(DeliveredDate) = _Bid.ColumnNames.DeliveredDate
					ht(SoldDate) = _Bid.ColumnNames.SoldDate
					ht(AbandonedDate) = _Bid.ColumnNames.AbandonedDate
					ht(PONum) = _Bid.ColumnNames.PONum
					ht(DirectionsToJobSite) = _Bid.ColumnNames.DirectionsToJobSite
					ht(Completed) = _Bid.ColumnNames.Completed
					ht(LastEditDate) = _Bid.ColumnNames.LastEditDate
					ht(SerialNumber) = _Bid.ColumnNames.SerialNumber
					' Mixed run: totGST, isGST, isTaxSellPrice, totShipping, isRental and
					' isPriceLevel take PropertyNames values. GSTRate, AdjShipping and
					' PriceLevelRate map to identical strings.
					ht(TotGST) = _Bid.PropertyNames.TotGST
					ht(GSTRate) = _Bid.ColumnNames.GSTRate
					ht(IsGST) = _Bid.PropertyNames.IsGST
					ht(IsTaxSellPrice) = _Bid.PropertyNames.IsTaxSellPrice
					ht(AdjShipping) = _Bid.ColumnNames.AdjShipping
					ht(TotShipping) = _Bid.PropertyNames.TotShipping
					ht(IsRental) = _Bid.PropertyNames.IsRental
					ht(IsPriceLevel) = _Bid.PropertyNames.IsPriceLevel
					ht(PriceLevelRate) = _Bid.ColumnNames.PriceLevelRate
					ht(PreWireRate) = _Bid.ColumnNames.PreWireRate
					ht(TrimRate) = _Bid.ColumnNames.TrimRate
					ht(FinishRate) = _Bid.ColumnNames.FinishRate
					ht(OpeningDocument) = _Bid.ColumnNames.OpeningDocument
					ht(ClosingDocument) = _Bid.ColumnNames.ClosingDocument
					ht(InvNum) = _Bid.ColumnNames.InvNum
					' isSystemsAdd, isCostPriceLevel and isShippingTax need case changes. The
					' document, country, phase cost and phase rate columns after them map to
					' themselves.
					ht(IsSystemsAdd) = _Bid.PropertyNames.IsSystemsAdd
					ht(IsCostPriceLevel) = _Bid.PropertyNames.IsCostPriceLevel
					ht(IsShippingTax) = _Bid.PropertyNames.IsShippingTax
					ht(VisioDocument) = _Bid.ColumnNames.VisioDocument
					ht(JoCountry) = _Bid.ColumnNames.JoCountry
					ht(Phase4Cost) = _Bid.ColumnNames.Phase4Cost
					ht(Phase5Cost) = _Bid.ColumnNames.Phase5Cost
					ht(Phase6Cost) = _Bid.ColumnNames.Phase6Cost
					ht(Phase7Cost) = _Bid.ColumnNames.Phase7Cost
					ht(Phase8Cost) = _Bid.ColumnNames.Phase8Cost
					ht(Phase9Cost) = _Bid.ColumnNames.Phase9Cost
					ht(Phase10Cost) = _Bid.ColumnNames.Phase10Cost
					ht(PrewireCost) = _Bid.ColumnNames.PrewireCost
					ht(TrimCost) = _Bid.ColumnNames.TrimCost
					ht(FinishCost) = _Bid.ColumnNames.FinishCost
					ht(BidDesignCost) = _Bid.ColumnNames.BidDesignCost
					ht(Phase4Rate) = _Bid.ColumnNames.Phase4Rate
					ht(Phase5Rate) = _Bid.ColumnNames.Phase5Rate
					ht(Phase6Rate) = _Bid.ColumnNames.Phase6Rate
					ht(Phase7Rate) = _Bid.ColumnNames.Phase7Rate
					ht(Phase8Rate) = _Bid.ColumnNames.Phase8Rate
					ht(Phase9Rate) = _Bid.ColumnNames.Phase9Rate
					ht(Phase10Rate) = _Bid.ColumnNames.Phase10Rate
					ht(Location) = _Bid.ColumnNames.Location
					ht(JobNameLong) = _Bid.ColumnNames.JobNameLong
					ht(JobNoteId) = _Bid.ColumnNames.JobNoteId
					ht(JobStatus) = _Bid.ColumnNames.JobStatus
					ht(CrmProjectId) = _Bid.ColumnNames.CrmProjectId
					ht(JobNameLock) = _Bid.ColumnNames.JobNameLock
					' isJobApproved is the only lowercase column between Location and TaxRateDesc.
					' IsPoBid and IsService below are already capitalized in the column name.
					ht(IsJobApproved) = _Bid.PropertyNames.IsJobApproved
					ht(JobApprovedDate) = _Bid.ColumnNames.JobApprovedDate
					ht(JoContactPerson) = _Bid.ColumnNames.JoContactPerson
					ht(TargetBudget) = _Bid.ColumnNames.TargetBudget
					ht(IsPoBid) = _Bid.ColumnNames.IsPoBid
					ht(JoAddressInfoID) = _Bid.ColumnNames.JoAddressInfoID
					ht(JoAddressAdHoc) = _Bid.ColumnNames.JoAddressAdHoc
					ht(IsService) = _Bid.ColumnNames.IsService
					ht(JobFolder) = _Bid.ColumnNames.JobFolder
					ht(CoverPage) = _Bid.ColumnNames.CoverPage
					ht(Note) = _Bid.ColumnNames.Note
					ht(CampusId) = _Bid.ColumnNames.CampusId
					ht(UseAssetTracking) = _Bid.ColumnNames.UseAssetTracking
					ht(NotifyStatus) = _Bid.ColumnNames.NotifyStatus
					ht(JobFolderPrivate) = _Bid.ColumnNames.JobFolderPrivate
					ht(IsSuppressLabor) = _Bid.ColumnNames.IsSuppressLabor
					ht(Probability) = _Bid.ColumnNames.Probability
					ht(NextFollowup) = _Bid.ColumnNames.NextFollowup
					ht(LastFollowup) = _Bid.ColumnNames.LastFollowup
					ht(ExpectedCloseDate) = _Bid.ColumnNames.ExpectedCloseDate
					ht(Stage) = _Bid.ColumnNames.Stage
					ht(ProjectManager) = _Bid.ColumnNames.ProjectManager
					ht(LastResult) = _Bid.ColumnNames.LastResult
					ht(NextAction) = _Bid.ColumnNames.NextAction
					ht(ShipTo) = _Bid.ColumnNames.ShipTo
					ht(TaxRateDesc) = _Bid.ColumnNames.TaxRateDesc
					' From here through isSentToQB, each column except LaborDifficulty begins with
					' a lowercase letter and takes the PropertyNames spelling. For example,
					' isPhase10LDEnabled maps to IsPhase10LDEnabled. LaborDifficulty maps to
					' itself.
					ht(TotDiscountedPercentage) = _Bid.PropertyNames.TotDiscountedPercentage
					ht(LaborDifficulty) = _Bid.ColumnNames.LaborDifficulty
					ht(IsPhase4LDEnabled) = _Bid.PropertyNames.IsPhase4LDEnabled
					ht(IsPhase5LDEnabled) = _Bid.PropertyNames.IsPhase5LDEnabled
					ht(IsPhase6LDEnabled) = _Bid.PropertyNames.IsPhase6LDEnabled
					ht(IsPhase7LDEnabled) = _Bid.PropertyNames.IsPhase7LDEnabled
					ht(IsPhase8LDEnabled) = _Bid.PropertyNames.IsPhase8LDEnabled
					ht(IsPhase9LDEnabled) = _Bid.PropertyNames.IsPhase9LDEnabled
					ht(IsPhase10LDEnabled) = _Bid.PropertyNames.IsPhase10LDEnabled
					ht(IsPrewireLDEnabled) = _Bid.PropertyNames.IsPrewireLDEnabled
					ht(IsTrimLDEnabled) = _Bid.PropertyNames.IsTrimLDEnabled
					ht(IsFinishLDEnabled) = _Bid.PropertyNames.IsFinishLDEnabled
					ht(IsSendEmailToClient) = _Bid.PropertyNames.IsSendEmailToClient
					ht(IsSentToQB) = _Bid.PropertyNames.IsSentToQB
					' These are the last entries. A column added to ColumnNames needs its own line
					' here too, or ToPropertyName returns Nothing for it.
					ht(SurtaxRate) = _Bid.ColumnNames.SurtaxRate
					ht(SurtaxLimit) = _Bid.ColumnNames.SurtaxLimit
					ht(IsSurtaxOn) = _Bid.ColumnNames.IsSurtaxOn

				End If
				End SyncLock

				' The lookup runs after the lock is released, and ht is not modified after the
				' build. For a missing key the Hashtable yields Nothing, and CType turns that into
				' a Nothing string rather than throwing. Callers therefore get Nothing for unknown
				' or wrongly cased column names.
				Return CType(ht(columnName), String)

			End Function

		End Class

		Partial Public Class PropertyNames

			''' <summary>
			''' Property spellings, with the same constant names as the column list above. Each
			''' string here equals its constant's name, for instance ClientNum and TotCable, and
			''' that is the text ToPropertyName returns.
			''' </summary>
			Public Const BidId As String = "BidId"
			Public Const BidNumber As String = "BidNumber"
			Public Const BidName As String = "BidName"
			Public Const ClientNum As String = "ClientNum"
			Public Const AdjProgram As String = "AdjProgram"
			Public Const AdjCable As String = "AdjCable"
			Public Const AdjInstall As String = "AdjInstall"
			Public Const AdjDesign As String = "AdjDesign"
			Public Const SystemDiscount As String = "SystemDiscount"
			Public Const TaxRate As String = "TaxRate"
			Public Const Admin As String = "Admin"
			''' <summary>
			''' Unlike the column constants, the tot values here start with a capital T, such as
			''' TotCable against the column totCable.
			''' </summary>
			Public Const TotCable As String = "TotCable"
			Public Const TotProgram As String = "TotProgram"
			Public Const TotInstallation As String = "TotInstallation"
			Public Const TotEquipment As String = "TotEquipment"
			Public Const TotDiscounted As String = "TotDiscounted"
			Public Const TotSalesTax As String = "TotSalesTax"
			Public Const TotLaborTax As String = "TotLaborTax"
			Public Const TotGrand As String = "TotGrand"
			Public Const BidDesign As String = "BidDesign"
			Public Const Comment As String = "Comment"
			Public Const InstallHrs As String = "InstallHrs"
			Public Const InstallRate As String = "InstallRate"
			Public Const Salesman As String = "Salesman"
			Public Const SalesmanPhone As String = "SalesmanPhone"
			Public Const LaborTax As String = "LaborTax"
			Public Const JoName As String = "JoName"
			Public Const JoAddr As String = "JoAddr"
			Public Const JoCity As String = "JoCity"
			Public Const JoState As String = "JoState"
			Public Const JoZip As String = "JoZip"
			Public Const JoPhone As String = "JoPhone"
			Public Const JoFax As String = "JoFax"
			Public Const JoMobile As String = "JoMobile"
			Public Const JoCountryCodeId As String = "JoCountryCodeId"
			Public Const JoEmail As String = "JoEmail"
			Public Const ClientPortalUrl As String = "ClientPortalUrl"
			Public Const IsRecurring As String = "IsRecurring"
			''' <summary>
			''' These Is-prefixed flags pair with the lowercase is columns, from isCableTax through
			''' isSentToPortal.
			''' </summary>
			Public Const IsCableTax As String = "IsCableTax"
			Public Const IsProgTax As String = "IsProgTax"
			Public Const IsMgmtTax As String = "IsMgmtTax"
			Public Const IsInstallTax As String = "IsInstallTax"
			Public Const IsDiscTax As String = "IsDiscTax"
			Public Const IsHideItem As String = "IsHideItem"
			Public Const IsCreated As String = "IsCreated"
			Public Const IsDelivered As String = "IsDelivered"
			Public Const IsSold As String = "IsSold"
			Public Const IsAbandoned As String = "IsAbandoned"
			Public Const IsLockChanges As String = "IsLockChanges"
			Public Const IsSentToPortal As String = "IsSentToPortal"
			Public Const PaymentPlanStatusOn As String = "PaymentPlanStatusOn"
			Public Const CreatedDate As String = "CreatedDate"
			Public Const DeliveredDate As String = "DeliveredDate"
			Public Const SoldDate As String = "SoldDate"
			Public Const AbandonedDate As String = "AbandonedDate"
			Public Const PONum As String = "PONum"
			Public Const DirectionsToJobSite As String = "DirectionsToJobSite"
			Public Const Completed As String = "Completed"
			Public Const LastEditDate As String = "LastEditDate"
			Public Const SerialNumber As String = "SerialNumber"
			Public Const TotGST As String = "TotGST"
			Public Const GSTRate As String = "GSTRate"
			Public Const IsGST As String = "IsGST"
			Public Const IsTaxSellPrice As String = "IsTaxSellPrice"
			Public Const AdjShipping As String = "AdjShipping"
			Public Const TotShipping As String = "TotShipping"
			Public Const IsRental As String = "IsRental"
			Public Const IsPriceLevel As String = "IsPriceLevel"
			Public Const PriceLevelRate As String = "PriceLevelRate"
			Public Const PreWireRate As String = "PreWireRate"
			Public Const TrimRate As String = "TrimRate"
			Public Const FinishRate As String = "FinishRate"
			Public Const OpeningDocument As String = "OpeningDocument"
			Public Const ClosingDocument As String = "ClosingDocument"
			Public Const InvNum As String = "InvNum"
			Public Const IsSystemsAdd As String = "IsSystemsAdd"
			Public Const IsCostPriceLevel As String = "IsCostPriceLevel"
			Public Const IsShippingTax As String = "IsShippingTax"
			Public Const VisioDocument As String = "VisioDocument"
			Public Const JoCountry As String = "JoCountry"
			Public Const Phase4Cost As String = "Phase4Cost"
			Public Const Phase5Cost As String = "Phase5Cost"
			Public Const Phase6Cost As String = "Phase6Cost"
			Public Const Phase7Cost As String = "Phase7Cost"
			Public Const Phase8Cost As String = "Phase8Cost"
			Public Const Phase9Cost As String = "Phase9Cost"
			Public Const Phase10Cost As String = "Phase10Cost"
			Public Const PrewireCost As String = "PrewireCost"
			Public Const TrimCost As String = "TrimCost"
			Public Const FinishCost As String = "FinishCost"
			Public Const BidDesignCost As String = "BidDesignCost"
			Public Const Phase4Rate As String = "Phase4Rate"
			Public Const Phase5Rate As String = "Phase5Rate"
			Public Const Phase6Rate As String = "Phase6Rate"
			Public Const Phase7Rate As String = "Phase7Rate"
			Public Const Phase8Rate As String = "Phase8Rate"
			Public Const Phase9Rate As String = "Phase9Rate"
			Public Const Phase10Rate As String = "Phase10Rate"
			Public Const Location As String = "Location"
			Public Const JobNameLong As String = "JobNameLong"
			Public Const JobNoteId As String = "JobNoteId"
			Public Const JobStatus As String = "JobStatus"
			Public Const CrmProjectId As String = "CrmProjectId"
			Public Const JobNameLock As String = "JobNameLock"
			''' <summary>
			''' IsJobApproved pairs with the column isJobApproved. The case of the first letter is
			''' the only difference between them.
			''' </summary>
			Public Const IsJobApproved As String = "IsJobApproved"
			Public Const JobApprovedDate As String = "JobApprovedDate"
			Public Const JoContactPerson As String = "JoContactPerson"
			Public Const TargetBudget As String = "TargetBudget"
			Public Const IsPoBid As String = "IsPoBid"
			Public Const JoAddressInfoID As String = "JoAddressInfoID"
			Public Const JoAddressAdHoc As String = "JoAddressAdHoc"
			Public Const IsService As String = "IsService"
			Public Const JobFolder As String = "JobFolder"
			Public Const CoverPage As String = "CoverPage"
			Public Const Note As String = "Note"
			Public Const CampusId As String = "CampusId"
			Public Const UseAssetTracking As String = "UseAssetTracking"
			Public Const NotifyStatus As String = "NotifyStatus"
			Public Const JobFolderPrivate As String = "JobFolderPrivate"
			Public Const IsSuppressLabor As String = "IsSuppressLabor"
			Public Const Probability As String = "Probability"
			Public Const NextFollowup As String = "NextFollowup"
			Public Const LastFollowup As String = "LastFollowup"
			Public Const ExpectedCloseDate As String = "ExpectedCloseDate"
			Public Const Stage As String = "Stage"
			Public Const ProjectManager As String = "ProjectManager"
			Public Const LastResult As String = "LastResult"
			Public Const NextAction As String = "NextAction"
			Public Const ShipTo As String = "ShipTo"
			Public Const TaxRateDesc As String = "TaxRateDesc"
			''' <summary>
			''' TotDiscountedPercentage and the flags below it are the property side of the last
			''' group of lowercase columns, ending with IsSentToQB.
			''' </summary>
			Public Const TotDiscountedPercentage As String = "TotDiscountedPercentage"
			Public Const LaborDifficulty As String = "LaborDifficulty"
			Public Const IsPhase4LDEnabled As String = "IsPhase4LDEnabled"
			Public Const IsPhase5LDEnabled As String = "IsPhase5LDEnabled"
			Public Const IsPhase6LDEnabled As String = "IsPhase6LDEnabled"
			Public Const IsPhase7LDEnabled As String = "IsPhase7LDEnabled"
			Public Const IsPhase8LDEnabled As String = "IsPhase8LDEnabled"
			Public Const IsPhase9LDEnabled As String = "IsPhase9LDEnabled"
			Public Const IsPhase10LDEnabled As String = "IsPhase10LDEnabled"
			Public Const IsPrewireLDEnabled As String = "IsPrewireLDEnabled"
			Public Const IsTrimLDEnabled As String = "IsTrimLDEnabled"
			Public Const IsFinishLDEnabled As String = "IsFinishLDEnabled"
			Public Const IsSendEmailToClient As String = "IsSendEmailToClient"
			Public Const IsSentToQB As String = "IsSentToQB"
			''' <summary>
			''' The surtax names are identical to their column strings, so both classes give the
			''' same text for these three members.
			''' </summary>
			Public Const SurtaxRate As String = "SurtaxRate"
			Public Const SurtaxLimit As String = "SurtaxLimit"
			Public Const IsSurtaxOn As String = "IsSurtaxOn"

			Shared Private ht As Hashtable = Nothing
			End Class

	End Class
End Namespace
