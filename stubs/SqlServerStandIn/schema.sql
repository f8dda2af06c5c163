-- Stand-in for SQL Server: the tables of PelviVio for the SQLite file that SqlServerStandIn keeps.
-- Columns and types from each generated class's Parameters, the key from its LoadByPrimaryKey parameters.

CREATE TABLE [Address] (
  [AddressId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [FirstName] nvarchar(100),
  [LastName] nvarchar(100),
  [MiddleName] nvarchar(100),
  [PhoneNumber] nvarchar(50),
  [FaxNumber] nvarchar(50),
  [Company] nvarchar(100),
  [Address1] nvarchar(100),
  [Address2] nvarchar(100),
  [City] nvarchar(50),
  [StateProvince] nvarchar(50),
  [ZipPostalCode] nvarchar(10),
  [CountryId] int
);
CREATE TABLE [AppKey] (
  [HWKey] nvarchar(50),
  [LicenseKey] nvarchar(500),
  [LCD] nvarchar(100),
  [VersionFlag] nvarchar(15),
  [IsRegInfoSent] bit,
  [Trigger_DB_Vers] nvarchar(15),
  [Trigger_BM_exe] nvarchar(15),
  PRIMARY KEY ([HWKey])
);
CREATE TABLE [Bid] (
  [BidId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidNumber] int,
  [BidName] nvarchar(80),
  [clientNum] int,
  [AdjProgram] money,
  [AdjCable] money,
  [AdjInstall] money,
  [AdjDesign] money,
  [SystemDiscount] money,
  [TaxRate] decimal,
  [Admin] money,
  [totCable] money,
  [totProgram] money,
  [totInstallation] money,
  [totEquipment] money,
  [totDiscounted] money,
  [totSalesTax] money,
  [totLaborTax] money,
  [totGrand] money,
  [bidDesign] money,
  [Comment] ntext,
  [InstallHrs] nvarchar(5),
  [InstallRate] money,
  [Salesman] nvarchar(50),
  [SalesmanPhone] nvarchar(50),
  [LaborTax] decimal,
  [JoName] nvarchar(40),
  [JoAddr] nvarchar(50),
  [JoCity] nvarchar(50),
  [JoState] nvarchar(50),
  [JoZip] nvarchar(50),
  [JoPhone] nvarchar(15),
  [JoFax] nvarchar(15),
  [JoMobile] nvarchar(100),
  [JoCountryCodeId] smallint,
  [JoEmail] nvarchar(50),
  [ClientPortalUrl] nvarchar(150),
  [IsRecurring] bit,
  [isCableTax] bit,
  [isProgTax] bit,
  [isMgmtTax] bit,
  [isInstallTax] bit,
  [isDiscTax] bit,
  [isHideItem] bit,
  [isCreated] bit,
  [isDelivered] bit,
  [isSold] bit,
  [isAbandoned] bit,
  [isLockChanges] bit,
  [isSentToPortal] bit,
  [PaymentPlanStatusOn] bit,
  [CreatedDate] datetime,
  [DeliveredDate] datetime,
  [SoldDate] datetime,
  [AbandonedDate] datetime,
  [PONum] nvarchar(25),
  [DirectionsToJobSite] nchar(1000),
  [Completed] datetime,
  [LastEditDate] datetime,
  [SerialNumber] varchar(25),
  [totGST] money,
  [GSTRate] decimal,
  [isGST] bit,
  [isTaxSellPrice] bit,
  [AdjShipping] money,
  [totShipping] money,
  [isRental] bit,
  [isPriceLevel] bit,
  [PriceLevelRate] decimal,
  [PreWireRate] money,
  [TrimRate] money,
  [FinishRate] money,
  [OpeningDocument] nvarchar(250),
  [ClosingDocument] nvarchar(250),
  [InvNum] nvarchar(25),
  [isSystemsAdd] bit,
  [isCostPriceLevel] bit,
  [isShippingTax] bit,
  [VisioDocument] nvarchar(250),
  [JoCountry] nvarchar(50),
  [Phase4Cost] money,
  [Phase5Cost] money,
  [Phase6Cost] money,
  [Phase7Cost] money,
  [Phase8Cost] money,
  [Phase9Cost] money,
  [Phase10Cost] money,
  [PrewireCost] money,
  [TrimCost] money,
  [FinishCost] money,
  [BidDesignCost] money,
  [Phase4Rate] money,
  [Phase5Rate] money,
  [Phase6Rate] money,
  [Phase7Rate] money,
  [Phase8Rate] money,
  [Phase9Rate] money,
  [Phase10Rate] money,
  [Location] varchar(25),
  [JobNameLong] nvarchar(25),
  [JobNoteId] int,
  [JobStatus] nvarchar(1),
  [CrmProjectId] nvarchar(50),
  [JobNameLock] bit,
  [isJobApproved] bit,
  [JobApprovedDate] datetime,
  [JoContactPerson] nvarchar(150),
  [TargetBudget] money,
  [IsPoBid] bit,
  [JoAddressInfoID] int,
  [JoAddressAdHoc] bit,
  [IsService] bit,
  [JobFolder] nvarchar(250),
  [CoverPage] nvarchar(25),
  [Note] varchar(2500),
  [CampusId] int,
  [UseAssetTracking] bit,
  [NotifyStatus] nvarchar(1),
  [JobFolderPrivate] nvarchar(250),
  [IsSuppressLabor] bit,
  [Probability] int,
  [NextFollowup] datetime,
  [LastFollowup] datetime,
  [ExpectedCloseDate] datetime,
  [Stage] varchar(100),
  [ProjectManager] nvarchar(50),
  [LastResult] varchar(20),
  [NextAction] varchar(20),
  [ShipTo] varchar(25),
  [TaxRateDesc] varchar(250),
  [totDiscountedPercentage] int,
  [LaborDifficulty] float,
  [isPhase4LDEnabled] bit,
  [isPhase5LDEnabled] bit,
  [isPhase6LDEnabled] bit,
  [isPhase7LDEnabled] bit,
  [isPhase8LDEnabled] bit,
  [isPhase9LDEnabled] bit,
  [isPhase10LDEnabled] bit,
  [isPrewireLDEnabled] bit,
  [isTrimLDEnabled] bit,
  [isFinishLDEnabled] bit,
  [isSendEmailToClient] bit,
  [isSentToQB] bit,
  [SurtaxRate] decimal,
  [SurtaxLimit] money,
  [IsSurtaxOn] bit
);
CREATE TABLE [BidItemPurchaseNote] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidItemId] int,
  [PurchaseNotes] varchar,
  [DateCreated] datetime,
  [CreatedBy] int,
  [DateModified] datetime,
  [ModifiedBy] int
);
CREATE TABLE [BidItems] (
  [BidItemId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [Counter] float,
  [Quantity] float,
  [ProductModel] nvarchar(50),
  [Note] nvarchar(250),
  [RoomPrintPos] float,
  [RoomName] nvarchar(50),
  [UnitPrice] money,
  [TotalPrice] money,
  [Description] nvarchar(500),
  [Taxable] bit,
  [Linked] bit,
  [ItemPreWire] money,
  [ItemTrim] money,
  [ItemFinish] money,
  [ItemPreWireHr] float,
  [ItemTrimHr] float,
  [ItemFinishHr] float,
  [ItemPreWireRt] money,
  [ItemTrimRt] money,
  [ItemFinishRt] money,
  [TaxableLabor] bit,
  [isHide] bit,
  [Features] nvarchar(700),
  [ItemCable] money,
  [ItemProgram] money,
  [ItemInstall] money,
  [IsOrderNow] bit,
  [IsOrdered] bit,
  [IsReceived] bit,
  [IsInstalled] bit,
  [Phase] varchar(100),
  [Width] varchar(25),
  [Height] varchar(25),
  [Depth] varchar(25),
  [Weight] varchar(25),
  [ProductUnitPrice] money,
  [ItemMFGNumber] nvarchar(200),
  [ItemSupplier] nvarchar(70),
  [ItemMFGName] nvarchar(200),
  [ItemImage] image,
  [ProductUrl] varchar(500),
  [UnitType] char(2),
  [IsTaxSellPrice] bit,
  [QBId] varchar(25),
  [ProdSerial] varchar(25),
  [IsOption] bit,
  [ItemShipping] money,
  [RentTerm] float,
  [RentUnit] char(2),
  [IsPriceLevel] bit,
  [ItemRentDyRate] money,
  [ItemRentWkRate] money,
  [ItemRentMoRate] money,
  [ItemRentYrRate] money,
  [UnitPriceBase] money,
  [IsInvoiceNow] bit,
  [IsInvoiced] bit,
  [SystemNameCode] nvarchar(3),
  [SystemPrintPos] int,
  [ItemPhase4] money,
  [ItemPhase5] money,
  [ItemPhase6] money,
  [ItemPhase7] money,
  [ItemPhase8] money,
  [ItemPhase9] money,
  [ItemPhase10] money,
  [ItemPhase4Hr] float,
  [ItemPhase5Hr] float,
  [ItemPhase6Hr] float,
  [ItemPhase7Hr] float,
  [ItemPhase8Hr] float,
  [ItemPhase9Hr] float,
  [ItemPhase10Hr] float,
  [ItemPhase4Rt] money,
  [ItemPhase5Rt] money,
  [ItemPhase6Rt] money,
  [ItemPhase7Rt] money,
  [ItemPhase8Rt] money,
  [ItemPhase9Rt] money,
  [ItemPhase10Rt] money,
  [ItemPhase4CostRt] money,
  [ItemPhase5CostRt] money,
  [ItemPhase6CostRt] money,
  [ItemPhase7CostRt] money,
  [ItemPhase8CostRt] money,
  [ItemPhase9CostRt] money,
  [ItemPhase10CostRt] money,
  [ItemPrewireCostRt] money,
  [ItemTrimCostRt] money,
  [ItemFinishCostRt] money,
  [TotalLabor] float,
  [ItemCableCost] money,
  [ItemProgramCost] money,
  [ItemInstallCost] money,
  [IsAllocated] bit,
  [IsExRate] bit,
  [ProductUnitPriceBase] money,
  [ReceivedQty] float,
  [BackOrderQty] float,
  [LastUpdateUserId] int,
  [LastUpdateDateTime] datetime,
  [Asset01DE] bit,
  [Asset01Data] varchar,
  [Asset02DE] bit,
  [Asset02Data] varchar,
  [Asset03DE] bit,
  [Asset03Data] varchar,
  [Asset04DE] bit,
  [Asset04Data] varchar,
  [Asset05DE] bit,
  [Asset05Data] varchar,
  [Asset06DE] bit,
  [Asset06Data] varchar,
  [Asset07DE] bit,
  [Asset07Data] varchar,
  [Asset08DE] bit,
  [Asset08Data] varchar,
  [Asset09DE] bit,
  [Asset09Data] varchar,
  [Asset10DE] bit,
  [Asset10Data] varchar,
  [Asset11DE] bit,
  [Asset11Data] varchar,
  [Asset12DE] bit,
  [Asset12Data] varchar,
  [Asset13DE] bit,
  [Asset13Data] varchar,
  [Asset14DE] bit,
  [Asset14Data] varchar,
  [Asset15DE] bit,
  [Asset15Data] varchar,
  [Asset16DE] bit,
  [Asset16Data] varchar,
  [Asset17DE] bit,
  [Asset17Data] varchar,
  [Asset18DE] bit,
  [Asset18Data] varchar,
  [Asset19DE] bit,
  [Asset19Data] varchar,
  [Asset20DE] bit,
  [Asset20Data] varchar,
  [QBtype] int,
  [MSRP] money,
  [MAP] money,
  [IsOrderRequested] bit,
  [IsOrderApproved] bit,
  [JobLineStatus] varchar(2),
  [AllocatedQty] float,
  [ShippedQty] float,
  [InstalledQty] float,
  [TransferSource] nvarchar(25),
  [TransferDestination] nvarchar(25),
  [TransferSendDate] datetime,
  [TransferSendUserID] int,
  [TransferSendQty] float,
  [TransferReceiveDate] datetime,
  [TransferReceiveUserID] int,
  [TransferReceiveQty] float,
  [AssetToken] uniqueidentifier,
  [IsAsset] bit,
  [ShipTo] varchar(25)
);
CREATE TABLE [BidItemsSite] (
  [BidItemsSiteId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidItemId] int,
  [Name] nvarchar(100),
  [Address] nvarchar(100),
  [City] nvarchar(100),
  [State] nvarchar(100),
  [Zip] nvarchar(20),
  [Phone] nvarchar(100),
  [Fax] nvarchar(100),
  [Email] nvarchar(100),
  [Mobile] nvarchar(100),
  [Notes] nvarchar(100),
  [Country] nvarchar(50),
  [ContactPerson] nvarchar(150),
  [ShipToText] nvarchar(50)
);
CREATE TABLE [BidPacklist] (
  [BidPacklistId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [BidNumber] int,
  [ProductModel] nvarchar(50),
  [ShippedQty] float,
  [BackOrderQty] float,
  [PacklistId] int,
  [PacklistLineId] int,
  [TrackingNumber] int,
  [ShippingNumber] nvarchar
);
CREATE TABLE [BidRoomNote] (
  [BidRmNoteID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidNumber] int,
  [RoomName] nvarchar(50),
  [RoomNoteID] int,
  [RoomSummary] varchar,
  [NotePosition] int
);
CREATE TABLE [BidSystems] (
  [BidSystemID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [SystemNameCode] nvarchar(3),
  [Rank] int
);
CREATE TABLE [CachedClient] (
  [ClientId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [clName] nvarchar(100),
  [clAddress] nvarchar(100),
  [clCity] nvarchar(100),
  [clState] nvarchar(100),
  [clZip] nvarchar(20),
  [clPhone] nvarchar(100),
  [clFax] nvarchar(100),
  [clEmail] nvarchar(100),
  [SameAsClient] bit,
  [coName] nvarchar(100),
  [coAddress] nvarchar(100),
  [coCity] nvarchar(100),
  [coState] nvarchar(100),
  [coZip] nvarchar(20),
  [coPhone] nvarchar(100),
  [coFax] nvarchar(100),
  [coEmail] nvarchar(100),
  [QBId] varchar(25),
  [QBOId] varchar(100),
  [clCountry] nvarchar(50),
  [coCountry] nvarchar(50),
  [OutlookEntryId] varchar(255),
  [isActive] bit,
  [isPrivate] bit,
  [OwnerId] int,
  [OwnerName] varchar(200),
  [ExpectedCloseDate] datetime,
  [NextFollowup] datetime,
  [LastFollowup] datetime,
  [Stage] varchar(100),
  [LastResult] varchar(20),
  [NextAction] varchar(20),
  [Probability] int,
  [TargetBudget] money,
  [Notes] ntext,
  [clMobile] nvarchar(100),
  [coMobile] nvarchar(100),
  [coCountryCodeId] smallint,
  [clCountryCodeId] smallint,
  [clContactPerson] nvarchar(150),
  [clCategory] nvarchar(150),
  [coContactPerson] nvarchar(150)
);
CREATE TABLE [CalendarEvent] (
  [CalendarEventId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] varchar(25),
  [Description] varchar(200)
);
CREATE TABLE [CalendarEventLog] (
  [CalendarEventLogId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserId] varchar(50),
  [Username] varchar(25),
  [TimeIn] datetime,
  [TimeOut] datetime,
  [TotalHours] float,
  [CalendarEventName] varchar(25),
  [Notes] varchar(100),
  [CreateDate] datetime,
  [CreateBy] varchar(25),
  [UpdateDate] datetime,
  [UpdateBy] varchar(25)
);
CREATE TABLE [Campus] (
  [CampusId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ClientId] int,
  [Campus] varchar(15),
  [CampusName] varchar(100),
  [Description] varchar(250)
);
CREATE TABLE [Categorization] (
  [CategoryId] int,
  [ObjectId] int,
  [Description] nchar(100),
  [ObjectTypeId] int,
  [CategorizationId] INTEGER PRIMARY KEY AUTOINCREMENT
);
CREATE TABLE [Category] (
  [CategoryId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(50),
  [Ordering] int,
  [IsVisible] bit,
  [ParentCategoryId] int,
  [Updated] datetime,
  [Created] datetime,
  [IsInherited] bit,
  [Description] varchar(100)
);
CREATE TABLE [Client] (
  [ClientId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [clName] nvarchar(100),
  [ClSendTextAlerts] bit,
  [clAddress] nvarchar(100),
  [clCity] nvarchar(100),
  [clState] nvarchar(100),
  [clZip] nvarchar(20),
  [clPhone] nvarchar(100),
  [clFax] nvarchar(100),
  [clEmail] nvarchar(100),
  [SameAsClient] bit,
  [coName] nvarchar(100),
  [coAddress] nvarchar(100),
  [coCity] nvarchar(100),
  [coState] nvarchar(100),
  [coZip] nvarchar(20),
  [coPhone] nvarchar(100),
  [coFax] nvarchar(100),
  [coEmail] nvarchar(100),
  [QBId] varchar(25),
  [QBOId] varchar(100),
  [clMobile] nvarchar(100),
  [coMobile] nvarchar(100),
  [coCountryCodeId] smallint,
  [clCountryCodeId] smallint,
  [clNotes] nvarchar(4000),
  [clCountry] nvarchar(50),
  [coCountry] nvarchar(50),
  [clContactPerson] nvarchar(150),
  [coContactPerson] nvarchar(150),
  [clShipToID] int,
  [clCategory] nvarchar(100),
  [CrmClientId] int
);
CREATE TABLE [ClientAccount] (
  [ClientId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Email] nvarchar(255),
  [CreatedDate] datetime,
  [LastEditDate] datetime,
  [WorkAddressId] int,
  [BillingAddressId] int,
  [Contact] bit
);
CREATE TABLE [ClientAddress] (
  [ClientAddressId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ClientId] int,
  [AddressId] int
);
CREATE TABLE [ClientAttribute] (
  [ClientAttributeId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ClientId] int,
  [Key] nvarchar(100),
  [Value] ntext
);
CREATE TABLE [ClientDiscount] (
  [CustomerDiscountId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DiscountId] int,
  [CustomerId] int
);
CREATE TABLE [ClientPricing] (
  [ClientPricingId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ClientId] int,
  [BidDesign] money,
  [BidDesignCost] money,
  [TaxRate] varchar(50),
  [PriceLevelRate] money,
  [TaxOption] smallint,
  [IsTaxSellPrice] bit,
  [IsRental] bit,
  [IsPriceLevel] bit,
  [IsCostPriceLevel] bit
);
CREATE TABLE [ClientSite] (
  [ClientSiteId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ClientId] int,
  [Name] nvarchar(100),
  [Address] nvarchar(100),
  [City] nvarchar(100),
  [State] nvarchar(100),
  [Zip] nvarchar(20),
  [Phone] nvarchar(100),
  [Fax] nvarchar(100),
  [Email] nvarchar(100),
  [Mobile] nvarchar(100),
  [CountryCodeId] smallint,
  [Notes] nvarchar(100),
  [Country] nvarchar(50),
  [ContactPerson] nvarchar(150),
  [ShipToID] int,
  [ShipToText] nvarchar(50)
);
CREATE TABLE [Company] (
  [CompanyId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Location] nvarchar(25),
  [LocationCode] nvarchar(25)
);
CREATE TABLE [Country] (
  [CountryId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(100),
  [Ordering] int,
  [Visible] bit,
  [Code] nvarchar(3)
);
CREATE TABLE [CountryCode] (
  [CountryCodeId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(50),
  [Code] varchar(10)
);
CREATE TABLE [DisplayLayout] (
  [DisplayLayoutId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserId] int,
  [GridName] varchar(200),
  [ObjId] int,
  [DisplaySetting] image
);
CREATE TABLE [FolderPath] (
  [FolderPathId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DocumentName] nvarchar(50),
  [PublicPath] varchar,
  [PrivatePath] varchar
);
CREATE TABLE [GlobalSetting] (
  [SettingId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ParamName] nvarchar(50),
  [ParamValue] nvarchar(255),
  [Secure] bit
);
CREATE TABLE [GridManager] (
  [GridManagerID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [FormOwner] varchar(50),
  [GridName] varchar(50),
  [ColumnName] varchar(50),
  [IsVisible] bit
);
CREATE TABLE [ImportProductMap] (
  [ImportProductMapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MapCode] char(3),
  [DbFieldName] varchar(250),
  [UserFieldName] varchar(250),
  [UserId] int,
  [MapFilePath] varchar(5000)
);
CREATE TABLE [Inventory] (
  [InventoryID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Location] nvarchar(25),
  [Model] nvarchar(25),
  [ProductId] int,
  [QtyOnHand] float,
  [QtyOnPO] float,
  [QtyAllocated] float,
  [QtyShipped] float,
  [QtyInstalled] float
);
CREATE TABLE [InventoryLedger] (
  [InventoryLedgerId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Created] datetime,
  [UserId] int,
  [Action] nvarchar(50),
  [Location] nvarchar(50),
  [Item] nvarchar(150),
  [Quantity] float,
  [ControlNumber] int,
  [Notes] nvarchar(500)
);
CREATE TABLE [InventoryTransfer] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ControlNumber] varchar(50),
  [InvTransferStatusID] int,
  [Source] varchar(50),
  [Destination] varchar(50),
  [InventoryTypeID] int,
  [ProductID] int,
  [ProductModel] nvarchar(25),
  [QtyTransferred] float,
  [QtySource] float,
  [QtyDestination] float,
  [SenderID] int,
  [DateSent] datetime,
  [SendNotes] nvarchar(50),
  [ReceiverID] int,
  [DateReceived] datetime,
  [ReceiveNotes] nvarchar(50)
);
CREATE TABLE [JobAssign] (
  [JobAssignId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [BidNumber] int,
  [JobNameLong] nvarchar(25),
  [UserId] int,
  [UserName] varchar(200),
  [AssignNotify] varchar(1)
);
CREATE TABLE [JobBidDetail] (
  [JobBidDetailId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsDeleted] bit,
  [MstBidId] int,
  [LnkBidId] int,
  [JobNamelong] nvarchar(25)
);
CREATE TABLE [JobLedger] (
  [JobLedgerId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Created] datetime,
  [UserId] int,
  [JobStatus] varchar(1),
  [BidId] int,
  [BidNumber] int,
  [JobNameLong] nvarchar(25),
  [ProductModel] nvarchar(50),
  [Action] nvarchar(50),
  [Quantity] float,
  [JobLineStatus] varchar(2),
  [Notes] varchar
);
CREATE TABLE [JobLineStatus] (
  [JobLineStatusID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [JobLineStatus] varchar(2),
  [Description] varchar(250),
  [NoAction] bit
);
CREATE TABLE [JobNote] (
  [JobNoteID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Description] varchar
);
CREATE TABLE [JobStatus] (
  [JobStatusID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [JobStatus] varchar(1),
  [Description] varchar(250),
  [NoAction] bit
);
CREATE TABLE [JobStatusNotify] (
  [JobStatusNotifyId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [UserEmail] varchar(200),
  [JobNameLong] nvarchar(25)
);
CREATE TABLE [LabelMapping] (
  [LabelMapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ItemContainer] nvarchar(50),
  [ItemName] nvarchar(50),
  [SourceTable] nvarchar(50),
  [SourceField] nvarchar(50),
  [DefaultLabel] nvarchar(50),
  [Preset1] nvarchar(50),
  [Preset2] nvarchar(50),
  [Preset3] nvarchar(50),
  [FieldType] nvarchar(25),
  [Description] nvarchar(100)
);
CREATE TABLE [LinkedProduct] (
  [ItemId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MstModel] nvarchar(50),
  [LinkModel] nvarchar(50),
  [Description] nvarchar(500),
  [Quantity] float,
  [SortOrder] smallint,
  [IsHide] bit
);
CREATE TABLE [Log] (
  [LogId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Created] datetime,
  [Thread] varchar(255),
  [Level] varchar(50),
  [Logger] varchar(255),
  [Message] varchar(4000),
  [Exception] varchar(2000)
);
CREATE TABLE [MFG] (
  [MfgId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MfgName] nvarchar(100)
);
CREATE TABLE [MfgNameMapping] (
  [MfgNameMappingId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MfgName] nvarchar(100),
  [MfgId] nvarchar(50)
);
CREATE TABLE [Patron] (
  [PatronId] INTEGER PRIMARY KEY AUTOINCREMENT
);
CREATE TABLE [PatronInfo] (
  [PatronInfoId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [LocalDate] smalldatetime,
  [HardwareId] nvarchar(100),
  [HardwareId2] nvarchar(100),
  [OS_Version] nvarchar(25),
  [SQL_Version] nvarchar(25),
  [BM_DB_Version] nvarchar(25),
  [BM_exe_Version] nvarchar(25),
  [BM_Config_Edition] nvarchar(15),
  [BM_Config_WebService] nvarchar(50),
  [BM_Config_SQL] nvarchar(50),
  [QBFC_Version] nvarchar(25),
  [QBSync_Version] nvarchar(25),
  [PatronId] int,
  [PatronLicenseId] int,
  [LicensePushVersion] nvarchar(25),
  [UpdateProgressStatus] nvarchar(50)
);
CREATE TABLE [PatronLicense] (
  [PatronLicenseId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PatronId] int,
  [HardwareId] nvarchar(100),
  [StandardEd] bit
);
CREATE TABLE [PaymentPlan] (
  [PaymentPlanId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [PlanNo] int,
  [Percentage] float,
  [Amount] money,
  [DueDate] datetime,
  [Status] nvarchar(100)
);
CREATE TABLE [Phase] (
  [PhaseID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [KeyName] nvarchar(50),
  [DisplayName] nvarchar(50),
  [Cost] money,
  [Rate] money,
  [Rank] int,
  [IsActive] bit
);
CREATE TABLE [PriceLevel] (
  [PriceLevelRate] decimal,
  [Name] nvarchar(25),
  [Description] ntext,
  PRIMARY KEY ([PriceLevelRate])
);
CREATE TABLE [PrintPreferences] (
  [PrintPreferencesId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BidId] int,
  [Document] varchar(25),
  [Preferences] int
);
CREATE TABLE [Product] (
  [ProductId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Model] nvarchar(25),
  [MFGNumber] nvarchar(100),
  [MFGName] nvarchar(100),
  [Supplier] nvarchar(200),
  [Description] nvarchar(500),
  [Features] nvarchar(700),
  [UnitCost] money,
  [MarkUp] decimal,
  [SellPrice] money,
  [IsTaxableAmount] bit,
  [TaxableAMount] money,
  [CableHard] money,
  [Program] money,
  [Install] money,
  [Phase] nvarchar(50),
  [PrewireHr] float,
  [TrimHr] float,
  [FinishHr] float,
  [HrLaborTotal] money,
  [IsTaxLabor] bit,
  [Width] varchar(25),
  [Height] varchar(25),
  [Depth] varchar(25),
  [Weight] varchar(25),
  [Memo] nvarchar(40),
  [Category] nvarchar(50),
  [InstallNotes] nvarchar(500),
  [ProductImage] image,
  [Visible] bit,
  [Created] datetime,
  [Updated] datetime,
  [LastDateAddedToBid] datetime,
  [Inventory] int,
  [Reserve] int,
  [Warehouse] int,
  [RecNum] int,
  [Code] nvarchar(50),
  [ProductUrl] varchar(500),
  [QBId] varchar(25),
  [Unit] varchar(25),
  [RackUnits] tinyint,
  [FieldBuyQty] int,
  [UnitType] char(2),
  [IsTaxSellPrice] bit,
  [MSRP] money,
  [MAP] money,
  [IsDiscontinued] bit,
  [QBItem] varchar(50),
  [IsPriceLevel] bit,
  [Shipping] money,
  [RentUnit] char(2),
  [RentDyRate] money,
  [RentWkRate] money,
  [RentMoRate] money,
  [RentYrRate] money,
  [IsOption] bit,
  [User1] nvarchar(50),
  [User2] nvarchar(50),
  [User3] nvarchar(50),
  [User4] nvarchar(50),
  [IsExRate] bit,
  [UnitCostBase] money,
  [Margin] decimal,
  [SystemNameCode] nvarchar(3),
  [ShapeElevation] nvarchar(50),
  [ShapeFloorPlan] nvarchar(50),
  [StencilElevation] nvarchar(500),
  [StencilFloorPlan] nvarchar(500),
  [IsHide] bit,
  [ChkUnitRecalc] bit,
  [Phase4Hr] float,
  [Phase5Hr] float,
  [Phase6Hr] float,
  [Phase7Hr] float,
  [Phase8Hr] float,
  [Phase9Hr] float,
  [Phase10Hr] float,
  [CableHardCost] money,
  [ProgramCost] money,
  [InstallCost] money,
  [IsFavorite] bit,
  [Tier] nvarchar(20),
  [UPC] nvarchar(50),
  [UseAssetTracking] bit,
  [Asset01DE] bit,
  [Asset02DE] bit,
  [Asset03DE] bit,
  [Asset04DE] bit,
  [Asset05DE] bit,
  [Asset06DE] bit,
  [Asset07DE] bit,
  [Asset08DE] bit,
  [Asset09DE] bit,
  [Asset10DE] bit,
  [Asset11DE] bit,
  [Asset12DE] bit,
  [Asset13DE] bit,
  [Asset14DE] bit,
  [Asset15DE] bit,
  [Asset16DE] bit,
  [Asset17DE] bit,
  [Asset18DE] bit,
  [Asset19DE] bit,
  [Asset20DE] bit,
  [QBType] int,
  [SubCategory] nvarchar(50),
  [InfoSource] nvarchar(20),
  [UPCType] nchar(10),
  [GTIN] nvarchar(20),
  [UNSPSC] nvarchar(20),
  [AdHocBidId] int,
  [Length] varchar(25),
  [QBOId] nvarchar(100)
);
CREATE TABLE [ProductSearchLog] (
  [index] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MFGName] nvarchar(100),
  [MFGNumber] nvarchar(100),
  [UPC] nvarchar(20),
  [SearchDate] datetime,
  [SearchCount] int,
  [FailurePoint] nchar(20)
);
CREATE TABLE [PurchaseOrder] (
  [PurchaseOrderId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [VendorName] nvarchar(100),
  [VendorAddress] nvarchar(100),
  [VendorCity] nvarchar(50),
  [VendorState] nvarchar(50),
  [VendorZip] nvarchar(20),
  [VendorPhone] nvarchar(20),
  [VendorFax] nvarchar(20),
  [CompanyName] nvarchar(100),
  [CompanyAddress] nvarchar(100),
  [CompanyCity] nvarchar(50),
  [CompanyState] nvarchar(50),
  [CompanyZip] nvarchar(50),
  [CompanyPhone] nvarchar(20),
  [CompanyFax] nvarchar(20),
  [CompanyEmail] nvarchar(100),
  [CompanyAccount] nvarchar(100),
  [OrderDate] datetime,
  [PurchaseOrderNumber] nvarchar(25),
  [BidName] nvarchar(80),
  [ClientName] nvarchar(100),
  [JobNameLong] nvarchar(25),
  [POAlternate] varchar(25)
);
CREATE TABLE [PurchaseOrderBatch] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsDeleted] bit,
  [Name] nvarchar(100),
  [POStatusID] int,
  [DateCreated] datetime,
  [CreatedBy] int,
  [DateDeleted] smalldatetime,
  [DeletedBy] int
);
CREATE TABLE [PurchaseOrderDetail] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsDeleted] bit,
  [POHeaderID] int,
  [POStatusID] int,
  [DateAdded] datetime,
  [AddedBy] int,
  [DateModified] datetime,
  [ModifiedBy] int,
  [DateDeleted] datetime,
  [DeletedBy] int,
  [ProductId] int,
  [ProductModel] nvarchar(25),
  [BidItemId] int,
  [BidId] int,
  [BidNumber] int,
  [BidName] nvarchar(80),
  [MfgNumber] nvarchar(100),
  [MfgName] nvarchar(100),
  [Description] varchar(100),
  [Notes] nvarchar(50),
  [Quantity] float,
  [UnitCost] money,
  [UnitType] char(2),
  [TotalCost] money,
  [TrackingNumber] nvarchar(150),
  [IsReceived] bit,
  [ReceivedQty] float,
  [BackOrderQty] float
);
CREATE TABLE [PurchaseOrderHeader] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsDeleted] bit,
  [Name] nvarchar(100),
  [POBatchID] int,
  [POStatusID] int,
  [POViewTypeID] int,
  [Location] nvarchar(25),
  [DateCreated] datetime,
  [CreatedBy] int,
  [DateModified] datetime,
  [ModifiedBy] int,
  [DateDeleted] datetime,
  [DeletedBy] int,
  [IsBidPO] bit,
  [PrimaryBidId] int,
  [Supplier] nvarchar(70),
  [Notes] nvarchar(150),
  [DueDate] datetime,
  [DateFirstPrint] datetime,
  [FirstPrintBy] int,
  [DateRePrint] datetime,
  [RePrintBy] int,
  [IsShowCost] bit,
  [ShipDestinationId] int,
  [TrackingNumber] nvarchar(150),
  [DocPrinted] nvarchar(2500)
);
CREATE TABLE [PurchaseOrderStatus] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [StatusKey] int,
  [StatusName] varchar(25),
  [POItem] varchar(10),
  [AppCommand] varchar(25)
);
CREATE TABLE [QBOToken] (
  [Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CompanyID] nvarchar(50),
  [ApplicationToken] nvarchar,
  [AccessToken] nvarchar,
  [AccessTokenSecret] nvarchar,
  [DataSource] nvarchar
);
CREATE TABLE [Role] (
  [RoleId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RoleName] varchar(100)
);
CREATE TABLE [RoomName] (
  [RoomNameId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RoomName] nvarchar(50),
  [Description] varchar(100),
  [CampusId] int
);
CREATE TABLE [RoomNote] (
  [RoomNoteID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Description] varchar(50),
  [Summary] varchar
);
CREATE TABLE [SalesStage] (
  [SalesStageID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [SalesStage] varchar(100),
  [Probability] int
);
CREATE TABLE [SentPoHistory] (
  [SentPoHistoryId] INTEGER PRIMARY KEY AUTOINCREMENT
);
CREATE TABLE [SubCategory] (
  [SubCategoryId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(50),
  [Ordering] int,
  [IsVisible] bit,
  [ParentCategoryId] int,
  [Updated] datetime,
  [Created] datetime,
  [IsInherited] bit,
  [Description] varchar(100)
);
CREATE TABLE [Supplier] (
  [SupplierId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] varchar(200),
  [CompanyName] varchar(200),
  [Salutation] varchar(15),
  [FirstName] varchar(25),
  [MiddleName] varchar(5),
  [LastName] varchar(25),
  [Suffix] varchar(50),
  [Address] varchar(225),
  [City] varchar(35),
  [State] varchar(25),
  [PostalCode] varchar(15),
  [Country] varchar(35),
  [Phone] varchar(25),
  [Fax] varchar(25),
  [Mobile] varchar(25),
  [AltPhone] varchar(25),
  [Email] varchar(1025),
  [Contact] varchar(45),
  [AltContact] varchar(45),
  [QBId] varchar(25),
  [QBOId] varchar(100),
  [AccountNo] varchar(25),
  [Notes] varchar(250),
  [Rank] int
);
CREATE TABLE [SystemName] (
  [SystemNameId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [SystemName] nvarchar(50),
  [Code] nvarchar(3),
  [Rank] int,
  [Description] nvarchar(100)
);
CREATE TABLE [Tax] (
  [TaxId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(50)
);
CREATE TABLE [TaxCategory] (
  [TaxCategoryId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(50)
);
CREATE TABLE [TaxRate] (
  [TaxRateID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [TaxRate] decimal,
  [Description] varchar(250),
  [TaxGroup] varchar(150),
  [TaxRateA] decimal,
  [TaxDescA] varchar(250),
  [QBfullNameA] varchar(150),
  [TaxRateB] decimal,
  [TaxDescB] varchar(250),
  [QBfullNameB] varchar(150),
  [TaxRateC] decimal,
  [TaxDescC] varchar(250),
  [QBfullNameC] varchar(150),
  [TaxRateD] decimal,
  [TaxDescD] varchar(250),
  [QBfullNameD] varchar(150)
);
CREATE TABLE [TaxRegion] (
  [TaxRegionId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [StateProvinceId] int,
  [CountryId] int,
  [ZipPostalCode] nvarchar(50)
);
CREATE TABLE [TaxValue] (
  [TaxValueId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Percentage] float,
  [TaxId] int,
  [TaxCategoryId] int,
  [TaxRegionId] int
);
CREATE TABLE [Tier] (
  [TierId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(20),
  [Description] nvarchar(50)
);
CREATE TABLE [UnitMeasure] (
  [UnitMeasureID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UnitMeasureName] char(2)
);
CREATE TABLE [UserJobStatus] (
  [UserJobStatusID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserName] varchar(200),
  [JobStatus] varchar(1),
  [AllowUse] bit,
  [SendChange] bit,
  [LockNotify] bit,
  [JobLineStatus] varchar(2)
);
CREATE TABLE [UserRole] (
  [UserRoleId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserId] int,
  [RoleId] int
);
CREATE TABLE [Users] (
  [UserId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserName] varchar(200),
  [UserPassword] varchar(200),
  [FullName] varchar(200),
  [IsActive] bit,
  [UserEmail] varchar(200),
  [DateCreated] smalldatetime,
  [AccessAll] bit,
  [EnforcePrices] bit,
  [MaxAdjCable] decimal,
  [MaxAdjProgram] decimal,
  [MaxAdjDesign] decimal,
  [MaxAdjShipping] decimal,
  [MaxAdjTotInstall] decimal,
  [MaxAdjDiscount] decimal,
  [AssignedFolder] nvarchar(500),
  [HideCosts] bit,
  [CrmUserId] nvarchar(50),
  [CrmUsername] nvarchar(30),
  [CrmPassword] nvarchar(200),
  [UserPhone] nvarchar(50)
);
CREATE TABLE [UsersBid] (
  [UsersBidId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserId] int,
  [BidId] int,
  [CanRead] bit,
  [CanUpdate] bit,
  [CanDelete] bit,
  [IsOwner] bit
);
CREATE TABLE [UserSetting] (
  [SettingId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [UserId] int,
  [ParamName] nvarchar(50),
  [ParamValue] nvarchar
);
CREATE TABLE [Warehouse] (
  [WarehouseId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] nvarchar(255),
  [Email] nvarchar(255),
  [Created] datetime,
  [Updated] datetime,
  [IsActive] bit,
  [AddressId] int
);
CREATE TABLE [ZipCode] (
  [ZipCodeId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Zip] nvarchar(20),
  [State] nvarchar(2),
  [City] nvarchar(50)
);
