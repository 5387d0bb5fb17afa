-- Melderex database: the tables, views and seed rows the program uses, run through DBConn when the database is first created.
CREATE TABLE [Options] (
    [Name] nvarchar(50) NOT NULL PRIMARY KEY,
    [Value] nvarchar(255)
);

CREATE TABLE [Accounts] (
    [AccountName] nvarchar(50) NOT NULL PRIMARY KEY,
    [AccountValue] money NOT NULL DEFAULT 0
);

CREATE TABLE [Transactions] (
    [TransID] bigint NOT NULL,
    [TransDate] datetime,
    [Account] nvarchar(50),
    [Source] nvarchar(50),
    [SourceNo] bigint,
    [Memo] nvarchar(255),
    [DebitAmount] money DEFAULT 0,
    [CreditAmount] money DEFAULT 0
);

CREATE TABLE [Customers] (
    [Code] bigint NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL UNIQUE,
    [VehicleNo] nvarchar(50) DEFAULT '',
    [ContactPerson] nvarchar(100) DEFAULT '',
    [Telephone] nvarchar(50) DEFAULT '',
    [Fax] nvarchar(50) DEFAULT '',
    [Mobile] nvarchar(50) DEFAULT '',
    [Address] nvarchar(255) DEFAULT '',
    [City] nvarchar(50) DEFAULT '',
    [Country] nvarchar(50) DEFAULT '',
    [Website] nvarchar(100) DEFAULT '',
    [Email] nvarchar(100) DEFAULT '',
    [Remarks] nvarchar(255) DEFAULT '',
    [Balance] money NOT NULL DEFAULT 0,
    [IsActive] bit NOT NULL DEFAULT 1,
    [LastModifiedDate] datetime
);

CREATE TABLE [Suppliers] (
    [Code] bigint NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL UNIQUE,
    [ContactPerson] nvarchar(100) DEFAULT '',
    [Telephone] nvarchar(50) DEFAULT '',
    [Fax] nvarchar(50) DEFAULT '',
    [Mobile] nvarchar(50) DEFAULT '',
    [Address] nvarchar(255) DEFAULT '',
    [City] nvarchar(50) DEFAULT '',
    [Country] nvarchar(50) DEFAULT '',
    [Website] nvarchar(100) DEFAULT '',
    [Email] nvarchar(100) DEFAULT '',
    [PaymentTerms] nvarchar(255) DEFAULT '',
    [DeliveryTerms] nvarchar(255) DEFAULT '',
    [Remarks] nvarchar(255) DEFAULT '',
    [Balance] money NOT NULL DEFAULT 0,
    [IsActive] bit NOT NULL DEFAULT 1,
    [LastModifiedDate] datetime
);

CREATE TABLE [EmployeeManager] (
    [EmployeeCode] bigint NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL UNIQUE,
    [Login] nvarchar(50) DEFAULT '',
    [Password] nvarchar(50) DEFAULT '',
    [Role] nvarchar(20) DEFAULT 'SalesPerson',
    [Telephone] nvarchar(50) DEFAULT '',
    [Mobile] nvarchar(50) DEFAULT '',
    [Email] nvarchar(100) DEFAULT '',
    [Address] nvarchar(255) DEFAULT '',
    [City] nvarchar(50) DEFAULT '',
    [Country] nvarchar(50) DEFAULT '',
    [Salary] money NOT NULL DEFAULT 0,
    [Allowances] money NOT NULL DEFAULT 0,
    [Balance] money NOT NULL DEFAULT 0,
    [IsActive] smallint NOT NULL DEFAULT 1,
    [LastModifiedDate] datetime
);

CREATE TABLE [ProductsManager] (
    [Code] bigint NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL UNIQUE,
    [Company] nvarchar(100) DEFAULT '',
    [Category] nvarchar(100) DEFAULT '',
    [Unit] nvarchar(50) DEFAULT '',
    [PackQuantity] nvarchar(20) NOT NULL DEFAULT '1X1',
    [CurrentStockLoose] bigint NOT NULL DEFAULT 0,
    [CurrentValue] money NOT NULL DEFAULT 0,
    [LastPurchasePriceLoose] money NOT NULL DEFAULT 0,
    [LastPurchasePricePack] money NOT NULL DEFAULT 0,
    [LastSalePriceLoose] money NOT NULL DEFAULT 0,
    [LastSalePricePack] money NOT NULL DEFAULT 0,
    [LastPurchasePrice] money AS ([LastPurchasePriceLoose]),
    [Description] nvarchar(255) DEFAULT '',
    [Specification] nvarchar(255) DEFAULT '',
    [IsActive] smallint NOT NULL DEFAULT 1,
    [LastModifiedDate] datetime,
    [MinimumStockLevelPack] int NOT NULL DEFAULT -1,
    [Expires] int NOT NULL DEFAULT 0,
    [Barcode] nvarchar(50)
);

CREATE TABLE [ExpiryManager] (
    [ProductCode] bigint NOT NULL,
    [BatchNo] nvarchar(50) NOT NULL,
    [Stock] bigint NOT NULL DEFAULT 0,
    [ExpiryDate] datetime,
    PRIMARY KEY ([ProductCode], [BatchNo])
);

CREATE TABLE [Sales] (
    [SaleID] bigint NOT NULL PRIMARY KEY,
    [SubTotal] money NOT NULL DEFAULT 0,
    [Discount] money NOT NULL DEFAULT 0,
    [TotalAmount] money NOT NULL DEFAULT 0,
    [PaidAmount] money NOT NULL DEFAULT 0,
    [SaleDate] datetime,
    [CustomerCode] nvarchar(20) DEFAULT ''
);

CREATE TABLE [SalesDetail] (
    [SaleID] bigint NOT NULL,
    [RowID] int NOT NULL,
    [ProductCode] bigint NOT NULL,
    [Type] nvarchar(10),
    [RetailPrice] money NOT NULL DEFAULT 0,
    [Quantity] int NOT NULL DEFAULT 0,
    [Discount] money NOT NULL DEFAULT 0,
    [Amount] money NOT NULL DEFAULT 0,
    [Investment] money NOT NULL DEFAULT 0,
    [Profit] money NOT NULL DEFAULT 0,
    [BatchNo] nvarchar(50) DEFAULT '',
    PRIMARY KEY ([SaleID], [RowID])
);

CREATE TABLE [SaleReturn] (
    [SaleID] bigint NOT NULL PRIMARY KEY,
    [SubTotal] money NOT NULL DEFAULT 0,
    [Discount] money NOT NULL DEFAULT 0,
    [TotalAmount] money NOT NULL DEFAULT 0,
    [PaidAmount] money NOT NULL DEFAULT 0,
    [SaleDate] datetime,
    [CustomerCode] nvarchar(20) DEFAULT ''
);

CREATE TABLE [SaleReturnDetail] (
    [SaleID] bigint NOT NULL,
    [RowID] int NOT NULL,
    [ProductCode] bigint NOT NULL,
    [Type] nvarchar(10),
    [RetailPrice] money NOT NULL DEFAULT 0,
    [Quantity] int NOT NULL DEFAULT 0,
    [Discount] money NOT NULL DEFAULT 0,
    [Amount] money NOT NULL DEFAULT 0,
    [Investment] money NOT NULL DEFAULT 0,
    [Profit] money NOT NULL DEFAULT 0,
    [BatchNo] nvarchar(50) DEFAULT '',
    PRIMARY KEY ([SaleID], [RowID])
);

CREATE TABLE [PurchaseBill] (
    [POID] bigint NOT NULL PRIMARY KEY,
    [PurchaseDate] datetime,
    [SupplierCode] bigint,
    [SupplierInvoiceNo] nvarchar(50) DEFAULT '',
    [SubTotal] money NOT NULL DEFAULT 0,
    [Freight] money NOT NULL DEFAULT 0,
    [Discount] money NOT NULL DEFAULT 0,
    [TotalAmount] money NOT NULL DEFAULT 0,
    [AppliedAmount] money NOT NULL DEFAULT 0
);

CREATE TABLE [PurchaseBillDetail] (
    [POID] bigint NOT NULL,
    [RowID] int NOT NULL,
    [ProductCode] bigint NOT NULL,
    [Quantity] int NOT NULL DEFAULT 0,
    [RetailPrice] money NOT NULL DEFAULT 0,
    [TradePrice] money NOT NULL DEFAULT 0,
    [FixedDiscount] money NOT NULL DEFAULT 0,
    [ExtraDiscount] money NOT NULL DEFAULT 0,
    [Amount] money NOT NULL DEFAULT 0,
    [Type] nvarchar(10),
    [BatchNo] nvarchar(50) DEFAULT '',
    [ExpiryDate] datetime,
    PRIMARY KEY ([POID], [RowID])
);

CREATE TABLE [PurchaseReturn] (
    [PRID] bigint NOT NULL PRIMARY KEY,
    [ReturnDate] datetime,
    [SupplierCode] bigint,
    [SupplierInvoiceNo] nvarchar(50) DEFAULT '',
    [TotalAmount] money NOT NULL DEFAULT 0,
    [AppliedAmount] money NOT NULL DEFAULT 0
);

CREATE TABLE [PurchaseReturnDetail] (
    [PRID] bigint NOT NULL,
    [RowID] int NOT NULL,
    [ProductCode] bigint NOT NULL,
    [Quantity] int NOT NULL DEFAULT 0,
    [ReturnPrice] money NOT NULL DEFAULT 0,
    [Amount] money NOT NULL DEFAULT 0,
    [Type] nvarchar(10),
    [Investment] money NOT NULL DEFAULT 0,
    [Profit] money NOT NULL DEFAULT 0,
    [BatchNo] nvarchar(50) DEFAULT '',
    PRIMARY KEY ([PRID], [RowID])
);

CREATE TABLE [PurchaseQuotation] (
    [PQID] bigint NOT NULL PRIMARY KEY,
    [QuoteDate] datetime,
    [SupplierCode] bigint,
    [SubTotal] money DEFAULT 0,
    [Discount] money DEFAULT 0,
    [Freight] money DEFAULT 0,
    [TotalAmount] money DEFAULT 0
);

CREATE TABLE [PurchaseQuotationDetail] (
    [PQID] bigint NOT NULL,
    [RowID] int NOT NULL,
    [ProductCode] bigint,
    [Quantity] int DEFAULT 0,
    [QuantityType] nvarchar(10),
    [PurchasePrice] money DEFAULT 0,
    [Discount] money DEFAULT 0,
    [Amount] money DEFAULT 0,
    PRIMARY KEY ([PQID], [RowID])
);

CREATE TABLE [NewStock] (
    [Code] bigint,
    [PurchaseDate] datetime,
    [NewStock] bigint DEFAULT 0,
    [NewPurchasePrice] money DEFAULT 0,
    [NewSalePrice] money DEFAULT 0
);

CREATE TABLE [Recovery] (
    [CustomerCode] bigint,
    [SaleID] bigint,
    [RecoveryDate] datetime,
    [RecoveryAmount] money DEFAULT 0,
    [CustomerBalance] money DEFAULT 0,
    [Remarks] nvarchar(255) DEFAULT ''
);

CREATE TABLE [Payments] (
    [SupplierCode] bigint,
    [POID] bigint,
    [PaymentDate] datetime,
    [PaymentAmount] money DEFAULT 0,
    [SupplierBalance] money DEFAULT 0,
    [Remarks] nvarchar(255) DEFAULT ''
);

CREATE TABLE [MonthlyExpenses] (
    [Month] int NOT NULL,
    [Year] int NOT NULL,
    [ExpenseDate] datetime,
    [Expense] nvarchar(100),
    [Amount] money NOT NULL DEFAULT 0
);

CREATE TABLE [DailyExpenses] (
    [ExpenseDate] datetime NOT NULL,
    [Expense] nvarchar(100),
    [Amount] money NOT NULL DEFAULT 0
);

CREATE TABLE [DailyExpenseTypes] (
    [Category] nvarchar(100) NOT NULL PRIMARY KEY
);

CREATE TABLE [MonthlyExpenseTypes] (
    [Category] nvarchar(100) NOT NULL PRIMARY KEY
);

CREATE TABLE [Countries] (
    [Country] nvarchar(50) NOT NULL PRIMARY KEY
);

CREATE TABLE [Country] (
    [Country] nvarchar(50) NOT NULL
);

CREATE TABLE [Companies] (
    [Company] nvarchar(100) NOT NULL PRIMARY KEY
);

CREATE TABLE [Categories] (
    [Category] nvarchar(100) NOT NULL PRIMARY KEY
);

CREATE TABLE [Units] (
    [Unit] nvarchar(50) NOT NULL PRIMARY KEY
);

CREATE TABLE [ProductUnits] (
    [Unit] nvarchar(50) NOT NULL
);

CREATE TABLE [Designations] (
    [Designation] nvarchar(100) NOT NULL PRIMARY KEY
);

CREATE TABLE [HospitalInfo] (
    [ID] int NOT NULL DEFAULT 1 PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL DEFAULT '',
    [Address] nvarchar(255) NOT NULL DEFAULT '',
    [Phone] nvarchar(50) NOT NULL DEFAULT '',
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [Staff] (
    [StaffID] int NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL,
    [Designation] nvarchar(100) DEFAULT '',
    [UserName] nvarchar(50),
    [ConsultantFee] money DEFAULT 0,
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [Employee] (
    [Employee_ID] bigint NOT NULL PRIMARY KEY,
    [First_Name] nvarchar(50),
    [Last_Name] nvarchar(50),
    [Date_of_Birth] datetime,
    [Country] nvarchar(50),
    [Email_Address] nvarchar(100),
    [Age] int,
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [Patients] (
    [MRN] bigint NOT NULL PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL,
    [CNIC] nvarchar(20) DEFAULT '',
    [Phone] nvarchar(50),
    [Age] nvarchar(10) DEFAULT '',
    [AgeUnit] nvarchar(10) DEFAULT 'Years',
    [Sex] nvarchar(10) DEFAULT '',
    [City] nvarchar(50) DEFAULT '',
    [Address] nvarchar(255) DEFAULT '',
    [IsActive] bit NOT NULL DEFAULT 1,
    [Snap] image
);

CREATE TABLE [VisitTypes] (
    [VisitType] nvarchar(50) NOT NULL PRIMARY KEY
);

CREATE TABLE [VisitStatus] (
    [Status] nvarchar(50) NOT NULL PRIMARY KEY
);

CREATE TABLE [Tokens] (
    [VisitID] bigint NOT NULL PRIMARY KEY,
    [MRN] bigint NOT NULL,
    [DoctorID] int,
    [TokenNumber] int DEFAULT 0,
    [DoctorFee] money DEFAULT 0,
    [TokenTimeStamp] datetime,
    [CheckupTimeStamp] datetime,
    [VisitType] nvarchar(50) DEFAULT 'OPD',
    [Status] nvarchar(50) DEFAULT 'Arrived',
    [UpdatedBy] int,
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [Diagnosis] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [ProvincialDiagnosis] ntext,
    [FinalDiagnosis] ntext
);

CREATE TABLE [PatientNotes] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [Notes] ntext
);

CREATE TABLE [Treatment] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [Medicine] nvarchar(255),
    [UrduText] nvarchar(255)
);

CREATE TABLE [Medicines] (
    [Code] int,
    [Name] nvarchar(255) NOT NULL,
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [UrduText] (
    [Text] nvarchar(255) NOT NULL,
    [IsActive] bit NOT NULL DEFAULT 1
);

CREATE TABLE [Investigation] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [TestName] nvarchar(255),
    [TestNotes] ntext,
    [DateModified] datetime,
    [UpdatedBy] int
);

CREATE TABLE [PatientVitals] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [BloodPressure] nvarchar(20),
    [Temperature] nvarchar(20),
    [PulseRate] nvarchar(20),
    [RespiratoryRate] nvarchar(20),
    [Weight] nvarchar(20),
    [Height] nvarchar(20),
    [DateModified] datetime,
    [UpdatedBy] int
);

CREATE TABLE [PatientHistory] (
    [MRN] bigint NOT NULL,
    [HistoryType] nvarchar(50) NOT NULL,
    [HistoryDetail] ntext,
    [DateModified] datetime,
    [UpdatedBy] int
);

CREATE TABLE [LabTests] (
    [MRN] bigint NOT NULL,
    [TestName] nvarchar(255),
    [TestNotes] ntext,
    [TestDate] datetime,
    [DateModified] datetime,
    [UpdatedBy] int,
    [RecommendedBy] int,
    [DocumentName] nvarchar(255) DEFAULT '',
    [Document] image
);

CREATE TABLE [ConsentForm] (
    [VisitID] bigint NOT NULL,
    [MRN] bigint NOT NULL,
    [GuardianName] nvarchar(100),
    [Relationship] nvarchar(50),
    [Signed] bit NOT NULL DEFAULT 0,
    [FileName] nvarchar(255),
    [Document] image
);

CREATE TABLE [SurgicalVisits] (
    [VisitID] bigint NOT NULL PRIMARY KEY,
    [MRN] bigint,
    [VisitTimeStamp] datetime,
    [DoctorID] int,
    [ProcedurePerformed] ntext,
    [SurgeryProcedure] ntext,
    [SurgeonID] int,
    [AnaesthetistID] int,
    [Anaesthsia] ntext,
    [FirstAssistantToSurgeonID] int,
    [SecondAssistantToSurgeonID] int,
    [OTInchargeID] int,
    [PostOperativeDiagnosis] ntext,
    [Incision] ntext,
    [Findings] ntext,
    [Procedure] ntext,
    [Drains] ntext,
    [Closure] ntext,
    [OperativeComplications] ntext,
    [SpecimenSentToLab] ntext,
    [PatientDestination] ntext,
    [Recommendation] ntext,
    [PostOfCare] ntext
);

CREATE TABLE [ObstetricUSG] (
    [VisitID] bigint NOT NULL PRIMARY KEY,
    [MRN] bigint,
    [DateModified] datetime,
    [PresentingComplaint] ntext,
    [CRL / Gestational Sac] ntext,
    [Single / Multiple] ntext,
    [BPD] ntext,
    [FL] ntext,
    [Abdominal Circumference] ntext,
    [Placenta] ntext,
    [Liquor] ntext,
    [FHR /FM (Beats/mint)] ntext,
    [Gross Congenital Anomalies] ntext,
    [Estimated Gestational Age] ntext,
    [EDD] ntext,
    [Any other Finding] ntext,
    [Conclusive Remarks] ntext,
    [Gynecologist ID] int
);

CREATE TABLE [GeneralUSG] (
    [VisitID] bigint NOT NULL PRIMARY KEY,
    [MRN] bigint,
    [DateModified] datetime,
    [PresentingComplaint] ntext,
    [Spleen] ntext,
    [Pancreas] ntext,
    [Liver] ntext,
    [Abdomen] ntext,
    [Kidneys] ntext,
    [Uterus / Pelvis] ntext,
    [Bladder] ntext,
    [Any other Finding] ntext,
    [Conclusive Remarks] ntext,
    [Examining Doctor ID] int
);

CREATE VIEW [newsale] AS SELECT [SaleID], [SubTotal], [Discount], [TotalAmount], [PaidAmount], [SaleDate], [CustomerCode] FROM [Sales];

CREATE VIEW [newsaledetail] AS SELECT [SaleID], [RowID], [ProductCode], [Type], [RetailPrice], [Quantity], [Discount], [Amount], [Investment], [Profit], [BatchNo] FROM [SalesDetail];

INSERT INTO [Accounts] ([AccountName], [AccountValue]) VALUES ('PettyCash', 0);
INSERT INTO [Accounts] ([AccountName], [AccountValue]) VALUES ('BankCash', 0);
INSERT INTO [Accounts] ([AccountName], [AccountValue]) VALUES ('Receivables', 0);
INSERT INTO [Accounts] ([AccountName], [AccountValue]) VALUES ('Payables', 0);

INSERT INTO [Options] ([Name], [Value]) VALUES ('BusinessCategory', 'Pharmacy');
INSERT INTO [Options] ([Name], [Value]) VALUES ('ExpiryDays', '30');
INSERT INTO [Options] ([Name], [Value]) VALUES ('Discount', '0');
INSERT INTO [Options] ([Name], [Value]) VALUES ('LoginScreen', '0');
INSERT INTO [Options] ([Name], [Value]) VALUES ('TutorialShow', '1');
INSERT INTO [Options] ([Name], [Value]) VALUES ('AlertsShow', '1');
INSERT INTO [Options] ([Name], [Value]) VALUES ('BusinessTitle', 'Melderex');
INSERT INTO [Options] ([Name], [Value]) VALUES ('AddressLine1', '');
INSERT INTO [Options] ([Name], [Value]) VALUES ('AddressLine2', '');
INSERT INTO [Options] ([Name], [Value]) VALUES ('LicenseNo', '');
INSERT INTO [Options] ([Name], [Value]) VALUES ('Terms', '');

INSERT INTO [EmployeeManager] ([EmployeeCode], [Name], [Login], [Password], [Role], [Telephone], [Mobile], [Email], [Address], [City], [Country], [Salary], [Allowances], [Balance], [IsActive], [LastModifiedDate]) VALUES (1, 'Administrator', 'admin', 'admin', 'Admin', '', '', '', '', '', '', 0, 0, 0, 1, '2024-01-01 00:00:00');

INSERT INTO [Staff] ([StaffID], [Name], [Designation], [UserName], [ConsultantFee], [IsActive]) VALUES (1, 'Administrator', 'Doctor', NULL, 0, 1);

INSERT INTO [HospitalInfo] ([ID], [Name], [Address], [Phone], [IsActive]) VALUES (1, 'Melderex', '', '', 1);

INSERT INTO [VisitTypes] ([VisitType]) VALUES ('OPD');
INSERT INTO [VisitTypes] ([VisitType]) VALUES ('Indoor - Surgery');
INSERT INTO [VisitTypes] ([VisitType]) VALUES ('Indoor - General');

INSERT INTO [VisitStatus] ([Status]) VALUES ('Arrived');
INSERT INTO [VisitStatus] ([Status]) VALUES ('Checked');
INSERT INTO [VisitStatus] ([Status]) VALUES ('Admitted');
INSERT INTO [VisitStatus] ([Status]) VALUES ('Discharged');

INSERT INTO [Companies] ([Company]) VALUES ('General');
INSERT INTO [Categories] ([Category]) VALUES ('General');
INSERT INTO [Units] ([Unit]) VALUES ('Piece');
INSERT INTO [Countries] ([Country]) VALUES ('Pakistan');
INSERT INTO [Country] ([Country]) VALUES ('Pakistan');
INSERT INTO [Designations] ([Designation]) VALUES ('Doctor');

INSERT INTO [DailyExpenseTypes] ([Category]) VALUES ('Transport Charges');
INSERT INTO [DailyExpenseTypes] ([Category]) VALUES ('Miscellaneous');

INSERT INTO [MonthlyExpenseTypes] ([Category]) VALUES ('Telephone');
INSERT INTO [MonthlyExpenseTypes] ([Category]) VALUES ('Mobile');
INSERT INTO [MonthlyExpenseTypes] ([Category]) VALUES ('Electricity');
INSERT INTO [MonthlyExpenseTypes] ([Category]) VALUES ('Sui Gas');
INSERT INTO [MonthlyExpenseTypes] ([Category]) VALUES ('Miscellaneous');
