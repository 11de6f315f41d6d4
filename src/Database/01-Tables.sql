-- The application tables of the program, as its statements use them (columns, types, the
-- No+Year keys FillInvAutoNbr numbers, IDENTITY where the code never gives the value, defaults
-- where its inserts leave a flag out). Plain T-SQL, run inside the target database, batches
-- separated by GO; 02-Views.sql, 03-Functions.sql and 04-Rows.sql follow in name order.
-- Not here: the tables the code creates itself (Soft*, the *Temp import tables, SynchTsTemp,
-- RowsCount1/2, StockMOPHTemp) and the columns it adds at run time (TsPrimary/TsForeign,
-- ProdBarcode during an import).

CREATE TABLE dbo.AccConfig (
    TrsNo int NOT NULL,
    TrsName nvarchar(250) NULL,
    AccDetails bit NULL DEFAULT 0,
    CreditAccId int NULL,
    DebitAccId int NULL,
    CONSTRAINT PK_AccConfig PRIMARY KEY (TrsNo)
);
GO

CREATE TABLE dbo.AccTrs (
    TrsId int NULL,
    AccIdNew int NULL,
    AccIdOld int NULL,
    EmpNo int NULL,
    JnvId bigint NULL,
    TrsDate datetime NULL
);
GO

CREATE TABLE dbo.AccType (
    AccNo int NOT NULL,
    AccName nvarchar(250) NULL,
    CONSTRAINT PK_AccType PRIMARY KEY (AccNo)
);
GO

CREATE TABLE dbo.ApplicationFile (
    Id int IDENTITY(1,1) NOT NULL,
    CONSTRAINT PK_ApplicationFile PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Archive (
    ArchId int NOT NULL,
    ArchDate datetime NULL,
    ArchName nvarchar(250) NULL,
    CONSTRAINT PK_Archive PRIMARY KEY (ArchId)
);
GO

CREATE TABLE dbo.BankAcc (
    AccNo int NOT NULL,
    BankNo int NOT NULL,
    AccCurrency int NULL,
    AccDate datetime NULL,
    AccDescription nvarchar(500) NULL,
    AccId int NULL,
    AccNote nvarchar(500) NULL,
    AccNumber nvarchar(100) NULL,
    AccType int NULL,
    CheckName nvarchar(250) NULL,
    CONSTRAINT PK_BankAcc PRIMARY KEY (BankNo, AccNo)
);
GO

CREATE TABLE dbo.Banks (
    BankNo int NOT NULL,
    BankName nvarchar(250) NULL,
    Branch nvarchar(100) NULL,
    CONSTRAINT PK_Banks PRIMARY KEY (BankNo)
);
GO

CREATE TABLE dbo.Banners (
    BannerText nvarchar(500) NULL,
    [Show] bit NULL DEFAULT 0
);
GO

CREATE TABLE dbo.BarcCustom (
    Id int IDENTITY(1,1) NOT NULL,
    BarNo int NULL,
    BarName nvarchar(250) NULL,
    BarSizeH decimal(18,2) NULL,
    BarSizeW decimal(18,2) NULL,
    FieldName nvarchar(250) NULL,
    FontBold bit NULL DEFAULT 0,
    FontName nvarchar(250) NULL,
    FontSize decimal(18,2) NULL,
    IsHiden bit NULL DEFAULT 0,
    LocX int NULL,
    LocY int NULL,
    NoPrintBottom decimal(18,2) NULL,
    NoPrintLeft int NULL,
    NoPrintRight decimal(18,2) NULL,
    NoPrintTop int NULL,
    PageSizeId int NULL,
    PageSizeName nvarchar(250) NULL,
    PrintName nvarchar(250) NULL,
    SizeH decimal(18,2) NULL,
    SizeW decimal(18,2) NULL,
    Thermal bit NULL DEFAULT 0,
    CONSTRAINT PK_BarcCustom PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Barcode (
    Barcode nvarchar(100) NULL,
    ProdNumber int NULL
);
GO

CREATE TABLE dbo.BillDetails (
    BillNo int NULL,
    BillYear int NULL,
    Id int NULL,
    IsReturn bit NOT NULL DEFAULT 0,
    BillType nvarchar(100) NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    TInvNo int NULL,
    TInvYear int NULL,
    Treatment nvarchar(max) NULL,
    Ts rowversion,
    TsPos bigint NULL,
    TWareNo int NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.BillDetailsTemp (
    Id int NULL,
    BillNo int NULL,
    BillType nvarchar(100) NULL,
    BillYear int NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    IsReturn bit NULL DEFAULT 0,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    TInvNo int NULL,
    TInvYear int NULL,
    Treatment nvarchar(max) NULL,
    TWareNo int NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.BillSettl (
    Amount decimal(18,2) NULL,
    BillNo int NULL,
    BillYear int NULL,
    CardNo int NULL,
    CheckId int NULL,
    CurrNo int NULL,
    IsReturn bit NULL DEFAULT 0,
    Rate decimal(18,6) NULL,
    TInvNo int NULL,
    TInvYear int NULL,
    Ts rowversion,
    TsPos bigint NULL,
    TWareNo int NULL,
    [Type] int NULL
);
GO

CREATE TABLE dbo.BillTitle (
    BillNo int NOT NULL,
    BillYear int NOT NULL,
    IsReturn bit NOT NULL DEFAULT 0,
    BillCurrency int NULL,
    BillDate datetime NULL,
    BillGlobalDisc int NULL,
    BillLowRate decimal(18,6) NULL,
    BillProd nvarchar(100) NULL,
    BillProfit decimal(18,2) NULL,
    BillRealTotal decimal(18,2) NULL,
    BillRef nvarchar(100) NULL,
    BillTotal decimal(18,2) NULL,
    BillTotalTtc decimal(18,2) NULL,
    BillTotalVat decimal(18,2) NULL,
    BillTotalWithVat decimal(18,2) NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    Credit decimal(18,2) NULL,
    EmpNo int NULL,
    ExprtAcc bit NULL DEFAULT 0,
    ManNo int NULL,
    OrgNo int NULL,
    Remarks nvarchar(500) NULL,
    Sent bit NULL DEFAULT 0,
    TInvNo int NULL,
    TInvYear int NULL,
    Ts rowversion,
    TsPos bigint NULL,
    TWareNo int NULL,
    CONSTRAINT PK_BillTitle PRIMARY KEY (BillNo, BillYear, IsReturn)
);
GO

CREATE TABLE dbo.Bins (
    BinNo int NOT NULL,
    BinName nvarchar(250) NULL,
    CONSTRAINT PK_Bins PRIMARY KEY (BinNo)
);
GO

CREATE TABLE dbo.Brands (
    BrandNo int NOT NULL,
    BrandName nvarchar(250) NULL,
    ManufNo int NULL,
    CONSTRAINT PK_Brands PRIMARY KEY (BrandNo)
);
GO

CREATE TABLE dbo.Cash (
    [Date] datetime NULL,
    Closed bit NULL DEFAULT 0,
    Differences decimal(18,2) NULL,
    EndAmount decimal(18,2) NULL
);
GO

CREATE TABLE dbo.CashMov (
    Amount decimal(18,2) NULL,
    CurrNo int NULL DEFAULT 1,
    [Date] datetime NULL,
    [Description] nvarchar(500) NULL,
    Differences decimal(18,2) NULL,
    EmpNo1 int NULL,
    EmpNo2 int NULL,
    [Type] nvarchar(100) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.CashStartEnd (
    Amount decimal(18,2) NULL,
    CurrNo int NULL,
    [Date] datetime NULL,
    [Type] int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.Category (
    CategoryNo int NOT NULL,
    CategoryName nvarchar(250) NULL,
    CONSTRAINT PK_Category PRIMARY KEY (CategoryNo)
);
GO

CREATE TABLE dbo.ChartAcc (
    AccId int NOT NULL,
    AccCurrNo int NULL,
    AccDesc nvarchar(500) NULL,
    AccInactive bit NULL DEFAULT 0,
    AccName nvarchar(250) NULL,
    AccNo nvarchar(100) NULL,
    AccNote nvarchar(500) NULL,
    AccRef bigint NULL,
    AccTypeNo int NULL,
    BankNo int NULL,
    IsSubAcc bit NULL DEFAULT 0,
    OpenBalance decimal(18,2) NULL,
    OpenBalDate datetime NULL,
    SubAccMap nvarchar(250) NULL,
    SubAccNo int NULL,
    CONSTRAINT PK_ChartAcc PRIMARY KEY (AccId)
);
GO

CREATE TABLE dbo.Checks (
    Id int IDENTITY(1,1) NOT NULL,
    CheckId int NULL,
    AccNo int NULL,
    Amount decimal(18,2) NULL,
    AmountRate decimal(18,6) NULL,
    BankName nvarchar(250) NULL,
    BankNo int NULL,
    CheckDate datetime NULL,
    CheckDateSent datetime NULL,
    CheckDateValue datetime NULL,
    CheckNo nvarchar(100) NULL,
    CheckReturn bit NULL DEFAULT 0,
    Currency int NULL,
    EmpNo int NULL,
    FromCash int NULL,
    InOut nvarchar(100) NULL,
    IsInterest bit NULL DEFAULT 0,
    PartNo int NULL,
    ToOrder nvarchar(100) NULL,
    TrsAmount decimal(18,2) NULL,
    TrsCurrency int NULL,
    TrsNo int NULL,
    TrsRate decimal(18,6) NULL,
    TrsRef nvarchar(100) NULL,
    TrsYear int NULL,
    WareNo int NULL,
    CONSTRAINT PK_Checks PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Clients (
    ClientNo int NOT NULL,
    ClientName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Birth datetime NULL,
    BldGrp nvarchar(100) NULL,
    ClientLName nvarchar(250) NULL,
    ClientTypeNo int NULL,
    Days int NULL,
    Discount decimal(18,2) NULL,
    DOB datetime NULL,
    Email nvarchar(100) NULL,
    FinancialNo nvarchar(100) NULL,
    IsInactive bit NULL DEFAULT 0,
    LCard nvarchar(100) NULL,
    MaxLimit decimal(18,2) NULL,
    OrgNo int NULL,
    Ph1 nvarchar(100) NULL,
    Ph2 nvarchar(100) NULL,
    Ph3 nvarchar(100) NULL,
    Points int NULL DEFAULT 0,
    Remarks nvarchar(500) NULL,
    StationId nvarchar(100) NULL,
    Title nvarchar(250) NULL,
    TWareNo int NULL,
    WareNo int NULL,
    CONSTRAINT PK_Clients PRIMARY KEY (ClientNo)
);
GO

CREATE TABLE dbo.ClientType (
    ClientTypeNo int NOT NULL,
    ClientTypeName nvarchar(250) NULL,
    CONSTRAINT PK_ClientType PRIMARY KEY (ClientTypeNo)
);
GO

CREATE TABLE dbo.Coeff (
    Id int IDENTITY(1,1) NOT NULL,
    Coeff decimal(18,6) NULL,
    CoeffDate datetime NULL,
    EmpNo int NULL,
    TypeNo int NULL,
    CONSTRAINT PK_Coeff PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Colors (
    ColNo int NOT NULL,
    ColName nvarchar(250) NULL,
    CONSTRAINT PK_Colors PRIMARY KEY (ColNo)
);
GO

CREATE TABLE dbo.ComDetails (
    ComNo int NULL,
    ComYear int NULL,
    Id int NULL,
    CDiscount decimal(18,2) NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    CostCurr int NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    Initial bit NULL DEFAULT 0,
    Offer decimal(18,2) NULL,
    ProdNote nvarchar(500) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    SaleCurr int NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    Vat decimal(18,2) NULL,
    VolNo int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.ComDetailsTemp (
    Id int NULL,
    StationId nvarchar(100) NULL,
    CDiscount decimal(18,2) NULL,
    Col int NULL,
    ComNo int NULL,
    ComYear int NULL,
    Cost decimal(18,2) NULL,
    CostCurr int NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    Initial bit NULL DEFAULT 0,
    Offer decimal(18,2) NULL,
    ProdNote nvarchar(500) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    SaleCurr int NULL,
    Siz int NULL,
    Vat decimal(18,2) NULL,
    VolNo int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.ComLimit (
    LimitNo int NOT NULL,
    LimitName nvarchar(250) NULL,
    LimitDays int NULL,
    CONSTRAINT PK_ComLimit PRIMARY KEY (LimitNo)
);
GO

CREATE TABLE dbo.Company (
    [Name] nvarchar(250) NULL,
    Logo varbinary(max) NULL
);
GO

CREATE TABLE dbo.ComPay (
    PayNo int NOT NULL,
    PayName nvarchar(250) NULL,
    CONSTRAINT PK_ComPay PRIMARY KEY (PayNo)
);
GO

CREATE TABLE dbo.ComTitle (
    ComNo int NOT NULL,
    ComYear int NOT NULL,
    ComCurrency int NULL,
    ComDate datetime NULL,
    ComExpShipping decimal(18,2) NULL,
    ComExpTotInv decimal(18,2) NULL,
    ComExpTravel decimal(18,2) NULL,
    ComExpVat decimal(18,2) NULL,
    ComGlobalDisc int NULL,
    ComLimit decimal(18,2) NULL,
    ComLowRate decimal(18,6) NULL,
    ComPay int NULL,
    ComRef nvarchar(100) NULL,
    ComTotal decimal(18,2) NULL,
    ComTotalSale decimal(18,2) NULL,
    ComTotalTtc decimal(18,2) NULL,
    ComTotalVat decimal(18,2) NULL,
    ComTotalWithVat decimal(18,2) NULL,
    ComType int NULL,
    EmpNo int NULL,
    ExprtAcc bit NULL DEFAULT 0,
    SupNo int NULL,
    CONSTRAINT PK_ComTitle PRIMARY KEY (ComNo, ComYear)
);
GO

-- A station's row: the printer, port and message columns are '' until Configure sets them, as
-- Configure.InsertFirstRowConfigure writes them; printing and the pole display read them as text.
CREATE TABLE dbo.Configure (
    Id int IDENTITY(1,1) NOT NULL,
    BarcNo int NULL,
    BarcodePrinter nvarchar(100) NULL DEFAULT '',
    Config nvarchar(max) NULL,
    CurrNo int NULL,
    CurrNoAccount int NULL,
    CurrNoDefault int NULL,
    DisplayMsg1 nvarchar(500) NULL DEFAULT '',
    DisplayMsg2 nvarchar(500) NULL DEFAULT '',
    DisplayPort nvarchar(100) NULL DEFAULT '',
    DrawerPort nvarchar(100) NULL DEFAULT '',
    EventServerName nvarchar(250) NULL DEFAULT '',
    LabelPrinter nvarchar(100) NULL DEFAULT '',
    LaserPrinter nvarchar(100) NULL DEFAULT '',
    LocationTypeNo int NULL,
    ReceiptPrinter nvarchar(100) NULL DEFAULT '',
    RoundDownPer decimal(18,2) NULL,
    RoundUpPer decimal(18,2) NULL,
    RoundValue decimal(18,2) NULL,
    StationId nvarchar(100) NULL,
    TextOnReceipt nvarchar(500) NULL DEFAULT '',
    WareNo int NULL,
    CONSTRAINT PK_Configure PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.ConsDetails (
    ConsNo int NULL,
    ConsYear int NULL,
    Id int NULL,
    Col int NULL,
    ConsType nvarchar(100) NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.ConsTitle (
    ConsNo int NOT NULL,
    ConsYear int NOT NULL,
    ConsCurrency int NULL,
    ConsDate datetime NULL,
    ConsLowRate decimal(18,6) NULL,
    ConsTotal decimal(18,2) NULL,
    EmpNo int NULL,
    WareNo1 int NULL,
    WareNo2 int NULL,
    CONSTRAINT PK_ConsTitle PRIMARY KEY (ConsYear, ConsNo)
);
GO

CREATE TABLE dbo.Countries (
    CountNo int NOT NULL,
    CountName nvarchar(250) NULL,
    CurrNo int NULL,
    CONSTRAINT PK_Countries PRIMARY KEY (CountNo)
);
GO

CREATE TABLE dbo.CTitle (
    TitNo int NOT NULL,
    TitName nvarchar(250) NULL,
    CONSTRAINT PK_CTitle PRIMARY KEY (TitNo)
);
GO

CREATE TABLE dbo.Currencys (
    CurrNo int NOT NULL,
    CurrName nvarchar(250) NULL,
    CurrSymb nvarchar(100) NULL,
    CurrActive bit NULL DEFAULT 1,
    LowRate decimal(18,6) NULL,
    HighRate decimal(18,6) NULL,
    CurrRate decimal(18,6) NULL,
    UpdateRate bit NULL DEFAULT 0,
    CONSTRAINT PK_Currencys PRIMARY KEY (CurrNo)
);
GO

CREATE TABLE dbo.DeliveryNoteDetails (
    Cost decimal(18,2) NULL,
    DeliveryNoteNo int NULL,
    DeliveryNoteYear int NULL,
    Discount decimal(18,2) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Treatment nvarchar(max) NULL,
    VAT decimal(18,2) NULL
);
GO

CREATE TABLE dbo.DeliveryNoteTitle (
    DeliveryNoteNo int NOT NULL,
    DeliveryNoteYear int NOT NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    DeliveryNoteCurrency int NULL,
    DeliveryNoteDate datetime NULL,
    DeliveryNoteGlobalDisc int NULL,
    DeliveryNoteLowRate decimal(18,6) NULL,
    DeliveryNoteTotalTtc decimal(18,2) NULL,
    DeliveryNoteTotalVat decimal(18,2) NULL,
    EmpNo int NULL,
    Remarks nvarchar(500) NULL,
    SalesmanNo int NULL,
    CONSTRAINT PK_DeliveryNoteTitle PRIMARY KEY (DeliveryNoteYear, DeliveryNoteNo)
);
GO

CREATE TABLE dbo.DelTitle (
    DelNo int NOT NULL,
    DelYear int NOT NULL,
    Address1 nvarchar(500) NULL,
    Address2 nvarchar(500) NULL,
    ClientName1 nvarchar(250) NULL,
    ClientName2 nvarchar(250) NULL,
    ClientNo1 int NULL,
    ClientNo2 int NULL,
    Date1 datetime NULL,
    Date2 datetime NULL,
    DateOut datetime NULL,
    DelCurrency int NULL,
    DelDate datetime NULL,
    DelLowRate decimal(18,6) NULL,
    DelReference nvarchar(100) NULL,
    Email1 nvarchar(100) NULL,
    Email2 nvarchar(100) NULL,
    EmpNo int NULL,
    EmpNo1 int NULL,
    EmpNo2 int NULL,
    PaidByNo int NULL,
    PaidTypeNo int NULL,
    Ph11 nvarchar(100) NULL,
    Ph12 nvarchar(100) NULL,
    Ph13 nvarchar(100) NULL,
    Ph21 nvarchar(100) NULL,
    Ph22 nvarchar(100) NULL,
    Ph23 nvarchar(100) NULL,
    Remarks nvarchar(500) NULL,
    TotalTHT decimal(18,2) NULL,
    TotalVat decimal(18,2) NULL,
    TypeNo int NULL,
    CONSTRAINT PK_DelTitle PRIMARY KEY (DelYear, DelNo)
);
GO

CREATE TABLE dbo.DesDetails (
    Col int NULL,
    Cost decimal(18,2) NULL,
    DesNo int NULL,
    DesYear int NULL,
    ExpDate datetime NULL,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.DesTitle (
    DesNo int NOT NULL,
    DesYear int NOT NULL,
    DesCurrency int NULL,
    DesDate datetime NULL,
    DesLowRate decimal(18,6) NULL,
    DesTotal decimal(18,2) NULL,
    CONSTRAINT PK_DesTitle PRIMARY KEY (DesNo, DesYear)
);
GO

CREATE TABLE dbo.DisCli (
    ClientNo int NULL,
    DiseaseNo int NULL
);
GO

CREATE TABLE dbo.Diseases (
    DiseaseNo int NOT NULL,
    DiseaseName nvarchar(250) NULL,
    CONSTRAINT PK_Diseases PRIMARY KEY (DiseaseNo)
);
GO

CREATE TABLE dbo.EmailConfig (
    EmailAddress nvarchar(500) NULL,
    EmailAdmin nvarchar(100) NULL,
    EmailIsSSL bit NULL DEFAULT 0,
    EmailName nvarchar(250) NULL,
    [Password] nvarchar(100) NULL,
    PortNumber nvarchar(100) NULL,
    ServerName nvarchar(250) NULL,
    UserName nvarchar(250) NULL
);
GO

CREATE TABLE dbo.Employees (
    EmpNo int NOT NULL,
    EmpName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Birth datetime NULL,
    CardNo int NULL,
    Commission decimal(18,2) NULL,
    CurrNo int NULL,
    Email nvarchar(100) NULL,
    EmpPicture image NULL,
    EmpTypeNo int NULL,
    HiredDate datetime NULL,
    Notes nvarchar(500) NULL,
    Ph1 nvarchar(100) NULL,
    Ph2 nvarchar(100) NULL,
    Salary decimal(18,2) NULL,
    TermDate datetime NULL,
    TitNo int NULL,
    VolumeNo int NULL,
    WorkingHours int NULL,
    CONSTRAINT PK_Employees PRIMARY KEY (EmpNo)
);
GO

-- TimeManage shows SELECT StartTime, StartTime, * with the key and EmpNo hidden, StartTime and
-- EndTime as times, WHours hidden and a wide note column last, and saves edits through a builder.
CREATE TABLE dbo.EmpTime (
    Id int IDENTITY(1,1) NOT NULL,
    EmpNo int NULL,
    StartTime datetime NULL,
    EndTime datetime NULL,
    WHours int NULL,
    Note nvarchar(250) NULL,
    CONSTRAINT PK_EmpTime PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.EmpType (
    TypeNo int NOT NULL,
    TypeName nvarchar(250) NULL,
    CONSTRAINT PK_EmpType PRIMARY KEY (TypeNo)
);
GO

CREATE TABLE dbo.EstProjDetails (
    Cost decimal(18,2) NULL,
    InvNo int NULL,
    InvYear int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    VAT decimal(18,2) NULL,
    VolNo int NULL,
    VolValue decimal(18,2) NULL
);
GO

CREATE TABLE dbo.EstProjTitle (
    InvNo int NOT NULL,
    InvYear int NOT NULL,
    CostPerHour decimal(18,2) NULL,
    CurrNo int NULL,
    EmpNo int NULL,
    InvDate datetime NULL,
    InvNote nvarchar(500) NULL,
    InvRef nvarchar(100) NULL,
    LowRate decimal(18,6) NULL,
    ProjNo int NULL,
    Total decimal(18,2) NULL,
    TotalVat decimal(18,2) NULL,
    VolumeNo int NULL,
    CONSTRAINT PK_EstProjTitle PRIMARY KEY (InvNo, InvYear)
);
GO

CREATE TABLE dbo.EstProjTtile (
    Id int IDENTITY(1,1) NOT NULL,
    Company nvarchar(250) NULL,
    [Date] datetime NULL,
    DateSent datetime NULL,
    DueDate datetime NULL,
    EmpNo int NULL,
    [Name] nvarchar(250) NULL,
    Phone nvarchar(100) NULL,
    Price decimal(18,2) NULL,
    ProjectDetails nvarchar(max) NULL,
    ProjectTypeNo int NULL,
    SourceNo int NULL,
    StatusId int NULL,
    CONSTRAINT PK_EstProjTtile PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.EventsSetup (
    EventId int NOT NULL,
    EndNumber int NULL,
    EventDateTime datetime NULL,
    EventName nvarchar(250) NULL,
    EventNo int NULL,
    ImagePath nvarchar(500) NULL,
    ReservedType int NULL DEFAULT 0,
    StartNumber int NULL,
    TotalTickets int NULL,
    UseNumbering bit NULL DEFAULT 0,
    CONSTRAINT PK_EventsSetup PRIMARY KEY (EventId)
);
GO

CREATE TABLE dbo.ExpDetails (
    ExpNo int NULL,
    ExpYear int NULL,
    Id int NULL,
    AccDesc nvarchar(500) NULL,
    AccId int NULL,
    Amount decimal(18,2) NULL,
    CurrNo int NULL,
    InvTypeNo int NULL,
    JnvNo int NULL,
    JnvYear int NULL,
    LowRate decimal(18,6) NULL,
    TypeNo int NULL
);
GO

CREATE TABLE dbo.ExpSettl (
    Amount decimal(18,2) NULL,
    CardNo int NULL,
    CheckId int NULL,
    CurrNo int NULL,
    ExpNo int NULL,
    ExpYear int NULL,
    FromCash int NULL,
    PartNo int NULL,
    Rate decimal(18,6) NULL,
    [Type] int NULL
);
GO

CREATE TABLE dbo.ExpTitle (
    ExpNo int NOT NULL,
    ExpYear int NOT NULL,
    CategNo int NULL,
    EmpNo int NULL,
    ExpCurrency int NULL,
    ExpDate datetime NULL,
    ExpLowRate decimal(18,6) NULL,
    ExpNote nvarchar(500) NULL,
    ExpRef nvarchar(100) NULL,
    ExpReference nvarchar(100) NULL,
    ExpTotal decimal(18,2) NULL,
    ExpTotalVat decimal(18,2) NULL,
    ExpTypeNo int NULL,
    SelectName nvarchar(250) NULL,
    SelectNo int NULL,
    TWareNo int NULL,
    CONSTRAINT PK_ExpTitle PRIMARY KEY (ExpNo, ExpYear)
);
GO

CREATE TABLE dbo.Family (
    PhfNo int NOT NULL,
    PhfName nvarchar(250) NULL,
    CONSTRAINT PK_Family PRIMARY KEY (PhfNo)
);
GO

CREATE TABLE dbo.Form (
    FormNo int NOT NULL,
    FormName nvarchar(250) NULL,
    CONSTRAINT PK_Form PRIMARY KEY (FormNo)
);
GO

CREATE TABLE dbo.FormColor (
    StationId nvarchar(100) NOT NULL,
    BackgrndPic varbinary(max) NULL,
    backImagePath nvarchar(500) NULL,
    backLayout int NULL,
    colorblue int NULL,
    colorgreen int NULL,
    colorGrid bit NULL DEFAULT 0,
    colorred int NULL,
    config nvarchar(max) NULL,
    defaultblue int NULL,
    defaultgreen int NULL,
    defaultImagePath nvarchar(500) NULL,
    defaultred int NULL,
    CONSTRAINT PK_FormColor PRIMARY KEY (StationId)
);
GO

CREATE TABLE dbo.GCard (
    CardNo int NOT NULL,
    Amount decimal(18,2) NULL,
    PayAmount decimal(18,2) NULL,
    CONSTRAINT PK_GCard PRIMARY KEY (CardNo)
);
GO

CREATE TABLE dbo.Generic (
    PhgNo int NOT NULL,
    PhgName nvarchar(250) NULL,
    PhfNo int NULL,
    CONSTRAINT PK_Generic PRIMARY KEY (PhgNo)
);
GO

-- What SyncAll imports from a POS station: AutoNbr (the number the bill gets here), then the
-- columns of the station's ViewPosSales in its order, as "INSERT ... SELECT AutoNbr, H.*" fills it.
CREATE TABLE dbo.ImportSalesTemp (
    AutoNbr int NULL,
    BillNo int NULL,
    BillYear int NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    BillDate datetime NULL,
    BillCurrency int NULL,
    BillLowRate decimal(18,6) NULL,
    BillTotal decimal(18,2) NULL,
    BillTotalVat decimal(18,2) NULL,
    BillTotalTtc decimal(18,2) NULL,
    BillTotalWithVat decimal(18,2) NULL,
    BillGlobalDisc int NULL,
    BillProfit decimal(18,2) NULL,
    BillRealTotal decimal(18,2) NULL,
    ClientName nvarchar(250) NULL,
    Credit decimal(18,2) NULL,
    OrgNo int NULL,
    BillRef nvarchar(100) NULL,
    TWareNo int NULL,
    Sent bit NULL,
    BillTitleTs binary(8) NULL,
    BillType nvarchar(100) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    ExpDate datetime NULL,
    Discount decimal(18,2) NULL,
    Cost decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL,
    Id int NULL,
    StationId nvarchar(100) NULL,
    Siz int NULL,
    Col int NULL,
    BillDetailsTs binary(8) NULL,
    [Type] int NULL,
    Amount decimal(18,2) NULL,
    CurrNo int NULL,
    Rate decimal(18,6) NULL,
    CheckId int NULL,
    CardNo int NULL,
    BillSettlTs binary(8) NULL
);
GO

-- The same for transfers: AutoNbr, then the columns of the station's ViewPosTransfer in its order.
CREATE TABLE dbo.ImportTrsTemp (
    AutoNbr int NULL,
    TrsNo int NULL,
    TrsYear int NULL,
    TrsDate datetime NULL,
    TrsCurrency int NULL,
    TrsLowRate decimal(18,6) NULL,
    TrsTotal decimal(18,2) NULL,
    EmpNo int NULL,
    WareNo1 int NULL,
    WareNo2 int NULL,
    TrsRef nvarchar(100) NULL,
    TrsNote nvarchar(500) NULL,
    Ts_T binary(8) NULL,
    TrsType nvarchar(100) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    ExpDate datetime NULL,
    Cost decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL,
    Id int NULL,
    StationId nvarchar(100) NULL,
    Siz int NULL,
    Col int NULL,
    TrsConfirm bit NULL,
    TrsReturn bit NULL,
    Ts_D binary(8) NULL
);
GO

CREATE TABLE dbo.InterDisGen (
    DiseaseNo int NULL,
    GenerNo int NULL
);
GO

CREATE TABLE dbo.Interface (
    InterfaceNo int NOT NULL,
    InterfaceName nvarchar(250) NULL,
    InterfaceText nvarchar(500) NULL,
    CONSTRAINT PK_Interface PRIMARY KEY (InterfaceNo)
);
GO

CREATE TABLE dbo.InterGen (
    GenerNo int NULL,
    InterNo int NULL,
    LevelNo int NULL
);
GO

CREATE TABLE dbo.InvDetails (
    Id int NULL,
    InvNo int NULL,
    InvYear int NULL,
    CDiscount decimal(18,2) NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    Initial bit NULL DEFAULT 0,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    Vat decimal(18,2) NULL,
    VolNo int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.InvDetailsTemp (
    Id int NULL,
    CDiscount decimal(18,2) NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    Initial bit NULL DEFAULT 0,
    InvNo int NULL,
    InvYear int NULL,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    Vat decimal(18,2) NULL,
    VolNo int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.Inventory (
    InvNo int NOT NULL,
    InvName nvarchar(250) NULL,
    InvDetailsType int NULL,
    InvLocked bit NULL DEFAULT 0,
    InvTypeNo int NULL,
    CONSTRAINT PK_Inventory PRIMARY KEY (InvNo)
);
GO

CREATE TABLE dbo.InvItems (
    InventoryNo int NULL,
    IteCol int NULL,
    IteExpDate datetime NULL,
    IteNo int NULL,
    IteQty decimal(18,2) NULL,
    IteQtyOld decimal(18,2) NULL,
    IteSiz int NULL,
    IteWare int NULL,
    Price decimal(18,2) NULL,
    PriceId int NULL,
    PriceNew decimal(18,2) NULL
);
GO

CREATE TABLE dbo.InvNoYear (
    Export bit NULL DEFAULT 0,
    InvNo int NULL,
    InvYear int NULL,
    [Type] nchar(1) NULL
);
GO

CREATE TABLE dbo.InvTitle (
    InvNo int NOT NULL,
    InvYear int NOT NULL,
    EmpNo int NULL,
    InvCurrency int NULL,
    InvDate datetime NULL,
    InventoryNo int NULL,
    InvLowRate decimal(18,6) NULL,
    InvRef nvarchar(100) NULL,
    InvWareNo int NULL,
    CONSTRAINT PK_InvTitle PRIMARY KEY (InvNo, InvYear)
);
GO

CREATE TABLE dbo.Items (
    IteNo int NULL,
    IteExpdate datetime NULL,
    IteWare int NULL,
    IteSiz int NULL,
    IteCol int NULL,
    PriceId int NOT NULL DEFAULT 0,
    IteQty decimal(18,2) NULL,
    Price decimal(18,2) NULL,
    PriceNew decimal(18,2) NULL,
    CONSTRAINT UQ_Items UNIQUE (IteNo, IteExpdate, IteWare, IteSiz, IteCol, PriceId)
);
GO

CREATE TABLE dbo.JnvDetails (
    JnvId int IDENTITY(1,1) NOT NULL,
    JnvNo int NULL,
    JnvYear int NULL,
    JnvRef bigint NOT NULL DEFAULT 0,
    Id int NULL,
    AccDesc nvarchar(500) NULL,
    AccId int NULL,
    Amount decimal(18,2) NULL,
    AmountCurr int NULL,
    AmountRate decimal(18,6) NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    Exchange decimal(18,2) NULL,
    ManNo int NULL,
    OrgNo int NULL,
    TWareNo int NULL,
    TypeNo int NULL,
    CONSTRAINT PK_JnvDetails PRIMARY KEY (JnvId)
);
GO

CREATE TABLE dbo.JnvTitle (
    JnvNo int NOT NULL,
    JnvRef bigint NOT NULL DEFAULT 0,
    JnvYear int NOT NULL,
    JnvCurrNo int NULL,
    JnvDate datetime NULL,
    JnvMonth int NULL,
    JnvRate decimal(18,6) NULL,
    JnvReference nvarchar(100) NULL,
    JnvRemark nvarchar(500) NULL,
    JnvType int NULL,
    Posted bit NULL DEFAULT 0,
    CONSTRAINT PK_JnvTitle PRIMARY KEY (JnvNo, JnvYear, JnvRef)
);
GO

CREATE TABLE dbo.LCard (
    Discount1 decimal(18,2) NULL,
    Discount2 decimal(18,2) NULL,
    Discount3 decimal(18,2) NULL,
    PointCount int NULL,
    PointDisc1 decimal(18,2) NULL,
    PointDisc2 decimal(18,2) NULL,
    PointDisc3 decimal(18,2) NULL,
    PointValue decimal(18,2) NULL,
    SaleAmount decimal(18,2) NULL
);
GO

CREATE TABLE dbo.Licenses (
    IdNo int NOT NULL,
    ActKey nvarchar(100) NULL,
    AppNo int NULL,
    CodeNo int NULL,
    CompAddress nvarchar(500) NULL,
    CompName nvarchar(250) NULL,
    CompNote nvarchar(500) NULL,
    ConnectedDate datetime NULL,
    CreateDate datetime NULL,
    DatabaseName nvarchar(250) NULL,
    DBName nvarchar(250) NULL,
    ExpDate datetime NULL,
    ExportData bit NULL DEFAULT 0,
    ImportData bit NULL DEFAULT 0,
    InsDate datetime NULL,
    IsInactive bit NULL DEFAULT 0,
    LoginName nvarchar(250) NULL,
    [Password] nvarchar(100) NULL,
    PcName nvarchar(250) NULL,
    RegKey nvarchar(100) NULL,
    ServerName nvarchar(250) NULL,
    SQLQuery nvarchar(max) NULL,
    TypeNo int NULL,
    CONSTRAINT PK_Licenses PRIMARY KEY (IdNo)
);
GO

CREATE TABLE dbo.Logs (
    LogId int IDENTITY(1,1) NOT NULL,
    LogDate datetime NULL,
    LogDetails nvarchar(max) NULL,
    StationId nvarchar(100) NULL,
    UserId int NULL,
    CONSTRAINT PK_Logs PRIMARY KEY (LogId)
);
GO

CREATE TABLE dbo.Manufact (
    ManufNo int NOT NULL,
    ManufName nvarchar(250) NULL,
    CONSTRAINT PK_Manufact PRIMARY KEY (ManufNo)
);
GO

CREATE TABLE dbo.Money (
    Amount1 decimal(18,2) NULL,
    Amount2 decimal(18,2) NULL
);
GO

CREATE TABLE dbo.OfferDiscount (
    OfferDiscountNo int NOT NULL,
    OfferDiscountName nvarchar(250) NULL,
    CONSTRAINT PK_OfferDiscount PRIMARY KEY (OfferDiscountNo)
);
GO

CREATE TABLE dbo.OfferDiscountStock (
    OfferDiscountNo int NULL,
    ProdNumber int NULL,
    Discount decimal(18,2) NULL,
    OldDiscount decimal(18,2) NULL,
    OldSale decimal(18,2) NULL,
    OldSaleCurr int NULL,
    OldVAT decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    SaleCurr int NULL,
    VAT decimal(18,2) NULL
);
GO

CREATE TABLE dbo.Offers (
    ProdNumber int NULL,
    Qty decimal(18,2) NULL,
    Offer int NULL
);
GO

CREATE TABLE dbo.Orders (
    [Date] datetime NULL,
    EmpNo int NULL,
    IsInternal bit NULL DEFAULT 0,
    Offer decimal(18,2) NULL,
    OrderNo int NULL,
    ProdNumber int NULL,
    Qty decimal(18,2) NULL,
    StationId nvarchar(100) NULL,
    SupNo int NULL,
    TrsConfirm bit NULL DEFAULT 0,
    TWareNo int NULL
);
GO

CREATE TABLE dbo.Organizations (
    OrgNo int NOT NULL,
    OrgName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Contact nvarchar(250) NULL,
    Coverage decimal(18,2) NULL,
    Days int NULL,
    Discount decimal(18,2) NULL,
    Fax1 nvarchar(100) NULL,
    Fax2 nvarchar(100) NULL,
    MaxLimit decimal(18,2) NULL,
    Occupation nvarchar(250) NULL,
    Phone1 nvarchar(100) NULL,
    Phone2 nvarchar(100) NULL,
    Phone3 nvarchar(100) NULL,
    Remarks nvarchar(500) NULL,
    IsInactive bit NULL DEFAULT 0,
    CONSTRAINT PK_Organizations PRIMARY KEY (OrgNo)
);
GO

CREATE TABLE dbo.OrgStock (
    OrgNo int NULL,
    ProdNumber int NULL,
    Qty decimal(18,2) NULL
);
GO

CREATE TABLE dbo.[Password] (
    Id int IDENTITY(1,1) NOT NULL,
    CONSTRAINT PK_Password PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.PasswordConfig (
    LockoutDuration int NULL,
    LockoutThreshold int NULL,
    MaximumAge int NULL,
    MinimumAge int NULL,
    MinimumLength int NULL
);
GO

CREATE TABLE dbo.PayCat (
    CatNo int NOT NULL,
    CatName nvarchar(250) NULL,
    AccNo nvarchar(100) NULL,
    CONSTRAINT PK_PayCat PRIMARY KEY (CatNo)
);
GO

CREATE TABLE dbo.PayDetails (
    InvNo int NULL,
    InvYear int NULL,
    PayNo int NULL,
    PayYear int NULL,
    InvCurrency int NULL,
    InvDate datetime NULL,
    InvPaid decimal(18,2) NULL DEFAULT 0,
    InvRef nvarchar(100) NULL,
    InvTotal decimal(18,2) NULL,
    InvType nvarchar(10) NULL,
    LowRate decimal(18,6) NULL
);
GO

CREATE TABLE dbo.PaySettl (
    Amount decimal(18,2) NULL,
    CardNo int NULL,
    CheckId int NULL,
    CurrNo int NULL,
    FromCash int NULL,
    PartNo int NULL,
    PayNo int NULL,
    PayYear int NULL,
    Rate decimal(18,6) NULL,
    [Type] int NULL
);
GO

CREATE TABLE dbo.PayTerms (
    CurrNo int NULL,
    InvNo int NULL,
    InvTypeNo int NULL,
    InvYear int NULL,
    PayAmount decimal(18,2) NULL,
    PayDate datetime NULL,
    PayDesc nvarchar(500) NULL,
    PayPer decimal(18,2) NULL
);
GO

CREATE TABLE dbo.PayTitle (
    PayNo int NOT NULL,
    PayYear int NOT NULL,
    CatPayNo nvarchar(100) NULL,
    EmpNo int NULL,
    PayCurrency int NULL,
    PayDate datetime NULL,
    PayLowRate decimal(18,6) NULL,
    PayNote nvarchar(500) NULL,
    PayRef nvarchar(100) NULL,
    PayReference nvarchar(100) NULL,
    PayTo nvarchar(100) NULL,
    PayTotal decimal(18,2) NULL,
    PayVat decimal(18,2) NULL,
    SelectNo int NULL,
    SelectType int NULL,
    TWareNo int NULL,
    CONSTRAINT PK_PayTitle PRIMARY KEY (PayNo, PayYear)
);
GO

CREATE TABLE dbo.PBalance (
    Id int NOT NULL,
    Amount decimal(18,2) NULL,
    CurrNo int NULL,
    [Date] datetime NULL,
    IsArchived bit NULL DEFAULT 0,
    LowRate decimal(18,6) NULL,
    SelectNo int NULL,
    SelectType int NULL,
    CONSTRAINT PK_PBalance PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.PicLocation (
    Id int IDENTITY(1,1) NOT NULL,
    CategNo int NULL,
    EventId int NULL,
    PicHeight int NULL,
    PicId int NULL,
    PicLeft int NULL,
    PicSizeMode int NULL,
    PicTop int NULL,
    PicWidth int NULL,
    SectorNo int NULL,
    WareNo int NULL,
    CONSTRAINT PK_PicLocation PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Pics (
    PicId int NOT NULL,
    PicData varbinary(max) NULL,
    PicName nvarchar(250) NULL,
    CONSTRAINT PK_Pics PRIMARY KEY (PicId)
);
GO

CREATE TABLE dbo.PriceHistory (
    Cost decimal(18,2) NULL,
    CostCurr int NULL,
    [Date] datetime NULL,
    InvNo int NULL,
    InvYear int NULL,
    Price decimal(18,2) NULL,
    PriceCurr int NULL,
    ProdNumber int NULL,
    [Type] nvarchar(100) NULL,
    Vat decimal(18,2) NULL
);
GO

CREATE TABLE dbo.ProdDetails (
    Col int NULL,
    Cost decimal(18,2) NULL,
    CostCurr int NULL,
    ExpDate datetime NULL,
    InvNo int NULL,
    InvYear int NULL,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    VolNo int NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.ProdFam (
    FamNo int NULL,
    ProdNumber int NULL,
    Barcode nvarchar(100) NULL
);
GO

CREATE TABLE dbo.ProdGen (
    GenerNo int NULL,
    ProdNumber int NULL,
    Barcode nvarchar(100) NULL
);
GO

CREATE TABLE dbo.ProdInactive (
    ProdNumber int NOT NULL,
    CONSTRAINT PK_ProdInactive PRIMARY KEY (ProdNumber)
);
GO

CREATE TABLE dbo.ProdPicture (
    ProdNumber int NOT NULL,
    ProdPicture varbinary(max) NULL,
    CONSTRAINT PK_ProdPicture PRIMARY KEY (ProdNumber)
);
GO

CREATE TABLE dbo.ProdRecom (
    Id int IDENTITY(1,1) NOT NULL,
    AlternNo int NULL,
    HideProduct bit NULL DEFAULT 0,
    ProdNumber int NULL,
    CONSTRAINT PK_ProdRecom PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.ProdTitle (
    InvNo int NOT NULL,
    InvYear int NOT NULL,
    Cost decimal(18,2) NULL,
    CurrNo int NULL,
    EmpNo int NULL,
    ExpDate datetime NULL,
    FormulaNo int NULL,
    InvDate datetime NULL,
    InvRate decimal(18,6) NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    WareNo int NULL,
    CONSTRAINT PK_ProdTitle PRIMARY KEY (InvNo, InvYear)
);
GO

CREATE TABLE dbo.ProductionConfig (
    AutoPurchase bit NULL DEFAULT 0,
    AutoSale bit NULL DEFAULT 0,
    ClientNo int NULL,
    Credit bit NULL DEFAULT 0,
    DBName nvarchar(250) NULL,
    FProfitPercent decimal(18,2) NULL,
    FSupNo int NULL,
    FTypeNo int NULL,
    FVolNo int NULL,
    ISupNo int NULL,
    ITypeNo int NULL,
    IVolNo int NULL,
    IWareNo int NULL,
    SalePrice int NULL,
    SpecialDisc decimal(18,2) NULL
);
GO

CREATE TABLE dbo.ProdZone (
    ProdNumber int NULL,
    WareNo int NULL,
    BinNo int NULL,
    ZoneNo int NULL
);
GO

CREATE TABLE dbo.ProformaConfig (
    Id int IDENTITY(1,1) NOT NULL,
    FieldLocationX int NULL,
    FieldName nvarchar(250) NULL,
    FieldText nvarchar(500) NULL,
    FieldType int NULL,
    FiledLocationY int NULL,
    FiledSizeX int NULL,
    FiledSizeY int NULL,
    FiledVisible bit NULL DEFAULT 0,
    CONSTRAINT PK_ProformaConfig PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.ProformaDetails (
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ProdNumber int NULL,
    ProformaNo int NULL,
    ProformaYear int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Treatment nvarchar(max) NULL,
    VAT decimal(18,2) NULL
);
GO

CREATE TABLE dbo.ProformaSkip (
    ProfNo int NULL,
    ProfDate datetime NULL,
    ProfUsed bit NULL DEFAULT 0,
    ProfYear int NULL
);
GO

CREATE TABLE dbo.ProformaTitle (
    ProformaNo int NOT NULL,
    ProformaYear int NOT NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    ProformaCurrency int NULL,
    ProformaDate datetime NULL,
    ProformaGlobalDisc decimal(18,2) NULL,
    ProformaLowRate decimal(18,6) NULL,
    ProformaTotalTtc decimal(18,2) NULL,
    ProformaTotalVat decimal(18,2) NULL,
    Remarks nvarchar(500) NULL,
    SalesmanNo int NULL,
    CONSTRAINT PK_ProformaTitle PRIMARY KEY (ProformaNo, ProformaYear)
);
GO

CREATE TABLE dbo.ProjectPhase (
    PhaseId int NOT NULL,
    PhaseName nvarchar(250) NULL,
    ProjNo int NULL,
    CONSTRAINT PK_ProjectPhase PRIMARY KEY (PhaseId)
);
GO

CREATE TABLE dbo.ProjectPriority (
    PriorityNo int NOT NULL,
    PriorityName nvarchar(250) NULL,
    CONSTRAINT PK_ProjectPriority PRIMARY KEY (PriorityNo)
);
GO

CREATE TABLE dbo.ProjectStatus (
    StatusNo int NOT NULL,
    StatusName nvarchar(250) NULL,
    CONSTRAINT PK_ProjectStatus PRIMARY KEY (StatusNo)
);
GO

CREATE TABLE dbo.ProjectStatusDetails (
    ProjNo int NOT NULL,
    StatusNo int NOT NULL,
    StatusDate datetime NOT NULL,
    EmpNo int NULL
);
GO

CREATE TABLE dbo.PVault (
    [No] int NOT NULL,
    [Name] nvarchar(250) NULL,
    UserName nvarchar(250) NULL,
    [Password] nvarchar(500) NULL,
    Notes nvarchar(max) NULL,
    CONSTRAINT PK_PVault PRIMARY KEY ([No])
);
GO

CREATE TABLE dbo.QtyMinMax (
    ProdNumber int NULL,
    WareNo int NULL,
    QtyAvg decimal(18,2) NULL,
    QtyMax decimal(18,2) NULL,
    QtyMin decimal(18,2) NULL
);
GO

CREATE TABLE dbo.QtyOutTemp (
    Id int IDENTITY(1,1) NOT NULL,
    CONSTRAINT PK_QtyOutTemp PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.QuickAccConfig (
    Id int IDENTITY(1,1) NOT NULL,
    AccId int NULL,
    AccName nvarchar(250) NULL,
    AccNo nvarchar(100) NULL,
    InvTypeName nvarchar(250) NULL,
    InvTypeNo int NULL,
    CONSTRAINT PK_QuickAccConfig PRIMARY KEY (Id)
);
GO

-- The program writes CurrNo, DateRate, LowRate, HighRate (ImportExport inserts these four
-- without a column list) and reads CurrRate, the rate amounts are counted at: the low rate.
CREATE TABLE dbo.Rates (
    Id int IDENTITY(1,1) NOT NULL,
    CurrNo int NULL,
    DateRate datetime NULL,
    LowRate decimal(18,6) NULL,
    HighRate decimal(18,6) NULL,
    CurrRate AS (LowRate),
    CONSTRAINT PK_Rates PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.RecDetails (
    BillNo int NULL,
    BillYear int NULL,
    RecNo int NULL,
    RecYear int NULL,
    BillCurrency int NULL,
    BillDate datetime NULL,
    BillPaid decimal(18,2) NULL,
    BillTotal decimal(18,2) NULL,
    BillType int NULL,
    LowRate decimal(18,6) NULL
);
GO

CREATE TABLE dbo.RecSettl (
    Amount decimal(18,2) NULL,
    CardNo int NULL,
    CheckId int NULL,
    CurrNo int NULL,
    Rate decimal(18,6) NULL,
    RecNo int NULL,
    RecYear int NULL,
    [Type] int NULL
);
GO

CREATE TABLE dbo.RecTitle (
    RecNo int NOT NULL,
    RecYear int NOT NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    ManNo int NULL,
    OrgNo int NULL,
    RecCurrency int NULL,
    RecDate datetime NULL,
    RecGlobalDisc int NULL,
    RecLowRate decimal(18,6) NULL,
    RecRef nvarchar(100) NULL,
    RecReference nvarchar(100) NULL,
    RecTotal decimal(18,2) NULL,
    Remarks nvarchar(500) NULL,
    TWareNo int NULL,
    CONSTRAINT PK_RecTitle PRIMARY KEY (RecNo, RecYear)
);
GO

CREATE TABLE dbo.RecurServices (
    ServiceNo int NOT NULL,
    ServiceName nvarchar(250) NULL,
    ClientNo int NULL,
    Cost decimal(18,2) NULL,
    CostCurrNo int NULL,
    Email nvarchar(100) NULL,
    EmailAdmin nvarchar(100) NULL,
    ExpDate datetime NULL,
    InvNo int NULL,
    InvYear int NULL,
    NbrOfMonths nvarchar(100) NULL,
    Note nvarchar(500) NULL,
    NotifyAdmin bit NULL DEFAULT 0,
    NotifyClient bit NULL DEFAULT 0,
    NotifyDaysBefore nvarchar(100) NULL,
    Recurrence bit NULL DEFAULT 0,
    SentDate datetime NULL,
    ServiceCategoryNo int NULL,
    ServiceTypeNo int NULL,
    StatusId int NULL,
    CONSTRAINT PK_RecurServices PRIMARY KEY (ServiceNo)
);
GO

CREATE TABLE dbo.Remarks (
    Id int IDENTITY(1,1) NOT NULL,
    [Date] datetime NULL,
    DateDone datetime NULL,
    DateWorkingOn datetime NULL,
    Details nvarchar(max) NULL,
    EmpNo int NULL,
    FollowUpDate datetime NULL,
    FollowUpEmpNo int NULL,
    InvNo int NULL,
    InvTypeNo int NULL,
    InvYear int NULL,
    SelectNo int NULL,
    SelectTypeNo int NULL,
    StatusId int NULL,
    CONSTRAINT PK_Remarks PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.RepBasket (
    Id int IDENTITY(1,1) NOT NULL,
    CONSTRAINT PK_RepBasket PRIMARY KEY (Id)
);
GO

-- Label rows (Barcode.PrintBarcode): ProdNumber is the printed label number (12 digits, or
-- EAN-13 font characters) and ExpDate the expiry as shown ("03/2027"), both text.
CREATE TABLE dbo.RepComBarcode (
    SupNo int NULL,
    ComRef nvarchar(100) NULL,
    CurrSymb nvarchar(100) NULL,
    ExpDate nvarchar(100) NULL,
    FormName nvarchar(250) NULL,
    ProdName nvarchar(250) NULL,
    ProdNumber nvarchar(100) NULL,
    Quantity decimal(18,2) NULL,
    SaleTTc decimal(18,2) NULL,
    Station nvarchar(100) NULL,
    SupName nvarchar(250) NULL
);
GO

CREATE TABLE dbo.RequestQuotes (
    Id int IDENTITY(1,1) NOT NULL,
    Company nvarchar(250) NULL,
    [Date] datetime NULL,
    DateSent datetime NULL,
    DueDate datetime NULL,
    EmpNo int NULL,
    [Name] nvarchar(250) NULL,
    Phone nvarchar(100) NULL,
    Price decimal(18,2) NULL,
    ProjectDetails nvarchar(max) NULL,
    ProjectTypeNo int NULL,
    SourceNo int NULL,
    StatusId int NULL,
    CONSTRAINT PK_RequestQuotes PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Reserved (
    CategNo int NULL,
    EventId int NULL,
    Seat nvarchar(max) NULL,
    SectorNo int NULL,
    WareNo int NULL,
    [Status] int NULL
);
GO

CREATE TABLE dbo.RetDetails (
    Id int NULL,
    RetNo int NULL,
    RetYear int NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    ExpDate datetime NULL,
    PriceId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    RetType nvarchar(100) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    Treatment nvarchar(max) NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL
);
GO

CREATE TABLE dbo.RetTitle (
    RetNo int NOT NULL,
    RetYear int NOT NULL,
    ComNo int NULL,
    ComRef nvarchar(100) NULL,
    ComYear int NULL,
    EmpNo int NULL,
    ExprtAcc bit NULL DEFAULT 0,
    Note nvarchar(500) NULL,
    RetCurrency int NULL,
    RetDate datetime NULL,
    RetGlobalDisc decimal(18,2) NULL,
    RetLowRate decimal(18,6) NULL,
    RetRef nvarchar(100) NULL,
    RetTotal decimal(18,2) NULL,
    RetTotalTtc decimal(18,2) NULL,
    RetTotalVat decimal(18,2) NULL,
    RetTotalWithVat decimal(18,2) NULL,
    SupNo int NULL,
    CONSTRAINT PK_RetTitle PRIMARY KEY (RetNo, RetYear)
);
GO

CREATE TABLE dbo.SaleOrders (
    Id int IDENTITY(1,1) NOT NULL,
    CONSTRAINT PK_SaleOrders PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.SalesMen (
    ManNo int NOT NULL,
    ManName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Birth datetime NULL,
    CardNo int NULL,
    Commission int NULL,
    CurrNo int NULL,
    FinancialNo nvarchar(100) NULL,
    HiredDate datetime NULL,
    ManPicture image NULL,
    ManTypeNo int NULL,
    Notes nvarchar(500) NULL,
    PcUserId nvarchar(100) NULL,
    Ph1 nvarchar(100) NULL,
    Ph2 nvarchar(100) NULL,
    Salary decimal(18,2) NULL,
    TermDate datetime NULL,
    TitNo int NULL,
    CONSTRAINT PK_SalesMen PRIMARY KEY (ManNo)
);
GO

CREATE TABLE dbo.SalesProfitDiscount (
    Id int NOT NULL,
    Discount decimal(18,2) NULL,
    FromDate datetime NULL,
    ProdTypeNo int NULL,
    Profit decimal(18,2) NULL,
    Taxable bit NULL DEFAULT 0,
    ToDate datetime NULL,
    CONSTRAINT PK_SalesProfitDiscount PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.SaOrdersDetails (
    Discount decimal(18,2) NULL,
    OrdNo int NULL,
    OrdYear int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Vat decimal(18,2) NULL
);
GO

CREATE TABLE dbo.SaOrdersTitle (
    OrdNo int NOT NULL,
    OrdYear int NOT NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    OrdCurrency int NULL,
    OrdDate datetime NULL,
    OrdLowRate decimal(18,6) NULL,
    OrdNote nvarchar(500) NULL,
    OrdTotal decimal(18,2) NULL,
    OrdTotalTtc decimal(18,2) NULL,
    OrdTotalVat decimal(18,2) NULL,
    CONSTRAINT PK_SaOrdersTitle PRIMARY KEY (OrdNo, OrdYear)
);
GO

CREATE TABLE dbo.SeatLocation (
    Id int IDENTITY(1,1) NOT NULL,
    CategNo int NULL,
    EventId int NULL,
    LocatX int NULL,
    LocatY int NULL,
    Seat nvarchar(max) NULL,
    SectorNo int NULL,
    WareNo int NULL,
    CONSTRAINT PK_SeatLocation PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.Seats (
    Id int IDENTITY(1,1) NOT NULL,
    CategNo int NULL,
    EventId int NULL,
    [Row] nvarchar(100) NULL,
    SeatCount int NULL,
    SectorNo int NULL,
    WareNo int NULL,
    CONSTRAINT PK_Seats PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.[Security] (
    EmpNo int NOT NULL,
    UserName nvarchar(250) NULL,
    [Password] nvarchar(100) NULL,
    PasswordDate datetime NULL,
    Discount decimal(18,2) NULL,
    [Limit] bit NULL DEFAULT 0,
    [Security] nvarchar(500) NULL,
    CONSTRAINT PK_Security PRIMARY KEY (EmpNo)
);
GO

CREATE TABLE dbo.ServiceCategory (
    ServiceCategoryNo int NOT NULL,
    ServiceCategoryName nvarchar(250) NULL,
    CONSTRAINT PK_ServiceCategory PRIMARY KEY (ServiceCategoryNo)
);
GO

CREATE TABLE dbo.SettlType (
    TypeNo int NOT NULL,
    TypeName nvarchar(250) NULL,
    AccId int NULL,
    AccIdPay int NULL,
    AccName nvarchar(250) NULL,
    AccNo nvarchar(100) NULL,
    CONSTRAINT PK_SettlType PRIMARY KEY (TypeNo)
);
GO

CREATE TABLE dbo.Sizes (
    SzNo int NOT NULL,
    SzName nvarchar(250) NULL,
    CONSTRAINT PK_Sizes PRIMARY KEY (SzNo)
);
GO

CREATE TABLE dbo.SourceType (
    SourceNo int NOT NULL,
    SourceName nvarchar(250) NULL,
    CONSTRAINT PK_SourceType PRIMARY KEY (SourceNo)
);
GO

CREATE TABLE dbo.Stock (
    ProdNumber int NOT NULL,
    AvgCost decimal(18,2) NULL,
    AvgCostCurr int NULL,
    BinNo int NULL,
    BrandNo int NULL,
    CDiscount decimal(18,2) NULL,
    CodeMOPH int NULL,
    Contra nvarchar(13) NULL,  -- the 13 contraindication flags as digits (Contra form)
    ContraName nvarchar(250) NULL,
    CountryNo int NULL,
    Discount decimal(18,2) NULL,
    DosageNo int NULL,
    InsideNo int NULL,
    IntroDate datetime NULL,
    LastCost decimal(18,2) NULL,
    LastCostCurr int NULL,
    NSSF bit NULL DEFAULT 0,
    PrintBarc bit NULL DEFAULT 0,
    ProdBarcode nvarchar(100) NULL,
    ProdDetails nvarchar(max) NULL,
    ProdIsDisc bit NULL DEFAULT 0,
    ProdLocation nvarchar(100) NULL,
    ProdName nvarchar(250) NULL,
    ProdParentNo int NULL,
    ProdPicture1 varbinary(max) NULL,
    ProdType int NULL,
    Production bit NULL DEFAULT 0,
    ProdWebsite nvarchar(500) NULL,
    QtyAvg decimal(18,2) NULL,
    QtyMax decimal(18,2) NULL,
    QtyMin decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    SaleCurr int NULL,
    SupNo int NULL,
    Units int NULL,
    Vat decimal(18,2) NULL,
    WSale decimal(18,2) NULL,
    WSaleCurr int NULL,
    WtVolNo int NULL,
    ZoneNo int NULL,
    CONSTRAINT PK_Stock PRIMARY KEY (ProdNumber)
);
GO

CREATE TABLE dbo.StockMOPH (
    Agent nvarchar(250) NULL,
    [Brand name] nvarchar(250) NULL,
    Code int NULL,
    Country nvarchar(100) NULL,
    Exch_Dates nvarchar(100) NULL,
    Form nvarchar(250) NULL,
    Manufacturer nvarchar(250) NULL,
    [Pharmacist Margin] decimal(18,2) NULL,
    Presentation nvarchar(250) NULL,
    [Registration number] nvarchar(100) NULL,
    [Responsible Party Country] nvarchar(100) NULL,
    [Responsible Party Name] nvarchar(250) NULL,
    Strength nvarchar(250) NULL,
    [WEB Public Price] decimal(18,2) NULL
);
GO

CREATE TABLE dbo.Suppliers (
    SupNo int NOT NULL,
    SupName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Contact nvarchar(250) NULL,
    Days int NULL,
    Drugstore bit NULL DEFAULT 0,
    Fax1 nvarchar(100) NULL,
    Fax2 nvarchar(100) NULL,
    FinancialNo nvarchar(100) NULL,
    IsInactive bit NULL DEFAULT 0,
    IsOrder bit NULL DEFAULT 0,
    MaxLimit decimal(18,2) NULL,
    Occupation nvarchar(250) NULL,
    Phone1 nvarchar(100) NULL,
    Phone2 nvarchar(100) NULL,
    Phone3 nvarchar(100) NULL,
    Remarks nvarchar(500) NULL,
    TypeNo int NULL,
    CONSTRAINT PK_Suppliers PRIMARY KEY (SupNo)
);
GO

CREATE TABLE dbo.SuppliersContacts (
    Id int IDENTITY(1,1) NOT NULL,
    Department nvarchar(100) NULL,
    Email nvarchar(100) NULL,
    [Name] nvarchar(250) NULL,
    Occupation nvarchar(250) NULL,
    Phone nvarchar(100) NULL,
    SuppNo int NULL,
    CONSTRAINT PK_SuppliersContacts PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.SynchConfig (
    TableName nvarchar(128) NOT NULL,
    ImportData bit NULL DEFAULT 0,
    ExportData bit NULL DEFAULT 0,
    CONSTRAINT PK_SynchConfig PRIMARY KEY (TableName)
);
GO

CREATE TABLE dbo.Tasks (
    Id int IDENTITY(1,1) NOT NULL,
    CostPerHour decimal(18,2) NULL,
    CurrNo int NULL,
    DueDate datetime NULL,
    FromEmpNo int NULL,
    InvNo int NULL,
    InvYear int NULL,
    LowRate decimal(18,6) NULL,
    ProjNo int NULL,
    Quantity decimal(18,2) NULL,
    StartDate datetime NULL,
    TaskDate datetime NULL,
    TaskDetails nvarchar(max) NULL,
    TaskNo int NULL,
    TaskTitle nvarchar(250) NULL,
    TaskYear int NULL,
    ToEmpNo int NULL,
    VolNo int NULL,
    VolumeNo int NULL,
    VolValue decimal(18,2) NULL,
    CONSTRAINT PK_Tasks PRIMARY KEY (Id)
);
GO

CREATE TABLE dbo.TaskStartEnd (
    TaskNo int NULL,
    EmpNo int NULL,
    TaskDate datetime NULL,
    TaskYear int NULL,
    TypeNo int NULL
);
GO

CREATE TABLE dbo.tbPartners (
    PartNo int NOT NULL,
    PartName nvarchar(250) NULL,
    AccId int NULL,
    PartShare decimal(18,2) NULL,
    CONSTRAINT PK_tbPartners PRIMARY KEY (PartNo)
);
GO

CREATE TABLE dbo.tbProjClass (
    ClassNo int NOT NULL,
    ClassName nvarchar(250) NULL,
    CONSTRAINT PK_tbProjClass PRIMARY KEY (ClassNo)
);
GO

CREATE TABLE dbo.tbProjects (
    ProjNo int NOT NULL,
    ProjName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    ClassNo int NULL,
    ClientNo int NULL,
    Company nvarchar(250) NULL,
    ContactName nvarchar(250) NULL,
    CountryNo int NULL,
    DeadLineDate datetime NULL,
    Email nvarchar(100) NULL,
    FinishDate datetime NULL,
    Mobile nvarchar(100) NULL,
    nbrBasement int NULL,
    nbrBlocks int NULL,
    nbrFloors int NULL,
    nbrPark int NULL,
    nbrStore int NULL,
    nbrUnits int NULL,
    Phone nvarchar(100) NULL,
    PriorityNo int NULL,
    ProjectDetails nvarchar(max) NULL,
    ProjectNotes nvarchar(max) NULL,
    SpaceM2 decimal(18,2) NULL,
    StartDate datetime NULL,
    TypeNo int NULL,
    Website nvarchar(500) NULL,
    CONSTRAINT PK_tbProjects PRIMARY KEY (ProjNo)
);
GO

CREATE TABLE dbo.tbProjPic (
    PicMainId int NULL,
    PicSubId int NULL,
    ProjNo int NULL,
    PicSizeMode int NULL
);
GO

CREATE TABLE dbo.tbProjType (
    TypeNo int NOT NULL,
    TypeName nvarchar(250) NULL,
    CONSTRAINT PK_tbProjType PRIMARY KEY (TypeNo)
);
GO

CREATE TABLE dbo.TestDetails (
    Cost decimal(18,2) NULL,
    Discount decimal(18,2) NULL,
    OrderId int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    QuantityTypeName nvarchar(250) NULL,
    QuantityTypeNo int NULL,
    Sale decimal(18,2) NULL,
    TestNo int NULL,
    TestYear int NULL,
    Treatment nvarchar(max) NULL,
    VAT decimal(18,2) NULL
);
GO

CREATE TABLE dbo.TestTitle (
    TestNo int NOT NULL,
    TestYear int NOT NULL,
    ClientName nvarchar(250) NULL,
    ClientNo int NULL,
    EmpNo int NULL,
    InvRef nvarchar(100) NULL,
    PriceType nvarchar(100) NULL,
    SalesmanNo int NULL,
    TestCurrency int NULL,
    TestDate datetime NULL,
    TestGlobalDisc int NULL,
    TestLowRate decimal(18,6) NULL,
    TestTotalTtc decimal(18,2) NULL,
    TestTotalVat decimal(18,2) NULL,
    CONSTRAINT PK_TestTitle PRIMARY KEY (TestYear, TestNo)
);
GO

CREATE TABLE dbo.TFormulas (
    FormulaNo int NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL
);
GO

CREATE TABLE dbo.TicketInfo (
    CategNo int NULL,
    EventId int NULL,
    ProdNumber int NULL,
    SectorNo int NULL,
    TextInfo nvarchar(max) NULL
);
GO

CREATE TABLE dbo.TrsDetails (
    Id int NULL,
    TrsNo int NULL,
    TrsYear int NULL,
    Col int NULL,
    Cost decimal(18,2) NULL,
    ExpDate datetime NULL,
    PriceId int NULL,
    ProdNote nvarchar(500) NULL,
    ProdNumber int NULL,
    Quantity decimal(18,2) NULL,
    Sale decimal(18,2) NULL,
    Siz int NULL,
    StationId nvarchar(100) NULL,
    TInvNo int NULL,
    TInvYear int NULL,
    TrsConfirm bit NULL DEFAULT 0,
    TrsReturn bit NULL DEFAULT 0,
    TrsType nvarchar(100) NULL,
    Ts rowversion,
    tsPOS bigint NULL,
    TWareNo int NULL,
    Vat decimal(18,2) NULL,
    WareNo int NULL,
    WareNo2 int NULL
);
GO

CREATE TABLE dbo.TrsTitle (
    TrsNo int NOT NULL,
    TrsYear int NOT NULL,
    EmpNo int NULL,
    OrderNo int NULL,
    RequestEmpNo int NULL,
    Sent bit NULL DEFAULT 0,
    TInvNo int NULL,
    TInvYear int NULL,
    TrsConfirm bit NULL DEFAULT 0,
    TrsCurrency int NULL,
    TrsDate datetime NULL,
    TrsLowRate decimal(18,6) NULL,
    TrsNote nvarchar(500) NULL,
    TrsRef nvarchar(100) NULL,
    TrsTotal decimal(18,2) NULL,
    TrsTotalTtc decimal(18,2) NULL,
    TrsTotalVat decimal(18,2) NULL,
    TrsTotalWithVat decimal(18,2) NULL,
    Ts rowversion,
    TsPos bigint NULL,
    TWareNo int NULL,
    WareNo1 int NULL,
    WareNo2 int NULL,
    CONSTRAINT PK_TrsTitle PRIMARY KEY (TrsNo, TrsYear)
);
GO

CREATE TABLE dbo.[Type] (
    TypeNo int NOT NULL,
    TypeName nvarchar(250) NULL,
    CostAccId int NULL,
    CostAccName nvarchar(250) NULL,
    CostAccNo nvarchar(100) NULL,
    CostGoodsSoldName nvarchar(250) NULL,
    CostGoodsSoldNo nvarchar(100) NULL,
    ItemTypeNo int NULL,
    SaleAccId int NULL,
    SaleAccName nvarchar(250) NULL,
    SaleAccNo nvarchar(100) NULL,
    StockAccId int NULL,
    TaxInAccId int NULL,
    TaxOutAccId int NULL,
    TypeProfit decimal(18,2) NULL,
    CONSTRAINT PK_Type PRIMARY KEY (TypeNo)
);
GO

CREATE TABLE dbo.VolumeCategory (
    CatNo int NOT NULL,
    CONSTRAINT PK_VolumeCategory PRIMARY KEY (CatNo)
);
GO

CREATE TABLE dbo.Warehouse (
    WareNo int NOT NULL,
    WareName nvarchar(250) NULL,
    Address nvarchar(500) NULL,
    Connected bit NULL DEFAULT 0,
    DatabaseName nvarchar(250) NULL,
    Region nvarchar(100) NULL,
    ServerName nvarchar(250) NULL,
    CONSTRAINT PK_Warehouse PRIMARY KEY (WareNo)
);
GO

CREATE TABLE dbo.WeightVol (
    VolNo int NOT NULL,
    VolName nvarchar(250) NULL,
    VolCat int NULL,
    VolValue decimal(18,2) NULL,
    CONSTRAINT PK_WeightVol PRIMARY KEY (VolNo)
);
GO

CREATE TABLE dbo.WorkTime (
    [Day] nvarchar(100) NULL,
    EmpNo int NULL,
    FromTime datetime NULL,
    NbrHours int NULL,
    ToTime datetime NULL
);
GO

CREATE TABLE dbo.Zones (
    ZoneNo int NOT NULL,
    ZoneName nvarchar(250) NULL,
    WareNo int NULL,
    CONSTRAINT PK_Zones PRIMARY KEY (ZoneNo)
);
GO
