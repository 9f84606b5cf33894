-- Creates the program's tables and the rows it needs to start and log in; run on the catalog FensaFen_CreateDatabase.sql made (the connection string's Initial Catalog).
-- Columns, types and keys are those the program's SQL reads and writes (cls<table>*.vb, Db*.vb, the 003 adapters and the forms).

CREATE TABLE [aCost] (
    [CostID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CostStartDate] DATETIME NULL,
    [CostEndDate] DATETIME NULL,
    [LocationID] DECIMAL(18,0) NULL,
    [AssetID] DECIMAL(18,0) NULL,
    [CostRate] DECIMAL(29,9) NULL,
    [CostIsActive] BIT NULL,
    [CostTotal] DECIMAL(29,9) NULL
);

CREATE TABLE [aIcon] (
    [IconID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [IconForm] NVARCHAR(MAX) NULL,
    [IconGroup] NVARCHAR(MAX) NULL,
    [IconItem] NVARCHAR(MAX) NULL,
    [IconText] NVARCHAR(MAX) NULL,
    [IconVisible] BIT NULL
);

CREATE TABLE [aImportLinkField] (
    [ImportLinkFieldID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ImportLinkFieldType] NVARCHAR(MAX) NULL,
    [ImportLinkFieldCyrofen] NVARCHAR(MAX) NULL,
    [ImportLinkFieldExcel] NVARCHAR(MAX) NULL
);

CREATE TABLE [aMaintenance] (
    [MaintenanceID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [AssetID] DECIMAL(18,0) NULL,
    [MaintenanceDescription] NVARCHAR(MAX) NULL,
    [MaintenanceSchedule] NVARCHAR(MAX) NULL,
    [MaintenanceDate] DATETIME NULL,
    [MaintenanceNoOfDays] INT NULL,
    [MaintenanceNoOfWeeks] INT NULL,
    [MaintenanceDayOfTheWeek] INT NULL,
    [MaintenanceNoOfMonths] INT NULL,
    [MaintenanceStartDate] DATETIME NULL,
    [MaintenanceNextDate] DATETIME NULL,
    [MaintenanceIsActive] BIT NULL,
    [MaintenanceAssignedTo] DECIMAL(29,9) NULL,
    [MaintenanceInstructions] NVARCHAR(MAX) NULL
);

CREATE TABLE [aMaintenanceAdditional] (
    [MaintenanceAdditionalID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TransactionID] DECIMAL(18,0) NULL,
    [MaintenanceAdditionalAssetLink] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalProject] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalProjectDetail] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalEmployee] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalFuelCard] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalFleetNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalOnHireDate] DATETIME NULL,
    [MaintenanceAdditionalPartNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalCIVNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalDescription] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalModel] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalVIN] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalYear] INT NULL,
    [MaintenanceAdditionalRegPlate] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalChassisNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalEngineNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalSerialNo] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalRegoDate] DATETIME NULL,
    [MaintenanceAdditionalCalibration] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalPlantLocation] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalServiceType] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalServiceInterval] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalLastServiceHr] INT NULL,
    [MaintenanceAdditionalLastServiceKm] INT NULL,
    [MaintenanceAdditionalLastServiceDate] DATETIME NULL,
    [MaintenanceAdditionalNextServiceDue] DATETIME NULL,
    [MaintenanceAdditionalCurrentHr] INT NULL,
    [MaintenanceAdditionalCurrentKm] INT NULL,
    [MaintenanceAdditionalServiceRequired] NVARCHAR(MAX) NULL,
    [MaintenanceAdditionalComment] NVARCHAR(MAX) NULL
);

CREATE TABLE [aRemoveAdditional] (
    [RemoveAdditionlID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TransactionID] DECIMAL(18,0) NULL,
    [RemoveAdditionalJobNumber] NVARCHAR(MAX) NULL,
    [RemoveAdditionalWelderNumber] NVARCHAR(MAX) NULL
);

CREATE TABLE [aTemporyAsset] (
    [TemporyAssetID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TemporyAssetPO] NVARCHAR(MAX) NULL,
    [TemporyAssetCode] NVARCHAR(MAX) NULL,
    [TemporyAssetDescription] NVARCHAR(MAX) NULL,
    [TemporyAssetReceivedDate] DATETIME NULL,
    [TemporyAssetReceivedBy] NVARCHAR(MAX) NULL,
    [TemporyAssetFor] NVARCHAR(MAX) NULL,
    [TemporyAssetPickupDate] DATETIME NULL,
    [TemporyAssetPickupBy] NVARCHAR(MAX) NULL,
    [TemporyAssetIsActive] BIT NULL
);

CREATE TABLE [aTransactionInfo] (
    [TransactionInfoID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TransactionID] BIGINT NULL,
    [CustomerID] BIGINT NULL,
    [TransactionInfoNumber] VARCHAR(MAX) NULL,
    [TransactionInfoMachine] VARCHAR(MAX) NULL,
    [TransactionInfoAirHumidity] VARCHAR(MAX) NULL,
    [TransactionInfoFilterType] VARCHAR(MAX) NULL,
    [TransactionInfoDirtyWetWgt] DECIMAL(29,9) NULL,
    [TransactionInfoDirtyDriedWgt] DECIMAL(29,9) NULL,
    [TransactionInfoDirtyDriedBackPressure] DECIMAL(29,9) NULL,
    [TransactionInfoDirtyDriedHumidity] DECIMAL(29,9) NULL,
    [TransactionInfoCleanDriedWgt] DECIMAL(29,9) NULL,
    [TransactionInfoCleanDriedBackPressure] DECIMAL(29,9) NULL,
    [TransactionInfoCleanDriedHumidity] DECIMAL(29,9) NULL,
    [TransactionInfoStartHours] DECIMAL(29,9) NULL,
    [TransactionInfoEndHours] DECIMAL(29,9) NULL,
    [TransactionInfoModel] NVARCHAR(MAX) NULL
);

CREATE TABLE [DiscrepancyStatus] (
    [DiscrepancyStatusID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DiscrepancyStatusDescription] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaAsset] (
    [AssetID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LocationID] BIGINT NULL,
    [DepartmentID] BIGINT NULL,
    [AssetSerialNo] NVARCHAR(MAX) NULL,
    [ConditionID] BIGINT NULL,
    [AssetAdditionalInfo] NVARCHAR(MAX) NULL,
    [MaintenanceID] BIGINT NULL,
    [AssetUserDefined1] NVARCHAR(MAX) NULL,
    [AssetUserDefined3] NVARCHAR(MAX) NULL,
    [AssetUserDefined2] NVARCHAR(MAX) NULL,
    [AssetUserDefined4] NVARCHAR(MAX) NULL,
    [AssetUserDefined5] NVARCHAR(MAX) NULL,
    [AssetUserDefined6] NVARCHAR(MAX) NULL,
    [AssetUserDefined7] INT NULL,
    [AssetUserDefined8] INT NULL,
    [AssetUserDefined9] INT NULL,
    [AssetUserDefined10] INT NULL,
    [AssetUserDefined11] DATETIME NULL,
    [AssetUserDefined12] DATETIME NULL,
    [AssetUserDefined13] DATETIME NULL,
    [AssetUserDefined14] DATETIME NULL,
    [AssetUserDefined15] DATETIME NULL,
    [AssetTypeID] BIGINT NULL,
    [AssetNo] NVARCHAR(MAX) NULL,
    [AssetIsDisposed] BIT NULL,
    [AssetPicture] VARBINARY(MAX) NULL,
    [AssetIsMaintained] BIT NULL,
    [AssetDueBackDate] DATETIME NULL,
    [AssetIsCheckedOut] BIT NULL,
    [AssetNextMaintenance] DATETIME NULL,
    [AssetIsConsumable] BIT NULL,
    [AssetCategoryCode] NVARCHAR(MAX) NULL,
    [AssetItemCode] DECIMAL(29,9) NULL,
    [AssetItemBarCode] NVARCHAR(MAX) NULL,
    [AssetGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [AssetRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaAssetAttachment] (
    [AssetAttachmentID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AssetID] BIGINT NULL,
    [AssetAttachmentFileName] NVARCHAR(MAX) NULL,
    [AttachmentTypeID] BIGINT NULL
);

CREATE TABLE [eaAssetCategory] (
    [AssetCategoryID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AssetCategoryDescription] NVARCHAR(MAX) NULL,
    [AssetCategoryIsActive] BIT NULL,
    [AssetCategoryCode] NVARCHAR(MAX) NULL,
    [AssetCategoryGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaAssetType] (
    [AssetTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AssetTypeName] NVARCHAR(MAX) NULL,
    [AssetTypeDescription] NVARCHAR(MAX) NULL,
    [AssetTypeModel] NVARCHAR(MAX) NULL,
    [AssetTypeLength] INT NULL,
    [AssetTypeWidth] INT NULL,
    [AssetTypeHeight] INT NULL,
    [AssetTypeWeight] INT NULL,
    [AssetTypeCheckoutLength] INT NULL,
    [AssetCategoryID] BIGINT NULL,
    [AssetManufacturerID] INT NULL,
    [CompanyID] BIGINT NULL,
    [AssetTypeIsActive] BIT NULL,
    [AssetTypeGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaCheckOutFrequency] (
    [CheckOutFrequencyID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ContactID] DECIMAL(18,0) NULL,
    [CheckOutFrequencyDateTime] DATETIME NULL,
    [CheckOutFrequencyIsMorning] BIT NULL
);

CREATE TABLE [eaCondition] (
    [ConditionID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ConditionDescription] NVARCHAR(MAX) NULL,
    [ConditionIsActive] BIT NULL,
    [ConditionGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaConsume] (
    [ConsumeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [JobID] BIGINT NULL,
    [AssetID] BIGINT NULL,
    [Quantity] BIGINT NULL,
    [AssetIsConsumable] BIT NULL,
    [ConsumeGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [ConsumeRowVersion] ROWVERSION NOT NULL,
    [ConsumedDate] DATETIME NULL,
    [LocationName] NVARCHAR(MAX) NULL,
    [LocationID] BIGINT NULL,
    [ContactID] BIGINT NULL
);

CREATE TABLE [eaDepreciation] (
    [DepreciationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DepreciationPurchaseOrder] NVARCHAR(MAX) NULL,
    [DepreciationBeginDate] DATETIME NULL,
    [DepreciationPurchaseDate] DATETIME NULL,
    [DepreciationLastDepreciationDate] DATETIME NULL,
    [DepreciationPurchaseCost] MONEY NULL,
    [DepreciationSalvageValue] MONEY NULL,
    [AssetID] BIGINT NULL,
    [DepreciationPeriod] INT NULL,
    [DepreciationCurrentValue] MONEY NULL
);

CREATE TABLE [eaDepreciationClass] (
    [DepreciationClassID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DepreciationClassName] NVARCHAR(MAX) NULL,
    [DepreciationClassMethodID] BIGINT NULL,
    [DepreciationClassPercentage] INT NULL,
    [DepreciationClassYears] INT NULL,
    [DepreciationClassMonths] INT NULL,
    [GLCode] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaDepreciationClassMethod] (
    [DepreciationClassMethodID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DepreciationClassMethodDescription] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaDiscrepancy] (
    [DiscrepancyID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LocationID] BIGINT NULL,
    [DiscrepancyStatusID] BIGINT NULL,
    [DiscrepancyAssetNo] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaImportLog] (
    [ImportLogID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ImportLogAssetNo] VARCHAR(MAX) NULL,
    [ImportLogDescription] VARCHAR(MAX) NULL,
    [ImportLogDate] DATETIME NULL
);

CREATE TABLE [eaJob] (
    [JobID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [JobDate] DATETIME NULL,
    [JobCode] NVARCHAR(MAX) NULL,
    [JobNumber] NVARCHAR(MAX) NULL,
    [JobDescription] NVARCHAR(MAX) NULL,
    [JobIsActive] BIT NULL,
    [ContactID] BIGINT NULL,
    [AssetID] BIGINT NULL,
    [JobGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [JobRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaLocation] (
    [LocationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SiteID] BIGINT NULL,
    [LocationName] NVARCHAR(MAX) NULL,
    [LocationDescription] NVARCHAR(MAX) NULL,
    [LocationNotes] NVARCHAR(MAX) NULL,
    [LocationIsActive] BIT NULL,
    [LocationGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [SRMLcID] INT NULL,
    [SRMLcCode] NVARCHAR(MAX) NULL,
    [SRMAreaNo] INT NULL,
    [SRMXKO] INT NULL,
    [SRMYKO] INT NULL,
    [SRMZKO] INT NULL,
    [SRMSide] INT NULL
);

CREATE TABLE [eaMaintenance] (
    [MaintenanceID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MaintenanceInstructions] NVARCHAR(MAX) NULL,
    [MaintenanceOccursID] BIGINT NULL,
    [MaintenanceStartDate] DATETIME NULL,
    [MaintenanceAssignedToID] INT NULL,
    [MaintenanceWarrantyEnds] DATETIME NULL,
    [MaintenanceWarrantyBegins] DATETIME NULL,
    [MaintenanceWarrantyProvider] NVARCHAR(MAX) NULL,
    [MaintenanceIsActive] BIT NULL
);

CREATE TABLE [eaMaintenanceAdditional] (
    [MaintenanceAdditionalID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [AdditionalDateTime] DATETIME NULL,
    [MaintenanceDateTime] DATETIME NULL,
    [AssetID] DECIMAL(18,0) NULL,
    [AdditionalNote] NVARCHAR(MAX) NULL,
    [AdditionalGroupID] UNIQUEIDENTIFIER NULL,
    [AdditionalAction] NVARCHAR(MAX) NULL,
    [AdditionalAssignTo] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaMaintenanceOccurs] (
    [MaintenanceOccursID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MaintenanceOccursDescription] NVARCHAR(50) NULL,
    [MaintenanceOccursNoOfDays] INT NULL,
    [MaintenanceOccursNoOfMonths] INT NULL,
    [MaintenanceOccursIsActive] BIT NULL,
    [MaintenanceOccursNoOfWeeks] INT NULL,
    [MaintenanceOccursDayOfTheWeek] INT NULL,
    [MaintenanceOccursUseMonthMethod1] BIT NULL,
    [MaintenanceOccursTabSelected] INT NULL
);

CREATE TABLE [eaMissingStock] (
    [MissingStockID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AssetID] BIGINT NULL,
    [MissingStockLocationID] INT NULL
);

CREATE TABLE [eaMobileAudit] (
    [MobileAuditID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileAuditAssetNo] NVARCHAR(50) NULL,
    [MobileAuditTypeID] INT NULL,
    [MobileAuditSiteCode] NVARCHAR(50) NULL,
    [MobileAuditLocationCode] NVARCHAR(50) NULL,
    [MobileAuditQty] INT NULL
);

CREATE TABLE [eaMobileCheckIn] (
    [MobileCheckInID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileCheckInAssetNo] NVARCHAR(MAX) NULL,
    [MobileCheckInScannedDate] DATETIME NULL,
    [MobileCheckInGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [MobileCheckInRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaMobileCheckOut] (
    [MobileCheckOutID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ContactID] BIGINT NULL,
    [MobileCheckOutAssetNo] NVARCHAR(MAX) NULL,
    [MobileCheckOutDueDate] DATETIME NULL,
    [MobileCheckOutScannedDate] DATETIME NULL,
    [MobileCheckOutGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [MobileCheckOutRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaMobileDispose] (
    [MobileDisposeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileDisposeAssetNo] NVARCHAR(MAX) NULL,
    [ReasonID] BIGINT NULL
);

CREATE TABLE [eaMobileInvCheckIn] (
    [MobileInvCheckInID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileInvCheckInAssetNo] VARCHAR(MAX) NULL,
    [MobileInvCheckInScannedDate] DATETIME NULL,
    [MobileInvCheckInQty] DECIMAL(29,9) NULL,
    [MobileInvCheckInSite] VARCHAR(MAX) NULL,
    [MobileInvCheckInLocation] VARCHAR(MAX) NULL,
    [MobileInvCheckInGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [MobileInvCheckInRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaMobileInvCheckOut] (
    [MobileInvCheckOutID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ContactID] BIGINT NULL,
    [MobileInvCheckOutAssetNo] VARCHAR(MAX) NULL,
    [MobileInvCheckOutDueDate] DATETIME NULL,
    [MobileInvCheckOutScannedDate] DATETIME NULL,
    [MobileInvCheckOutQty] DECIMAL(29,9) NULL,
    [MobileInvCheckOutSite] VARCHAR(MAX) NULL,
    [MobileInvCheckOutLocation] VARCHAR(MAX) NULL,
    [MobileInvCheckOutGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [MobileInvCheckOutRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaMobileMaintenance] (
    [MobileMaintenanceID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileMaintenanceAssetNo] NVARCHAR(MAX) NULL,
    [MobileMaintenanceNotes] NVARCHAR(MAX) NULL,
    [MobileMaintenanceCompletionDate] DATETIME NULL,
    [ConditionID] BIGINT NULL,
    [ContactID] BIGINT NULL,
    [CustomerID] INT NULL,
    [MaintenanceNumber] NVARCHAR(MAX) NULL,
    [MaintenanceMachine] NVARCHAR(MAX) NULL,
    [MaintenanceFilterType] NVARCHAR(MAX) NULL,
    [MaintenanceAirHumidity] DECIMAL(29,9) NULL,
    [MaintenanceDirtyWetWgt] DECIMAL(29,9) NULL,
    [MaintenanceDirtyDriedWgt] DECIMAL(29,9) NULL,
    [MaintenanceDirtyDriedBackPressure] DECIMAL(29,9) NULL,
    [MaintenanceDirtyDriedHumidity] DECIMAL(29,9) NULL,
    [MaintenanceCleanDriedWgt] DECIMAL(29,9) NULL,
    [MaintenanceCleanDriedBackPressure] DECIMAL(29,9) NULL,
    [MaintenanceCleanDriedHumidity] DECIMAL(29,9) NULL,
    [MaintenanceStartHours] DECIMAL(29,9) NULL,
    [MaintenanceEndHours] DECIMAL(29,9) NULL
);

CREATE TABLE [eaMobileMove] (
    [eaMobileMoveID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [eaMobileMoveAssetNo] NVARCHAR(MAX) NULL,
    [eaMobileMoveSiteCode] NVARCHAR(MAX) NULL,
    [eaMobileMoveLocationCode] NVARCHAR(MAX) NULL,
    [eaMobileMoveIsConsumable] BIT NULL,
    [eaMobileMoveQuantity] INT NULL,
    [eaMobileMoveFromSite] NVARCHAR(MAX) NULL,
    [eaMobileMoveFromLocation] NVARCHAR(MAX) NULL,
    [eaMobileMoveGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [eaMobileMoveRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaMobileNewAsset] (
    [MobileNewAssetID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NewAssetNo] NVARCHAR(50) NULL,
    [NewAssetTypeCode] NVARCHAR(50) NULL,
    [NewAssetSiteBarcode] NVARCHAR(50) NULL,
    [NewAssetLocationCode] NVARCHAR(50) NULL,
    [NewAssetDescription] NVARCHAR(50) NULL,
    [NewAssetSerialNo] NVARCHAR(50) NULL,
    [NewAssetDepartmentCode] NVARCHAR(50) NULL
);

CREATE TABLE [eaMobileNewAssetType] (
    [MobileNewAssetTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NewAssetTypeBarcode] NVARCHAR(50) NULL,
    [NewAssetTypeDescription] NVARCHAR(50) NULL,
    [NewCODuration] INT NULL,
    [AssetCategoryID] BIGINT NULL
);

CREATE TABLE [eaMobileNewLocations] (
    [MobileNewLocationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MobileNewLocationCode] NVARCHAR(50) NULL,
    [SiteID] BIGINT NULL
);

CREATE TABLE [eaReason] (
    [ReasonID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReasonDescription] NVARCHAR(MAX) NULL,
    [ReasonNo] INT NULL,
    [ReasonGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaRegion] (
    [RegionID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [RegionName] VARCHAR(MAX) NULL,
    [RegionDescription] VARCHAR(MAX) NULL,
    [RegionNote] VARCHAR(MAX) NULL,
    [RegionIsActive] BIT NULL,
    [RegionGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaScanned] (
    [ScannedID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ScannedMachine] NVARCHAR(MAX) NULL,
    [AssetID] DECIMAL(18,0) NULL,
    [ScannedIsCheckOut] BIT NULL
);

CREATE TABLE [eaSite] (
    [SiteID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SiteName] NVARCHAR(MAX) NULL,
    [SiteDescription] NVARCHAR(MAX) NULL,
    [SiteNotes] NVARCHAR(MAX) NULL,
    [SiteIsActive] BIT NULL,
    [ZoneID] BIGINT NULL,
    [SiteConnectionString] NVARCHAR(MAX) NULL,
    [SiteGUID] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [SiteIsHQ] BIT NULL
);

CREATE TABLE [eaTransaction] (
    [TransactionID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TransactionDate] DATETIME NULL,
    [TransactionLocationToID] BIGINT NULL,
    [TransactionLocationFromID] BIGINT NULL,
    [AssetID] BIGINT NULL,
    [UserID] BIGINT NULL,
    [ReasonID] BIGINT NULL,
    [TransactionComments] NVARCHAR(MAX) NULL,
    [TransactionTypeID] BIGINT NULL,
    [TransactionPO] NVARCHAR(MAX) NULL,
    [TransactionInvoice] NVARCHAR(MAX) NULL,
    [TransactionAssignedTo] INT NULL,
    [TransactionCost] INT NULL,
    [TransactionAssignedType] NVARCHAR(MAX) NULL,
    [ContactID] BIGINT NULL,
    [TransactionIsCurrent] BIT NULL,
    [TransactionIsCost] BIT NULL,
    [TransactionIsUpdated] BIT NULL,
    [TransactionDue] DATETIME NULL,
    [TransactionGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [TransactionRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [eaTransactionTypes] (
    [TransactionTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TransactionTypeDescription] NVARCHAR(MAX) NULL,
    [TransactionTypeNo] NVARCHAR(MAX) NULL,
    [TransactionTypeGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [eaTransferTemp] (
    [eaTranferTempID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [eaTranferTempType] INT NULL,
    [eaTranferTempAssetNo] NVARCHAR(50) NULL,
    [eaTranferTempDate] DATETIME NULL,
    [eaTranferTempContactID] INT NULL,
    [eaTranferTempDueDate] DATETIME NULL
);

CREATE TABLE [eaWarningTemp] (
    [WarningTempID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [WarningTempAssetNumber] NVARCHAR(MAX) NULL,
    [WarningTempInventoryID] INT NULL,
    [WarningTempLocationID] INT NULL,
    [WarningTempDate] DATETIME NULL,
    [WarningTempMachine] NVARCHAR(MAX) NULL
);

CREATE TABLE [eaZone] (
    [ZoneID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [RegionID] BIGINT NULL,
    [ZoneName] VARCHAR(MAX) NULL,
    [ZoneDescription] VARCHAR(MAX) NULL,
    [ZoneNote] VARCHAR(MAX) NULL,
    [ZoneIsActive] BIT NULL,
    [ZoneGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [iBookingSchedule] (
    [BookingID] DECIMAL(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BookingDateTime] DATETIME NULL,
    [ContactID] DECIMAL(18,0) NULL,
    [BookingReturnDate] DATETIME NULL,
    [BookingIsReturn] BIT NULL,
    [BookingEnteredBy] DECIMAL(29,9) NULL,
    [BookingIsCancelled] BIT NULL,
    [JobID] DECIMAL(18,0) NULL,
    [BookingIsComplete] BIT NULL
);

CREATE TABLE [iInventory] (
    [InventoryID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [InventoryMinStockQty] INT NULL,
    [InventoryMaxStockQty] INT NULL,
    [InventoryReorderStockQty] INT NULL,
    [InventoryPackedQty] INT NULL,
    [InventoryInStockQty] INT NULL,
    [AssetID] DECIMAL(29,9) NULL,
    [InventoryUnit] VARCHAR(MAX) NULL,
    [InventoryCost] DECIMAL(29,9) NULL,
    [LocationID] DECIMAL(29,9) NULL,
    [DepartmentID] DECIMAL(29,9) NULL,
    [InventorySync] NVARCHAR(MAX) NULL,
    [InventoryGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [InventoryRowVersion] ROWVERSION NOT NULL,
    [SRMGoodsID] INT NULL
);

CREATE TABLE [ilnkBookingAsset] (
    [lnkBookingAssetID] DECIMAL(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AssetInventoryID] DECIMAL(18,0) NULL,
    [LocationID] DECIMAL(18,0) NULL,
    [BookingID] DECIMAL(18,0) NULL,
    [lnkBookingAssetIsActive] BIT NULL,
    [lnkBookingAssetQty] DECIMAL(29,9) NULL,
    [lnkBookingAssetEnteredBy] DECIMAL(29,9) NULL,
    [lnkBookingAssetIsConsumable] BIT NULL,
    [lnkBookingReturnQty] DECIMAL(29,9) NULL,
    [lnkBookingIsCheckedOut] BIT NULL,
    [lnkBookingCheckedOutQty] DECIMAL(29,9) NULL,
    [InventoryID] DECIMAL(18,0) NULL,
    [AssetID] DECIMAL(18,0) NULL
);

CREATE TABLE [iMobileInventoryTemp] (
    [TempID] DECIMAL(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ContactID] DECIMAL(18,0) NULL,
    [TempAssetNo] VARCHAR(MAX) NULL,
    [TempScannedDate] DATETIME NULL,
    [TempQty] INT NULL,
    [TempSite] VARCHAR(MAX) NULL,
    [TempLocation] VARCHAR(MAX) NULL,
    [TempIsCheckIn] BIT NULL
);

CREATE TABLE [iReOrder] (
    [ReOrderID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReOrderDate] DATETIME NULL
);

CREATE TABLE [iReOrderDetail] (
    [ReOrderDetailID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReOrderID] BIGINT NULL,
    [ReOrderDetailLocation] NVARCHAR(MAX) NULL,
    [ReOrderDetailPartNo] NVARCHAR(MAX) NULL,
    [ReOrderDetailPartDescription] NVARCHAR(MAX) NULL,
    [ReOrderDetailManufacturer] NVARCHAR(MAX) NULL,
    [ReOrderDetailManufacturerPartNo] NVARCHAR(MAX) NULL,
    [ReOrderDetailPackQty] INT NULL,
    [ReOrderDetailMinOrderQty] INT NULL,
    [ReOrderDetailUOM] VARCHAR(MAX) NULL,
    [ReOrderDetailPrice] DECIMAL(29,9) NULL,
    [ReOrderDetailQtyOnHand] INT NULL,
    [ReOrderDetailComments] NVARCHAR(MAX) NULL,
    [ReOrderInventoryID] BIGINT NULL,
    [ReOrderDetailDate] DATETIME NULL,
    [ReOrderDetailCheckedIn] INT NULL,
    [ReOrderDetailDone] BIT NULL
);

CREATE TABLE [iTax] (
    [TaxID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TaxAmount] MONEY NULL
);

CREATE TABLE [jJobs] (
    [JobID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [JobNumber] VARCHAR(MAX) NULL,
    [JobDate] DATETIME NULL,
    [JobIsActive] BIT NULL,
    [JobDescription] VARCHAR(MAX) NULL,
    [CompanyID] BIGINT NULL,
    [ContactID] BIGINT NULL,
    [JobGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [JobRowVersion] ROWVERSION NOT NULL
);

CREATE TABLE [rptSAPExport] (
    [SAPExportID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [SAPExportCtreated] DATETIME NULL,
    [SAPExportCode] NVARCHAR(MAX) NULL,
    [SAPExportDescription] NVARCHAR(MAX) NULL,
    [SAPExportQuantity] INT NULL
);

CREATE TABLE [tInspection] (
    [InspectionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [AssetID] INT NULL,
    [InspectionDate] DATETIME NULL,
    [InspectionKey] NVARCHAR(MAX) NULL,
    [InspectionValue] NVARCHAR(MAX) NULL,
    [UserID] INT NULL
);

CREATE TABLE [tInspectionKey] (
    [InspectionKeyID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [InspectionKey] NVARCHAR(MAX) NULL,
    [InspectionKeyIsActive] BIT NULL
);

CREATE TABLE [tInspectionTemplate] (
    [InspectionTemplateID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [InspectionTemplateHeader] NVARCHAR(MAX) NULL,
    [InspectionTemplateOrder] INT NULL,
    [InspectionTemplateKey] NVARCHAR(MAX) NULL,
    [InspectionTemplateValue] NVARCHAR(MAX) NULL,
    [InspectionTemplateDefault] NVARCHAR(MAX) NULL,
    [InspectionTemplateIsActive] BIT NULL
);

CREATE TABLE [xAddresses] (
    [AddressID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AddressLine1] NVARCHAR(MAX) NULL,
    [AddressLine2] NVARCHAR(MAX) NULL,
    [SuburbID] BIGINT NULL,
    [StateID] BIGINT NULL,
    [AddressTypeID] BIGINT NULL,
    [PostcodeID] BIGINT NULL,
    [CountryID] BIGINT NULL,
    [CompanyID] BIGINT NULL
);

CREATE TABLE [xAddressTypes] (
    [AddressTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AddressTypeName] NVARCHAR(50) NULL,
    [AddressTypeShow] BIT NULL
);

CREATE TABLE [xAttachment] (
    [AttachmentID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AttachmentFileName] NVARCHAR(MAX) NULL,
    [AttachmentTypeID] BIGINT NULL,
    [ContactID] BIGINT NULL
);

CREATE TABLE [xAttachmentType] (
    [AttachmentTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AttachmentTypeDescription] NVARCHAR(MAX) NULL
);

CREATE TABLE [xCompanies] (
    [CompanyID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CompanyCode] NVARCHAR(MAX) NULL,
    [CompanyName] NVARCHAR(MAX) NULL,
    [CompanyABN] NVARCHAR(MAX) NULL,
    [CompanyDate] DATETIME NULL,
    [CompanyIsActive] BIT NULL,
    [CompanyNote] NVARCHAR(MAX) NULL,
    [CompanyTypeID] BIGINT NULL,
    [CompanyWebsite] NVARCHAR(MAX) NULL,
    [CompanyGUID] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [xCompanyTypes] (
    [CompanyTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CompanyTypeName] NVARCHAR(MAX) NULL,
    [CompanyTypeShow] BIT NULL
);

CREATE TABLE [xConfigurations] (
    [ConfigurationKey] NVARCHAR(255) NOT NULL PRIMARY KEY,
    [ConfigurationValue] NVARCHAR(MAX) NULL,
    [ConfigurationPC] NVARCHAR(MAX) NULL
);

CREATE TABLE [xContacts] (
    [ContactID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ContactCode] NVARCHAR(MAX) NULL,
    [ContactPosition] NVARCHAR(MAX) NULL,
    [ContactFirstName] NVARCHAR(MAX) NULL,
    [ContactLastName] NVARCHAR(MAX) NULL,
    [ContactInitials] NVARCHAR(MAX) NULL,
    [ContactPhone1] NVARCHAR(MAX) NULL,
    [ContactPhone2] NVARCHAR(MAX) NULL,
    [ContactMobile] NVARCHAR(MAX) NULL,
    [ContactFax] NVARCHAR(MAX) NULL,
    [ContactEmail] NVARCHAR(MAX) NULL,
    [ContactNote] NVARCHAR(MAX) NULL,
    [ContactIsActive] BIT NULL,
    [SalutationID] BIGINT NULL,
    [CompanyID] BIGINT NULL,
    [DepartmentID] BIGINT NULL,
    [ContactPicture] VARBINARY(MAX) NULL,
    [ContactIsEmployee] BIT NULL,
    [ContactGUID] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [ContactIsJob] BIT NULL,
    [ContactRFID] NVARCHAR(MAX) NULL
);

CREATE TABLE [xCountries] (
    [CountryID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CountryName] NVARCHAR(MAX) NULL,
    [CountryCode] NVARCHAR(MAX) NULL
);

CREATE TABLE [xDatabase] (
    [DatabaseID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [DatabaseSiteName] NVARCHAR(MAX) NULL,
    [DatabaseName] NVARCHAR(MAX) NULL,
    [DatabaseLocalConnectionString] NVARCHAR(MAX) NULL,
    [DatabaseRemoteConnectionString] NVARCHAR(MAX) NULL,
    [DatabaseSharedFolder] NVARCHAR(MAX) NULL
);

CREATE TABLE [xDefaults] (
    [DefaultID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DefaultKey] NVARCHAR(MAX) NULL,
    [DefaultValue] NVARCHAR(MAX) NULL
);

CREATE TABLE [xDepartment] (
    [DepartmentID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DepartmentCode] NVARCHAR(MAX) NULL,
    [DepartmentName] NVARCHAR(MAX) NULL,
    [DepartmentGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID())
);

CREATE TABLE [xErrorLogging] (
    [LogId] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LogDescription] NVARCHAR(MAX) NULL,
    [LogDate] DATETIME NULL,
    [UserID] BIGINT NULL
);

CREATE TABLE [xFormGrid] (
    [FormGridID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [FormName] NVARCHAR(MAX) NULL,
    [FormGridName] NVARCHAR(MAX) NULL,
    [FormGridColumName] NVARCHAR(MAX) NULL,
    [FormGridColumVisible] BIT NULL,
    [FormGridColumSort] BIT NULL,
    [FormGridColumOrder] INT NULL,
    [FormGridIsActive] BIT NULL,
    [FormGridMachineName] NVARCHAR(MAX) NULL,
    [FormGridColumWidth] INT NULL
);

CREATE TABLE [xForms] (
    [FormsID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [FormsName] NVARCHAR(MAX) NULL,
    [FormsObjectName] NVARCHAR(MAX) NULL,
    [FormsObjectProperty] NVARCHAR(MAX) NULL,
    [FormsObjectValue] NVARCHAR(MAX) NULL,
    [FormsMachineName] NVARCHAR(MAX) NULL,
    [AccessID] NVARCHAR(MAX) NULL,
    [FormsDisplayName] NVARCHAR(MAX) NULL,
    [FormsObjectDisplayName] NVARCHAR(MAX) NULL
);

CREATE TABLE [xLicenses] (
    [LicenseKey] NVARCHAR(255) NOT NULL PRIMARY KEY,
    [LicenseValue] NVARCHAR(MAX) NULL,
    [LicenseDate] DATETIME NULL
);

CREATE TABLE [xLicenseServer] (
    [LicenseServerKey] NVARCHAR(255) NOT NULL PRIMARY KEY,
    [LicenseServerValue] NVARCHAR(MAX) NULL,
    [LicenseServerDate] DATETIME NULL
);

CREATE TABLE [xLogo] (
    [Logo] VARBINARY(MAX) NULL,
    [LinkID] BIGINT NULL
);

CREATE TABLE [xPostcodes] (
    [PostcodeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PostcodeNumber] NVARCHAR(MAX) NULL
);

CREATE TABLE [xPrivileges] (
    [PrivilegeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PrivilegeLevel] INT NULL,
    [PrivilegeDescription] NVARCHAR(MAX) NULL
);

CREATE TABLE [xSalutation] (
    [SalutationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SalutationName] NVARCHAR(MAX) NULL
);

CREATE TABLE [xStates] (
    [StateID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StateName] NVARCHAR(MAX) NULL
);

CREATE TABLE [xStatus] (
    [StatusID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StatusName] NVARCHAR(MAX) NULL
);

CREATE TABLE [xSuburbs] (
    [SuburbID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SuburbName] NVARCHAR(MAX) NULL
);

CREATE TABLE [xUsers] (
    [UserID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserName] NVARCHAR(MAX) NULL,
    [UserPassword] NVARCHAR(MAX) NULL,
    [UserIsActive] BIT NULL,
    [PrivilegeID] BIGINT NULL,
    [UserGuid] UNIQUEIDENTIFIER NULL DEFAULT (NEWID()),
    [DomainUser] NVARCHAR(MAX) NULL
);

-- The administrator: the login checks xUsers joined to xPrivileges (clsxUsers.GetDatasetLogon); PrivilegeLevel 1 is Permission.Admin;
-- the password is kept as typed, as frmUserEdit stores it.
INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (1, N'Administrator');
-- The other levels the main window knows (ApplicationVariables.Permission), offered to new users in frmUserEdit.
INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (2, N'User');
INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (3, N'Viewer');
INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (4, N'Power User');
INSERT INTO [xPrivileges] ([PrivilegeLevel], [PrivilegeDescription]) VALUES (5, N'Super User');

-- The company types the Contacts items open (Employees are the Internal company's contacts).
INSERT INTO [xCompanyTypes] ([CompanyTypeName], [CompanyTypeShow]) VALUES (N'Internal', 1);
INSERT INTO [xCompanyTypes] ([CompanyTypeName], [CompanyTypeShow]) VALUES (N'Customer', 1);
INSERT INTO [xCompanyTypes] ([CompanyTypeName], [CompanyTypeShow]) VALUES (N'Supplier', 1);
INSERT INTO [xCompanyTypes] ([CompanyTypeName], [CompanyTypeShow]) VALUES (N'Manufacturer', 1);
INSERT INTO [xUsers] ([UserName], [UserPassword], [UserIsActive], [PrivilegeID], [DomainUser])
    SELECT N'admin', N'admin', 1, [PrivilegeID], N'' FROM [xPrivileges] WHERE [PrivilegeLevel] = 1;

-- The name the screens give locations (the main window's Location items, the consumable report's label).
INSERT INTO [xConfigurations] ([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES (N'Location', N'Location', N'');
-- One maintenance schedule per asset: the version 2 asset editor reads this as a Boolean when it opens (CBool, no default).
INSERT INTO [xConfigurations] ([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES (N'MaintenanceMultiple', N'False', N'');
-- The password that, typed or scanned on the front-end (kiosk) screen, returns this machine to the main window
-- (Settings.Mode "0"); without it the kiosk has no way back. Change it under Configurations - Application.
INSERT INTO [xConfigurations] ([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES (N'PasswordChangeMode', N'changemode', N'');

-- The transaction types: the screens find a type by its number (getTransactionTypeID(n), the enums in
-- Enumerations.Transactions.vb) and the reports filter on the same numbers as TransactionTypeID
-- (3 check out, 4 check in, 6 dispose), so each row's ID is its number.
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Maintenance', N'1');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Move', N'2');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Check Out', N'3');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Check In', N'4');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Adjustment', N'5');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Dispose', N'6');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Recall', N'7');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Missing Location', N'8');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Found Location', N'9');
INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (N'Asset Location Change', N'10');

-- The report logo the report viewer reads first (the ReportLogo% row, "file;;Imported"): no file to import, so the reports show no logo.
INSERT INTO [xConfigurations] ([ConfigurationKey], [ConfigurationValue], [ConfigurationPC]) VALUES (N'ReportLogo', N';;Imported', N'');
-- The condition the code gives a new asset (FindConditionID("Good") in the imports and integrations); the asset lists join eaCondition.
INSERT INTO [eaCondition] ([ConditionDescription], [ConditionIsActive]) VALUES (N'Good', 1);
-- The reason every transaction screen writes (FindReasonID("No Reason")): ID and number 1, the reason the audit writes and Dispose selects.
INSERT INTO [eaReason] ([ReasonDescription], [ReasonNo]) VALUES (N'No Reason', 1);
-- The audit's discrepancy kinds, each ID its kind (frmAudit_V2): 1 an unknown asset number, 2 an asset of another location,
-- 3 an asset not scanned when the audit is completed; its lists filter on these descriptions.
INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (N'Unknown Asset');
INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (N'Wrong Location');
INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (N'Missing Asset');
