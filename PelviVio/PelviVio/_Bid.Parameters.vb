' Describes every column that a bid row exchanges with SQL Server as a ready-made SqlParameter, so
' the data-access code of _Bid and its subclasses can build commands without repeating names,
' types or sizes. Each shared property builds and returns a new parameter on every read, so
' nothing is shared between calls and no state is kept here. A caller reads a property, sets its
' Value and adds it to a command. The '@' name is what the command text has to use, and the
' SqlDbType and Size control how SqlClient converts and trims the value on the way to the server.
Imports System.Data.SqlClient
Imports MyGeneration.dOOdads

Namespace PelviVio
Partial Public MustInherit Class _Bid
	Inherits SqlClientEntity

#Region "Parameters"
	''' <summary>
	''' Protected, so only _Bid and the classes derived from it can reach these factories. Because
	''' _Bid is MustInherit, in practice that means its concrete subclasses. The nested class only
	''' groups shared members and is never instantiated here.
	''' </summary>
	Protected class Parameters 
	
		''' <summary>
		''' Every getter makes a new object, so reading Parameters.BidId twice gives two separate
		''' parameters. Setting Value on the first leaves the second untouched. This matters because
		''' ADO.NET lets a SqlParameter belong to only one SqlParameterCollection at a time. Adding
		''' the same instance to a second command throws an ArgumentException, and a fresh instance
		''' avoids that. Size 0 here has no effect because Int is fixed length. The 32-bit range
		''' applies, so a .NET Long above Integer.MaxValue fails to convert.
		''' </summary>
		Public Shared ReadOnly Property BidId As SqlParameter
			Get
				Return New SqlParameter("@BidId", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property BidNumber As SqlParameter
			Get
				Return New SqlParameter("@BidNumber", SqlDbType.Int, 0)
			End Get
		End Property
	
		''' <summary>
		''' For NVarChar, Size counts Unicode characters, not bytes. SqlClient sends at most 80
		''' characters of a longer string, so an 85-character name arrives with its last 5
		''' characters cut off.
		''' </summary>
		Public Shared ReadOnly Property BidName As SqlParameter
			Get
				Return New SqlParameter("@BidName", SqlDbType.NVarChar, 80)
			End Get
		End Property
	
		Public Shared ReadOnly Property ClientNum As SqlParameter
			Get
				Return New SqlParameter("@ClientNum", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AdjProgram As SqlParameter
			Get
				' Money holds four decimal places within a range of roughly plus or minus 922
				' trillion. Size 0 is ignored because the type is fixed length. The .NET Decimal
				' assigned to Value is converted to that scale on the way to the server.
				Return New SqlParameter("@AdjProgram", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AdjCable As SqlParameter
			Get
				Return New SqlParameter("@AdjCable", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AdjInstall As SqlParameter
			Get
				Return New SqlParameter("@AdjInstall", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AdjDesign As SqlParameter
			Get
				Return New SqlParameter("@AdjDesign", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SystemDiscount As SqlParameter
			Get
				Return New SqlParameter("@SystemDiscount", SqlDbType.Money, 0)
			End Get
		End Property
	
		''' <summary>
		''' Precision and Scale are both left at zero. With those values SqlClient infers them from
		''' the Decimal assigned to Value, so 0.0825 goes out with the digits it carries. Size 0 has
		''' no effect for Decimal.
		''' </summary>
		Public Shared ReadOnly Property TaxRate As SqlParameter
			Get
				Return New SqlParameter("@TaxRate", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Admin As SqlParameter
			Get
				Return New SqlParameter("@Admin", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotCable As SqlParameter
			Get
				Return New SqlParameter("@TotCable", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotProgram As SqlParameter
			Get
				Return New SqlParameter("@TotProgram", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotInstallation As SqlParameter
			Get
				Return New SqlParameter("@TotInstallation", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotEquipment As SqlParameter
			Get
				Return New SqlParameter("@TotEquipment", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotDiscounted As SqlParameter
			Get
				Return New SqlParameter("@TotDiscounted", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotSalesTax As SqlParameter
			Get
				Return New SqlParameter("@TotSalesTax", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotLaborTax As SqlParameter
			Get
				Return New SqlParameter("@TotLaborTax", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotGrand As SqlParameter
			Get
				Return New SqlParameter("@TotGrand", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property BidDesign As SqlParameter
			Get
				Return New SqlParameter("@BidDesign", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Comment As SqlParameter
			Get
				' 1073741823 is the largest character count an ntext value can hold, so in
				' practice nothing assigned here gets trimmed. It is the only parameter in this
				' class that uses NText.
				Return New SqlParameter("@Comment", SqlDbType.NText, 1073741823)
			End Get
		End Property
	
		Public Shared ReadOnly Property InstallHrs As SqlParameter
			Get
				' The value is sent as text, not as a number, and only 5 characters fit. For
				' example, "12.50" fits exactly, while "100.25" would arrive as "100.2".
				Return New SqlParameter("@InstallHrs", SqlDbType.NVarChar, 5)
			End Get
		End Property
	
		Public Shared ReadOnly Property InstallRate As SqlParameter
			Get
				Return New SqlParameter("@InstallRate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Salesman As SqlParameter
			Get
				Return New SqlParameter("@Salesman", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property SalesmanPhone As SqlParameter
			Get
				Return New SqlParameter("@SalesmanPhone", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property LaborTax As SqlParameter
			Get
				' Same inferred-precision behaviour as TaxRate: Precision and Scale stay zero, so
				' they are taken from the Decimal placed in Value.
				Return New SqlParameter("@LaborTax", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoName As SqlParameter
			Get
				Return New SqlParameter("@JoName", SqlDbType.NVarChar, 40)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoAddr As SqlParameter
			Get
				Return New SqlParameter("@JoAddr", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoCity As SqlParameter
			Get
				Return New SqlParameter("@JoCity", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoState As SqlParameter
			Get
				Return New SqlParameter("@JoState", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoZip As SqlParameter
			Get
				Return New SqlParameter("@JoZip", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoPhone As SqlParameter
			Get
				' Only 15 characters pass through. A number written with spaces, dashes and an
				' extension can go over that and lose its tail.
				Return New SqlParameter("@JoPhone", SqlDbType.NVarChar, 15)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoFax As SqlParameter
			Get
				Return New SqlParameter("@JoFax", SqlDbType.NVarChar, 15)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoMobile As SqlParameter
			Get
				' This field allows 100 characters, wider than the 15 used for JoPhone and JoFax.
				Return New SqlParameter("@JoMobile", SqlDbType.NVarChar, 100)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoCountryCodeId As SqlParameter
			Get
				' SmallInt is 16-bit, -32768 to 32767. An Integer Value outside that range fails
				' to convert when the command runs, so callers must keep ids inside it.
				Return New SqlParameter("@JoCountryCodeId", SqlDbType.SmallInt, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoEmail As SqlParameter
			Get
				Return New SqlParameter("@JoEmail", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property ClientPortalUrl As SqlParameter
			Get
				Return New SqlParameter("@ClientPortalUrl", SqlDbType.NVarChar, 150)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsRecurring As SqlParameter
			Get
				' Bit parameters take a .NET Boolean, with True sent as 1 and False as 0. Size 0
				' is ignored. The same pattern holds for every Is... flag that follows.
				Return New SqlParameter("@IsRecurring", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsCableTax As SqlParameter
			Get
				Return New SqlParameter("@IsCableTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsProgTax As SqlParameter
			Get
				Return New SqlParameter("@IsProgTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsMgmtTax As SqlParameter
			Get
				Return New SqlParameter("@IsMgmtTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsInstallTax As SqlParameter
			Get
				Return New SqlParameter("@IsInstallTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsDiscTax As SqlParameter
			Get
				Return New SqlParameter("@IsDiscTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsHideItem As SqlParameter
			Get
				Return New SqlParameter("@IsHideItem", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsCreated As SqlParameter
			Get
				Return New SqlParameter("@IsCreated", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsDelivered As SqlParameter
			Get
				Return New SqlParameter("@IsDelivered", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSold As SqlParameter
			Get
				Return New SqlParameter("@IsSold", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsAbandoned As SqlParameter
			Get
				Return New SqlParameter("@IsAbandoned", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsLockChanges As SqlParameter
			Get
				Return New SqlParameter("@IsLockChanges", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSentToPortal As SqlParameter
			Get
				Return New SqlParameter("@IsSentToPortal", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property PaymentPlanStatusOn As SqlParameter
			Get
				Return New SqlParameter("@PaymentPlanStatusOn", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property CreatedDate As SqlParameter
			Get
				' SQL datetime has a narrower range than .NET DateTime and a coarser time
				' resolution. DateTime.MinValue cannot be sent through this parameter, and the
				' server rounds the time part.
				Return New SqlParameter("@CreatedDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property DeliveredDate As SqlParameter
			Get
				Return New SqlParameter("@DeliveredDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SoldDate As SqlParameter
			Get
				Return New SqlParameter("@SoldDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AbandonedDate As SqlParameter
			Get
				Return New SqlParameter("@AbandonedDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property PONum As SqlParameter
			Get
				Return New SqlParameter("@PONum", SqlDbType.NVarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property DirectionsToJobSite As SqlParameter
			Get
				' NChar is fixed length, so the server pads any shorter value with spaces up to
				' 1000 characters. For example, a 12-character value is stored and read back as 12
				' characters followed by 988 spaces, unless it is trimmed on reading.
				Return New SqlParameter("@DirectionsToJobSite", SqlDbType.NChar, 1000)
			End Get
		End Property
	
		Public Shared ReadOnly Property Completed As SqlParameter
			Get
				Return New SqlParameter("@Completed", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property LastEditDate As SqlParameter
			Get
				Return New SqlParameter("@LastEditDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SerialNumber As SqlParameter
			Get
				' VarChar is non-Unicode, unlike most text parameters here. Characters outside the
				' database code page may not survive, and only 25 characters are sent.
				Return New SqlParameter("@SerialNumber", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotGST As SqlParameter
			Get
				Return New SqlParameter("@TotGST", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property GSTRate As SqlParameter
			Get
				' Another Decimal with Precision and Scale left at zero, so both come from the
				' assigned value rather than from this definition.
				Return New SqlParameter("@GSTRate", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsGST As SqlParameter
			Get
				Return New SqlParameter("@IsGST", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsTaxSellPrice As SqlParameter
			Get
				Return New SqlParameter("@IsTaxSellPrice", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property AdjShipping As SqlParameter
			Get
				Return New SqlParameter("@AdjShipping", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotShipping As SqlParameter
			Get
				Return New SqlParameter("@TotShipping", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsRental As SqlParameter
			Get
				Return New SqlParameter("@IsRental", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPriceLevel As SqlParameter
			Get
				Return New SqlParameter("@IsPriceLevel", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property PriceLevelRate As SqlParameter
			Get
				Return New SqlParameter("@PriceLevelRate", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property PreWireRate As SqlParameter
			Get
				Return New SqlParameter("@PreWireRate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TrimRate As SqlParameter
			Get
				Return New SqlParameter("@TrimRate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property FinishRate As SqlParameter
			Get
				Return New SqlParameter("@FinishRate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property OpeningDocument As SqlParameter
			Get
				Return New SqlParameter("@OpeningDocument", SqlDbType.NVarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property ClosingDocument As SqlParameter
			Get
				Return New SqlParameter("@ClosingDocument", SqlDbType.NVarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property InvNum As SqlParameter
			Get
				Return New SqlParameter("@InvNum", SqlDbType.NVarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSystemsAdd As SqlParameter
			Get
				Return New SqlParameter("@IsSystemsAdd", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsCostPriceLevel As SqlParameter
			Get
				Return New SqlParameter("@IsCostPriceLevel", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsShippingTax As SqlParameter
			Get
				Return New SqlParameter("@IsShippingTax", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property VisioDocument As SqlParameter
			Get
				Return New SqlParameter("@VisioDocument", SqlDbType.NVarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoCountry As SqlParameter
			Get
				Return New SqlParameter("@JoCountry", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase4Cost As SqlParameter
			Get
				' Phase4Cost through Phase10Cost all use the same Money definition. They differ
				' only in the '@' name, which must match the text of the command they are added
				' to.
				Return New SqlParameter("@Phase4Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase5Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase5Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase6Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase6Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase7Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase7Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase8Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase8Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase9Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase9Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase10Cost As SqlParameter
			Get
				Return New SqlParameter("@Phase10Cost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property PrewireCost As SqlParameter
			Get
				Return New SqlParameter("@PrewireCost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property TrimCost As SqlParameter
			Get
				Return New SqlParameter("@TrimCost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property FinishCost As SqlParameter
			Get
				Return New SqlParameter("@FinishCost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property BidDesignCost As SqlParameter
			Get
				Return New SqlParameter("@BidDesignCost", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase4Rate As SqlParameter
			Get
				' Phase4Rate through Phase10Rate repeat the Money shape of the cost parameters
				' above. The name is the only thing that tells them apart.
				Return New SqlParameter("@Phase4Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase5Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase5Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase6Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase6Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase7Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase7Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase8Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase8Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase9Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase9Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Phase10Rate As SqlParameter
			Get
				Return New SqlParameter("@Phase10Rate", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Location As SqlParameter
			Get
				' Non-Unicode text capped at 25 characters, with the same code-page limit as
				' SerialNumber.
				Return New SqlParameter("@Location", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobNameLong As SqlParameter
			Get
				' Despite the name, only 25 characters are sent. A 30-character value reaches the
				' server as its first 25.
				Return New SqlParameter("@JobNameLong", SqlDbType.NVarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobNoteId As SqlParameter
			Get
				Return New SqlParameter("@JobNoteId", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobStatus As SqlParameter
			Get
				' Size 1 means a single character gets through. Assigning "AB" sends "A", so
				' callers must encode this field as exactly one character.
				Return New SqlParameter("@JobStatus", SqlDbType.NVarChar, 1)
			End Get
		End Property
	
		Public Shared ReadOnly Property CrmProjectId As SqlParameter
			Get
				Return New SqlParameter("@CrmProjectId", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobNameLock As SqlParameter
			Get
				Return New SqlParameter("@JobNameLock", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsJobApproved As SqlParameter
			Get
				Return New SqlParameter("@IsJobApproved", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobApprovedDate As SqlParameter
			Get
				Return New SqlParameter("@JobApprovedDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoContactPerson As SqlParameter
			Get
				Return New SqlParameter("@JoContactPerson", SqlDbType.NVarChar, 150)
			End Get
		End Property
	
		Public Shared ReadOnly Property TargetBudget As SqlParameter
			Get
				Return New SqlParameter("@TargetBudget", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPoBid As SqlParameter
			Get
				Return New SqlParameter("@IsPoBid", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoAddressInfoID As SqlParameter
			Get
				Return New SqlParameter("@JoAddressInfoID", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JoAddressAdHoc As SqlParameter
			Get
				Return New SqlParameter("@JoAddressAdHoc", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsService As SqlParameter
			Get
				Return New SqlParameter("@IsService", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobFolder As SqlParameter
			Get
				Return New SqlParameter("@JobFolder", SqlDbType.NVarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property CoverPage As SqlParameter
			Get
				Return New SqlParameter("@CoverPage", SqlDbType.NVarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property Note As SqlParameter
			Get
				' VarChar allows up to 8000 here, but this definition caps the value at 2500
				' non-Unicode characters. Longer text is trimmed before it leaves the client.
				Return New SqlParameter("@Note", SqlDbType.VarChar, 2500)
			End Get
		End Property
	
		Public Shared ReadOnly Property CampusId As SqlParameter
			Get
				Return New SqlParameter("@CampusId", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property UseAssetTracking As SqlParameter
			Get
				Return New SqlParameter("@UseAssetTracking", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property NotifyStatus As SqlParameter
			Get
				' Same single-character limit as JobStatus: only the first character of the
				' assigned string is transmitted.
				Return New SqlParameter("@NotifyStatus", SqlDbType.NVarChar, 1)
			End Get
		End Property
	
		Public Shared ReadOnly Property JobFolderPrivate As SqlParameter
			Get
				Return New SqlParameter("@JobFolderPrivate", SqlDbType.NVarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSuppressLabor As SqlParameter
			Get
				Return New SqlParameter("@IsSuppressLabor", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Probability As SqlParameter
			Get
				' A plain 32-bit integer. A fractional .NET value has to be converted to a whole
				' number before SqlClient can send it.
				Return New SqlParameter("@Probability", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property NextFollowup As SqlParameter
			Get
				Return New SqlParameter("@NextFollowup", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property LastFollowup As SqlParameter
			Get
				Return New SqlParameter("@LastFollowup", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property ExpectedCloseDate As SqlParameter
			Get
				Return New SqlParameter("@ExpectedCloseDate", SqlDbType.DateTime, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property Stage As SqlParameter
			Get
				Return New SqlParameter("@Stage", SqlDbType.VarChar, 100)
			End Get
		End Property
	
		''' <summary>
		''' Unicode text limited to 50 characters, the same width used for the salesman and most
		''' job-site address fields.
		''' </summary>
		Public Shared ReadOnly Property ProjectManager As SqlParameter
			Get
				Return New SqlParameter("@ProjectManager", SqlDbType.NVarChar, 50)
			End Get
		End Property
	
		Public Shared ReadOnly Property LastResult As SqlParameter
			Get
				Return New SqlParameter("@LastResult", SqlDbType.VarChar, 20)
			End Get
		End Property
	
		Public Shared ReadOnly Property NextAction As SqlParameter
			Get
				Return New SqlParameter("@NextAction", SqlDbType.VarChar, 20)
			End Get
		End Property
	
		Public Shared ReadOnly Property ShipTo As SqlParameter
			Get
				Return New SqlParameter("@ShipTo", SqlDbType.VarChar, 25)
			End Get
		End Property
	
		Public Shared ReadOnly Property TaxRateDesc As SqlParameter
			Get
				Return New SqlParameter("@TaxRateDesc", SqlDbType.VarChar, 250)
			End Get
		End Property
	
		Public Shared ReadOnly Property TotDiscountedPercentage As SqlParameter
			Get
				' Despite the name, this is an Int, so a percentage like 12.5 cannot be carried
				' exactly. Only whole numbers survive the trip.
				Return New SqlParameter("@TotDiscountedPercentage", SqlDbType.Int, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property LaborDifficulty As SqlParameter
			Get
				' The square brackets only escape the identifier in VB. SqlDbType.Float is still
				' the 64-bit floating type, matching a .NET Double.
				Return New SqlParameter("@LaborDifficulty", SqlDbType.[Float], 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase4LDEnabled As SqlParameter
			Get
				' The ten IsPhase…LDEnabled flags, covering phases 4 to 10 plus prewire, trim and
				' finish, share the Bit shape. They are distinguished only by name.
				Return New SqlParameter("@IsPhase4LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase5LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase5LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase6LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase6LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase7LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase7LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase8LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase8LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase9LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase9LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPhase10LDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPhase10LDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsPrewireLDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsPrewireLDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsTrimLDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsTrimLDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsFinishLDEnabled As SqlParameter
			Get
				Return New SqlParameter("@IsFinishLDEnabled", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSendEmailToClient As SqlParameter
			Get
				Return New SqlParameter("@IsSendEmailToClient", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSentToQB As SqlParameter
			Get
				Return New SqlParameter("@IsSentToQB", SqlDbType.Bit, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SurtaxRate As SqlParameter
			Get
				' Decimal with inferred precision and scale, the same as TaxRate and GSTRate.
				Return New SqlParameter("@SurtaxRate", SqlDbType.Decimal, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property SurtaxLimit As SqlParameter
			Get
				' Money again, with four decimal places and fixed length.
				Return New SqlParameter("@SurtaxLimit", SqlDbType.Money, 0)
			End Get
		End Property
	
		Public Shared ReadOnly Property IsSurtaxOn As SqlParameter
			Get
				' The last flag in the set. Like the others, it needs a Boolean Value and is built
				' fresh on each read, so adding it to several commands never causes a collection
				' conflict.
				Return New SqlParameter("@IsSurtaxOn", SqlDbType.Bit, 0)
			End Get
		End Property
	
	End Class
#End Region	

End Class
End Namespace
