-- Schema of the store database that this program reads and writes: the tables its SQL names,
-- the tables of the records exchanged with the head office (one column per property of the
-- ServiceImEx entity class of the same name), the views the sales export reads, and the
-- procedures the program executes. Batches are separated by lines holding only GO.

-- Settings read and written by GET_CONFIG_STR / SET_CONFIG_STR. SET_CONFIG_STR relies on the
-- key: its INSERT fails for an item already there, and the UPDATE after it does the work.
CREATE TABLE Config (
    Item varchar(100) PRIMARY KEY,
    Value varchar(255)
)
GO

-- Tables exported to Excel files (ExportData), one row per table.
CREATE TABLE I_TableName (
    TableName varchar(100),
    Name varchar(100),
    KodeFileExport varchar(100),
    FldNoTrans varchar(100),
    LastExport datetime,
    ScheduleExport datetime,
    StsActive smallint
)
GO

-- Head office files imported from Excel (DownloadData, ImportData), one row per file code.
CREATE TABLE I_ExpHOTableName (
    KodeFileExport varchar(100),
    TableName varchar(100),
    Name varchar(100),
    FldNoTrans varchar(100),
    TypeExport varchar(100),
    Priority int,
    StoreLastDownload varchar(100)
)
GO

-- Tables exchanged with the head office.
CREATE TABLE I_BOM (
    ItemId varchar(100),
    ItemIdSrc varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE I_Item (
    ItemId varchar(100),
    EntryDate datetime,
    UpdateDate datetime
)
GO

CREATE TABLE I_ItemCategory (
    CategoryID varchar(100),
    CategoryName varchar(100),
    CategoryType varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE I_ItemCategoryType (
    CategoryType varchar(100),
    CategoryTypeName varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE I_ItemDetail (
    ItemId varchar(100),
    BranchID varchar(100),
    COGS float,
    QtyMin float,
    QtyMax float,
    PersentaseMargin float,
    Margin float,
    SellingPrice float,
    StsSO smallint,
    StsPO smallint,
    StsActive smallint,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    QtySales1 float,
    QtySales2 float,
    QtySales3 float,
    QtySales4 float,
    QtyDemand float,
    StdDev float,
    QtySafety float,
    IdxSeasonal float,
    QtySeasonal float,
    RefDate datetime,
    DirectSupply int,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    SCD int
)
GO

CREATE TABLE I_ItemGroup (
    ItemGroupID varchar(100),
    ItemGroupName varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE I_ItemGrouping (
    ItemGroupID varchar(100),
    ItemID varchar(100)
)
GO

CREATE TABLE I_ItemUnit (
    ItemId varchar(100),
    UOM varchar(100)
)
GO

CREATE TABLE I_ItemZone (
    ItemId varchar(100),
    ZoneId varchar(100),
    SellingPrice float,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    StsSO int,
    StsPO int
)
GO

CREATE TABLE I_UnitOfMeasure (
    UOM varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_AksesGroup (
    AccessGroupID varchar(100),
    AccessGroupName varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_AksesGroupDetail (
    AccessGroupID varchar(100),
    FormName varchar(100),
    AccessView int,
    AccessInsert int,
    AccessUpdate int,
    AccessDelete int,
    AccessPrint int,
    AccessApprove int,
    AccessSpecial int,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_AksesGroupMember (
    AccessGroupID varchar(100),
    GroupMemberID varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_Branch (
    BranchId varchar(100),
    BranchName varchar(100),
    BranchType varchar(100),
    Address varchar(255),
    Phone1 varchar(100),
    Phone2 varchar(100),
    Fax1 varchar(100),
    Fax2 varchar(100),
    Active int,
    PIC varchar(100),
    SubRegionID varchar(100),
    Email varchar(100),
    BranchCategory varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    LeadTime int
)
GO

CREATE TABLE M_BranchDetail (
    ID int IDENTITY(1,1),
    BranchWarehouseID varchar(100),
    BranchStoreID varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime,
    Monday int,
    Tuesday int,
    Wednesday int,
    Thurday int,
    Friday int,
    Saturday int,
    Sunday int
)
GO

CREATE TABLE M_BranchGroup (
    BranchGroupID varchar(100),
    BranchGroupName varchar(100),
    ServiceCharge float,
    PPN float,
    PB1 float,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    StsQueue smallint,
    StsIsmart smallint
)
GO

CREATE TABLE M_BranchGrouping (
    BranchGroupID varchar(100),
    BranchID varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_BranchZone (
    BranchId varchar(100),
    ZoneId varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE M_Coupon (
    CouponNo varchar(100),
    CouponGroupID varchar(100),
    CreateDate datetime,
    ExpireDate datetime,
    POSNo varchar(100),
    POSDate datetime,
    BranchId varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_CouponGroup (
    CouponGroupID varchar(100),
    CouponGroupName varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    Multiple smallint
)
GO

CREATE TABLE M_Customer (
    CustomerId varchar(100),
    EntryDate datetime,
    UpdateDate datetime
)
GO

CREATE TABLE M_CustomerBranch (
    CustomerID varchar(100),
    BranchID varchar(100)
)
GO

CREATE TABLE M_GroupMember (
    GroupMemberID varchar(100),
    GroupMemberName varchar(100),
    StsDefault smallint,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_Member (
    MemberID varchar(100),
    GroupMemberID varchar(100),
    EntryDate datetime,
    UpdateDate datetime
)
GO

CREATE TABLE M_PriceList (
    SupplierID varchar(100),
    ItemId varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_Region (
    RegionID varchar(100),
    EntryDate datetime,
    UpdateDate datetime
)
GO

CREATE TABLE M_SubRegion (
    SubRegionID varchar(100),
    SubRegionName varchar(100),
    RegionID varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_Supplier (
    SupplierID varchar(100),
    EntryDate datetime,
    UpdateDate datetime
)
GO

CREATE TABLE M_User (
    UserId varchar(100),
    Username varchar(100),
    Password varchar(100),
    JoinDate datetime,
    NoKTP varchar(100),
    Address varchar(255),
    Phone1 varchar(100),
    Phone2 varchar(100),
    Active int,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_UserAccessGroup (
    UserId varchar(100),
    AksesGroupCode varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_UserAttendance (
    ID int IDENTITY(1,1),
    UserId varchar(100),
    BranchId varchar(100),
    AttendanceType varchar(100),
    AttendanceDateTime datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE M_UserBranch (
    UserId varchar(100),
    BranchID varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE M_Zone (
    ZoneID varchar(100),
    ZoneName varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    Active int
)
GO

CREATE TABLE R_StockMovement (
    StockMovementID int IDENTITY(1,1),
    BranchID varchar(100),
    TransactionNo varchar(100),
    TransactionDateTime datetime,
    Posted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE R_StockOnHand (
    StockOnHandID int IDENTITY(1,1),
    BranchID varchar(100),
    StockDate datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE S_BPP (
    BPPNo varchar(100),
    BranchId varchar(100),
    BPPDate datetime,
    BPPDateTime datetime,
    CashierID varchar(100),
    ShiftID varchar(100),
    UserID varchar(100),
    MemberID varchar(100),
    MemberName varchar(100),
    Remark varchar(255),
    TotalDiscountAmount float,
    TotalTaxAmount float,
    TotalTransaction float,
    ServiceChargeRate float,
    ServiceChargeAmount float,
    PB1Rate float,
    PB1Amount float,
    TotalStruct float,
    ExtraCharge float,
    Payment float,
    Change float,
    TransactionCount int,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    Sts varchar(100)
)
GO

CREATE TABLE S_BPPDetail (
    ID int IDENTITY(1,1),
    BPPNo varchar(100),
    BPPDate datetime,
    BPPProduct varchar(100),
    BPPDescription varchar(255),
    Qty float,
    Price float,
    TaxRate float,
    TaxAmount float,
    Discount float,
    Subtotal float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE S_BPPPaymentMethod (
    ID int IDENTITY(1,1),
    BPPNo varchar(100),
    BPPDate datetime,
    PaymentMethod varchar(100),
    RefNo varchar(100),
    EDCId varchar(100),
    CardNo varchar(100),
    CardType varchar(100),
    VerifyNo varchar(100),
    Amount float,
    ExtraChargeRate float,
    ExtraChargeAmount float,
    TotalAmount float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_DO (
    DONo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_DODetail (
    ID int IDENTITY(1,1),
    DONo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_GR (
    GRNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_GRDetail (
    ID int IDENTITY(1,1),
    GRNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_OwnUse (
    OwnUseNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_OwnUseDetail (
    ID int IDENTITY(1,1),
    OwnUseNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PermintaanBarang (
    PBNo varchar(100),
    FromBranchId varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PermintaanBarangDetail (
    ID int IDENTITY(1,1),
    PBNo varchar(100),
    ItemID varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PO (
    PONo varchar(100),
    BranchID varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PODetail (
    ID int IDENTITY(1,1),
    PONo varchar(100),
    ItemID varchar(100)
)
GO

CREATE TABLE T_PriceChange (
    PriceChangeNo varchar(100),
    PriceChangeDate datetime,
    EffectiveDate datetime,
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    StsPosted smallint,
    PostedUser varchar(100),
    PostedDate datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PriceChangeDetail (
    PriceId int,
    PriceChangeNo varchar(100),
    ItemId varchar(100),
    ZoneId varchar(100),
    SellingPrice float
)
GO

CREATE TABLE T_Production (
    ProdNo varchar(100),
    ProductionNo varchar(100),
    BranchId varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_ProductionDetail (
    ID int IDENTITY(1,1),
    ProductionNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_Promo (
    PromoNo varchar(100),
    PromoName varchar(100),
    PromoStructName varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    Sunday smallint,
    Monday smallint,
    Tuesday smallint,
    Wednesday smallint,
    Thursday smallint,
    Friday smallint,
    Saturday smallint,
    MaksimalKelipatan float,
    Remark varchar(255),
    ZoneID varchar(100),
    GroupMemberID varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoBranch (
    PromoNo varchar(100),
    BranchID varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoBundling (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    Amount float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoBundlingDetail (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoCouponGroup (
    PromoNo varchar(100),
    CouponGroupID varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoDiscount (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    DiscountRate float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoDiscountAmount (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    DiscountAmount float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoGroupMemberLimit (
    PromoNo varchar(100),
    GroupMemberID varchar(100),
    PromoGroupMemberLimit int,
    PromoGroupMemberCount int,
    UpdateUser varchar(100),
    UpdateDate datetime,
    RefNo varchar(100)
)
GO

CREATE TABLE T_PromoItemBuy (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoItemGet (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoItemGroupBuy (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemGroupID varchar(100),
    ItemGroupName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoItemGroupGet (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemGroupID varchar(100),
    ItemGroupName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoLimit (
    PromoNo varchar(100),
    PromoLimit int,
    PromoCount int,
    UpdateUser varchar(100),
    UpdateDate datetime,
    RefNo varchar(100)
)
GO

CREATE TABLE T_PromoMemberLimit (
    PromoNo varchar(100),
    MemberID varchar(100),
    PromoMemberLimit int,
    PromoMemberCount int,
    UpdateUser varchar(100),
    UpdateDate datetime,
    RefNo varchar(100)
)
GO

CREATE TABLE T_PromoMultiLevelPrice (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoMultiLevelPriceDet (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    ItemID varchar(100),
    Qty float,
    Price float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoPurchase (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PromoPurchaseSpecPrice (
    DetailNo int IDENTITY(1,1),
    PromoNo varchar(100),
    EffectiveDateFrom datetime,
    EffectiveDateTo datetime,
    EffectiveTimeFrom datetime,
    EffectiveTimeTo datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    Price float,
    UpdateUser varchar(100),
    UpdateDate datetime
)
GO

CREATE TABLE T_PurchaseReturn (
    PRetNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_PurchaseReturnDetail (
    ID int IDENTITY(1,1),
    PRetNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_Reconcile (
    ReconcileNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_ReconcileDetail (
    ID int IDENTITY(1,1),
    ReconcileNo varchar(100),
    QtyDiff float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_SalesReturn (
    SRetNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_SalesReturnDetail (
    ID int IDENTITY(1,1),
    SRetNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_Shift (
    BranchID varchar(100),
    ShiftDate datetime,
    ShiftID varchar(100),
    ShiftTimeIn datetime,
    ShiftTimeOut datetime,
    ClosingBy varchar(100),
    ClosingDate datetime,
    TotalTransaction float,
    TotalDiscAmount float,
    TotalTaxAmount float,
    TotalServiceCharge float,
    TotalPB1 float,
    TotalStruct float,
    TotalExtraCharge float,
    TotalPayment float,
    TotalChange float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int
)
GO

CREATE TABLE T_SO (
    SONo varchar(100),
    BranchId varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_SODetail (
    ID int IDENTITY(1,1),
    SONo varchar(100),
    ItemID varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_TopUpIsmart (
    ID int IDENTITY(1,1),
    BranchId varchar(100),
    TopUpDate datetime,
    VoucherSN varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_Transfer (
    TransNo varchar(100),
    TransDate datetime,
    BranchIDKirim varchar(100),
    BranchNameKirim varchar(100),
    DeliveryBy varchar(100),
    VehicleNo varchar(100),
    Amount float,
    Remark varchar(255),
    TransTerimaDate datetime,
    BranchIDTerima varchar(100),
    BranchNameTerima varchar(100),
    ReceiveBy varchar(100),
    EntryUser varchar(100),
    EntryDate datetime,
    UpdateUser varchar(100),
    UpdateDate datetime,
    StsPosted smallint,
    PostedUser varchar(100),
    PostedDate datetime,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    StsApprove smallint,
    StsCancel smallint,
    ApproveUser varchar(100),
    ApproveDate datetime,
    CancelUser varchar(100),
    CancelDate datetime,
    ExportedFileNo2 varchar(100),
    ExportedRcvFileNo varchar(100),
    ImportedRcvDateTime datetime,
    PBNo varchar(100),
    SLocID varchar(100)
)
GO

CREATE TABLE T_TransferDetail (
    ID int IDENTITY(1,1),
    TransNo varchar(100),
    ItemID varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_Waste (
    WasteNo varchar(100),
    BranchID varchar(100),
    StsPosted smallint,
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO

CREATE TABLE T_WasteDetail (
    ID int IDENTITY(1,1),
    WasteNo varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime
)
GO


-- Sales (S_POS and its detail tables): the columns of the S_POS2* classes plus ExportedPOSNo,
-- which PrepareExportPOS sets and by which imex_Export marks rows sent.
CREATE TABLE S_POS (
    POSNo varchar(100),
    Sts varchar(100),
    BranchId varchar(100),
    POSDate datetime,
    POSDateTime datetime,
    CashierID varchar(100),
    ShiftID varchar(100),
    UserID varchar(100),
    GroupMemberID varchar(100),
    GroupMemberName varchar(100),
    MemberID varchar(100),
    MemberName varchar(100),
    Remark varchar(255),
    TotalDiscountAmount float,
    TotalTaxAmount float,
    TotalTransaction float,
    ServiceChargeRate float,
    ServiceChargeAmount float,
    PB1Rate float,
    PB1Amount float,
    TotalStruct float,
    ExtraCharge float,
    Payment float,
    Change float,
    TransactionCount int,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    CouponNo varchar(100),
    CouponGroupID varchar(100),
    Ignore int,
    ExportedPOSNo varchar(100)
)
GO

CREATE TABLE S_POSBOM (
    ID int IDENTITY(1,1),
    POSNo varchar(100),
    POSDate datetime,
    ItemID varchar(100),
    ItemIDSource varchar(100),
    ItemNameSource varchar(100),
    BaseQty float,
    Qty float,
    UOM varchar(100),
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int,
    ExportedPOSNo varchar(100)
)
GO

CREATE TABLE S_POSDetail (
    ID int IDENTITY(1,1),
    POSNo varchar(100),
    POSDate datetime,
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    COGS float,
    Price float,
    TaxRate float,
    TaxAmount float,
    Subtotal float,
    Discount float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int,
    ExportedPOSNo varchar(100)
)
GO

CREATE TABLE S_POSPaymentMethod (
    ID int IDENTITY(1,1),
    POSNo varchar(100),
    POSDate datetime,
    PaymentMethod varchar(100),
    RefNo varchar(100),
    EDCId varchar(100),
    CardNo varchar(100),
    CardType varchar(100),
    VerifyNo varchar(100),
    Amount float,
    ExtraChargeRate float,
    ExtraChargeAmount float,
    TotalAmount float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int,
    ExportedPOSNo varchar(100)
)
GO

CREATE TABLE S_POSPromo (
    ID int IDENTITY(1,1),
    POSNo varchar(100),
    POSDate datetime,
    PromoNo varchar(100),
    PromoName varchar(100),
    PromoType varchar(100),
    Qty float,
    Amount float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int,
    ExportedPOSNo varchar(100)
)
GO

CREATE TABLE S_POSPromoDetail (
    IDDetail int IDENTITY(1,1),
    ID int,
    POSNo varchar(100),
    PromoNo varchar(100),
    ItemID varchar(100),
    ItemName varchar(100),
    UOM varchar(100),
    Qty float,
    DiscRate float,
    Price float,
    ExportedFileNo varchar(100),
    UploadDateTime datetime,
    TransactionCount int,
    ExportedPOSNo varchar(100)
)
GO

-- What imex_Export sends of a sale: the S_POS2* classes' columns. vPOS holds only the sales
-- that PrepareExportPOS made ready.
CREATE VIEW vPOS AS
SELECT POSNo,
    Sts,
    BranchId,
    POSDate,
    POSDateTime,
    CashierID,
    ShiftID,
    UserID,
    GroupMemberID,
    GroupMemberName,
    MemberID,
    MemberName,
    Remark,
    TotalDiscountAmount,
    TotalTaxAmount,
    TotalTransaction,
    ServiceChargeRate,
    ServiceChargeAmount,
    PB1Rate,
    PB1Amount,
    TotalStruct,
    ExtraCharge,
    Payment,
    Change,
    TransactionCount,
    ExportedFileNo,
    UploadDateTime,
    CouponNo,
    CouponGroupID,
    Ignore
FROM S_POS
WHERE ExportedPOSNo IS NOT NULL
GO

CREATE VIEW vPOSBOM AS
SELECT ID,
    POSNo,
    POSDate,
    ItemID,
    ItemIDSource,
    ItemNameSource,
    BaseQty,
    Qty,
    UOM,
    ExportedFileNo,
    UploadDateTime,
    TransactionCount,
    ExportedPOSNo
FROM S_POSBOM
GO

CREATE VIEW vPOSDetail_ AS
SELECT ID,
    POSNo,
    POSDate,
    ItemID,
    ItemName,
    UOM,
    Qty,
    COGS,
    Price,
    TaxRate,
    TaxAmount,
    Subtotal,
    Discount,
    ExportedFileNo,
    UploadDateTime,
    TransactionCount,
    ExportedPOSNo
FROM S_POSDetail
GO

CREATE VIEW vPOSPaymentMethod AS
SELECT ID,
    POSNo,
    POSDate,
    PaymentMethod,
    RefNo,
    EDCId,
    CardNo,
    CardType,
    VerifyNo,
    Amount,
    ExtraChargeRate,
    ExtraChargeAmount,
    TotalAmount,
    ExportedFileNo,
    UploadDateTime,
    TransactionCount,
    ExportedPOSNo
FROM S_POSPaymentMethod
GO

CREATE VIEW vPOSPromo AS
SELECT ID,
    POSNo,
    POSDate,
    PromoNo,
    PromoName,
    PromoType,
    Qty,
    Amount,
    ExportedFileNo,
    UploadDateTime,
    TransactionCount
FROM S_POSPromo
GO

CREATE VIEW vPOSPromoDetail AS
SELECT IDDetail,
    ID,
    POSNo,
    PromoNo,
    ItemID,
    ItemName,
    UOM,
    Qty,
    DiscRate,
    Price,
    ExportedFileNo,
    UploadDateTime,
    TransactionCount
FROM S_POSPromoDetail
GO

-- Marks the branch's sales and their details ready for the web service export: ExportedPOSNo
-- takes the sale's POSNo, the id that the head office confirms and imex_Export updates by.
CREATE PROCEDURE PrepareExportPOS @BranchID varchar(50) AS
BEGIN
    UPDATE S_POS SET ExportedPOSNo = POSNo WHERE BranchID = @BranchID AND ExportedPOSNo IS NULL;
    UPDATE S_POSDetail SET ExportedPOSNo = POSNo WHERE ExportedPOSNo IS NULL AND POSNo IN (SELECT POSNo FROM S_POS WHERE BranchID = @BranchID);
    UPDATE S_POSPaymentMethod SET ExportedPOSNo = POSNo WHERE ExportedPOSNo IS NULL AND POSNo IN (SELECT POSNo FROM S_POS WHERE BranchID = @BranchID);
    UPDATE S_POSBOM SET ExportedPOSNo = POSNo WHERE ExportedPOSNo IS NULL AND POSNo IN (SELECT POSNo FROM S_POS WHERE BranchID = @BranchID);
    UPDATE S_POSPromo SET ExportedPOSNo = POSNo WHERE ExportedPOSNo IS NULL AND POSNo IN (SELECT POSNo FROM S_POS WHERE BranchID = @BranchID);
    UPDATE S_POSPromoDetail SET ExportedPOSNo = POSNo WHERE ExportedPOSNo IS NULL AND POSNo IN (SELECT POSNo FROM S_POS WHERE BranchID = @BranchID);
END
GO

-- The stock on hand of the branch on the date, as imex_ExportSOH sends it: one row per branch
-- and date (imex_ExportSOH calls it for each date after the last one in R_StockOnHand).
CREATE PROCEDURE SyncStockOnHand2 @BranchID varchar(50), @Date datetime AS
BEGIN
    INSERT INTO R_StockOnHand (BranchID, StockDate) VALUES (@BranchID, @Date);
END
GO

-- Work of the point-of-sale database whose effect nothing in this program reads.
CREATE PROCEDURE PrepareReExport AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE MappingItemBranch @BranchID varchar(50) AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE ApplyPriceChange2 AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE MappingZoneBranch @BranchID varchar(50) AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE PostWMS @BranchID varchar(50) AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE CreateAutoPBBranch2 @BranchID varchar(50) AS
BEGIN
    RETURN
END
GO

CREATE PROCEDURE ApproveAutoPBBranch2 @BranchID varchar(50) AS
BEGIN
    RETURN
END
GO
