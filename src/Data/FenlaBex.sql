-- Data file control and conversion tables (data engine): the control table GetDatabaseStatus reads
-- and the tables the conversion maps of FenlaBexDataMdbControl copy (Accounts and SplitCodes are
-- among the business tables below). Conversion copies each with SELECT *, so columns match by position.
-- Declared types as the engine reads them: INTEGER (and INTEGER PRIMARY KEY) Long, INT Integer,
-- REAL/DOUBLE/FLOAT Double, CURRENCY/DECIMAL Decimal, DATETIME Date, BOOLEAN/YESNO Boolean, TEXT String.

CREATE TABLE DatabaseControl (
    DatabaseName TEXT NOT NULL,
    DatabaseVersion DOUBLE NOT NULL
);
INSERT INTO DatabaseControl VALUES ('FenlaBex', 4.1);

CREATE TABLE FormLetterStrataLots (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE PaymentReceipts (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE Invoices (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE ChartOfAccounts (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE BankInfo (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE Registrations (ID INTEGER PRIMARY KEY, Description TEXT);
CREATE TABLE FinancialYears (ID INTEGER PRIMARY KEY, Description TEXT);

-- The data version a conversion writes ("Insert into BuildInfo Values(4)").
CREATE TABLE BuildInfo (DataVersion DOUBLE);

-- Business tables (FenlaBex.Business): the tables and default rows the business objects use.
-- Dates are kept as 'yyyy-MM-dd HH:mm:ss' text; money and rates as REAL (rates as fractions).

-- Tax years: 2027 is the year from 1 July 2026 to 30 June 2027.
CREATE TABLE TaxYear (
    TaxYear INTEGER PRIMARY KEY,
    TaxYearDesc TEXT
);
INSERT INTO TaxYear VALUES (2025, '2025');
INSERT INTO TaxYear VALUES (2026, '2026');
INSERT INTO TaxYear VALUES (2027, '2027');

-- Periods of a tax year: PeriodType 0 month, 1 quarter, 2 whole year; StartMonth is the calendar month.
CREATE TABLE Period (
    PeriodID INTEGER PRIMARY KEY,
    PeriodType INTEGER NOT NULL,
    PeriodMonthString TEXT NOT NULL,
    StartMonth INTEGER NOT NULL,
    SortOrder INTEGER NOT NULL
);
INSERT INTO Period VALUES (1, 0, 'July', 7, 1);
INSERT INTO Period VALUES (2, 0, 'August', 8, 2);
INSERT INTO Period VALUES (3, 0, 'September', 9, 3);
INSERT INTO Period VALUES (4, 0, 'October', 10, 4);
INSERT INTO Period VALUES (5, 0, 'November', 11, 5);
INSERT INTO Period VALUES (6, 0, 'December', 12, 6);
INSERT INTO Period VALUES (7, 0, 'January', 1, 7);
INSERT INTO Period VALUES (8, 0, 'February', 2, 8);
INSERT INTO Period VALUES (9, 0, 'March', 3, 9);
INSERT INTO Period VALUES (10, 0, 'April', 4, 10);
INSERT INTO Period VALUES (11, 0, 'May', 5, 11);
INSERT INTO Period VALUES (12, 0, 'June', 6, 12);
INSERT INTO Period VALUES (13, 1, 'Jul - Sep', 7, 1);
INSERT INTO Period VALUES (14, 1, 'Oct - Dec', 10, 2);
INSERT INTO Period VALUES (15, 1, 'Jan - Mar', 1, 3);
INSERT INTO Period VALUES (16, 1, 'Apr - Jun', 4, 4);
INSERT INTO Period VALUES (17, 2, 'Full Year', 7, 1);

-- The one period selection row of the main window.
CREATE TABLE Selection (
    SelectionID INTEGER PRIMARY KEY,
    TaxYearDisplayWithStarString TEXT,
    ShowAdjustedPeriodFlag INTEGER,
    PeriodMonthString TEXT,
    PeriodQuarterString TEXT,
    PeriodStart DATETIME,
    PeriodEnd DATETIME,
    PeriodYear TEXT,
    StartDateFullMonth DATETIME,
    EndDateFullMonth DATETIME,
    LastBackupDate DATETIME,
    LastBackupFilePath TEXT
);
INSERT INTO Selection VALUES (1, '2027', 0, 'July', 'Jul - Sep', '2026-07-01 00:00:00', '2026-07-31 00:00:00', '2026', '2026-07-01 00:00:00', '2026-07-31 00:00:00', NULL, NULL);

-- Tax codes (cost centres). GstClass places a transaction on the GST worksheet:
-- GST taxable, FRE GST-free, EXP export, INP input-taxed.
CREATE TABLE TaxCodes (
    TaxID INTEGER PRIMARY KEY,
    TaxCode TEXT NOT NULL UNIQUE,
    ShortName TEXT,
    Description TEXT,
    TaxPercent REAL NOT NULL DEFAULT 0,
    GstClass TEXT NOT NULL DEFAULT 'GST'
);
INSERT INTO TaxCodes VALUES (1, 'GST', 'GST 10%', 'Taxable supply, GST at 10%', 0.1, 'GST');
INSERT INTO TaxCodes VALUES (2, 'FRE', 'GST free', 'GST-free supply', 0, 'FRE');
INSERT INTO TaxCodes VALUES (3, 'EXP', 'Export', 'GST-free export', 0, 'EXP');
INSERT INTO TaxCodes VALUES (4, 'INP', 'Input taxed', 'Input-taxed supply', 0, 'INP');

-- Account groups (expense and income types); RecordType E expense, I income.
CREATE TABLE AccountGroups (
    AccountGroup INTEGER PRIMARY KEY,
    Description TEXT NOT NULL,
    RecordType TEXT NOT NULL
);
INSERT INTO AccountGroups VALUES (1, 'Expenses', 'E');
INSERT INTO AccountGroups VALUES (2, 'Capital purchases', 'E');
INSERT INTO AccountGroups VALUES (3, 'Sales', 'I');
INSERT INTO AccountGroups VALUES (4, 'Other income', 'I');

-- Account codes.
CREATE TABLE Accounts (
    AccountCode TEXT PRIMARY KEY,
    Description TEXT,
    AccountGroup INTEGER,
    RecordType TEXT,
    BusinessPercent REAL
);
INSERT INTO Accounts VALUES ('5000', 'General expenses', 1, 'E', 1);
INSERT INTO Accounts VALUES ('5100', 'Motor vehicle expenses', 1, 'E', 1);
INSERT INTO Accounts VALUES ('5200', 'Office supplies', 1, 'E', 1);
INSERT INTO Accounts VALUES ('5300', 'Bank fees', 1, 'E', 1);
INSERT INTO Accounts VALUES ('6000', 'Plant and equipment', 2, 'E', 1);
INSERT INTO Accounts VALUES ('4000', 'Sales', 3, 'I', 1);
INSERT INTO Accounts VALUES ('4100', 'Interest received', 4, 'I', 1);
INSERT INTO Accounts VALUES ('SPLIT', 'Split transaction', 1, 'E', 1);

-- Account codes that mark a split transaction (AccountBO.AddSplitCodes puts them in Accounts).
CREATE TABLE SplitCodes (
    SplitCode TEXT PRIMARY KEY,
    Description TEXT,
    AccountGroup INTEGER,
    RecordType TEXT
);
INSERT INTO SplitCodes VALUES ('SPLIT', 'Split transaction', 1, 'E');

-- Traders (suppliers and customers).
CREATE TABLE StoreTraders (
    StoreTraderKey TEXT PRIMARY KEY,
    Description TEXT
);

-- Expense (E) and income (I) transactions. A split item names its split transaction in
-- ParentTransactionID. TaxCode is the TaxID of TaxCodes; TaxType and TaxTypeName its code and name.
CREATE TABLE Transactions (
    TransactionID INTEGER PRIMARY KEY AUTOINCREMENT,
    ParentTransactionID INTEGER,
    RecordType TEXT NOT NULL,
    TransactionDate DATETIME,
    AccountGroup INTEGER,
    AccountCode TEXT,
    StoreTraderKey TEXT,
    Description TEXT,
    Notes TEXT,
    ChequeNo TEXT,
    TaxCode INTEGER,
    TaxType TEXT,
    TaxTypeName TEXT,
    TaxPercent REAL,
    TaxPercentageAmount REAL,
    Total REAL,
    Tax REAL,
    Net REAL,
    InclTaxAmt REAL,
    TaxAmt REAL,
    TotalNet REAL,
    BusinessPercent REAL,
    BusinessGross REAL,
    BusinessTaxAmt REAL,
    BusinessNet REAL,
    PrivateGross REAL,
    PrivateTaxAmt REAL,
    PrivateNet REAL,
    Capital BOOLEAN NOT NULL DEFAULT 0,
    ExportFlag BOOLEAN NOT NULL DEFAULT 0
);

-- What the Find dialog searches: PeriodYear is the tax year, PeriodMonth / PeriodQuarter count from July.
CREATE VIEW TransactionSearch AS
SELECT t.TransactionID, t.RecordType, t.TransactionDate AS StartDateStringLong,
    t.ChequeNo AS VoucherNumber, t.StoreTraderKey, s.Description AS StoreTraderName, t.Description,
    CAST(CAST(strftime('%Y', t.TransactionDate) AS INTEGER) + (CAST(strftime('%m', t.TransactionDate) AS INTEGER) >= 7) AS INTEGER) AS PeriodYear,
    (CAST(strftime('%m', t.TransactionDate) AS INTEGER) + 5) % 12 / 3 + 1 AS PeriodQuarter,
    (CAST(strftime('%m', t.TransactionDate) AS INTEGER) + 5) % 12 + 1 AS PeriodMonth,
    t.AccountCode, t.Total
FROM Transactions t LEFT JOIN StoreTraders s ON s.StoreTraderKey = t.StoreTraderKey;

-- GST calculation sheets (BAS G1..G20, 1A, 1B); a lodged sheet locks its period.
CREATE TABLE ActivityStatements (
    ActivityStatementID INTEGER PRIMARY KEY AUTOINCREMENT,
    PeriodStart DATETIME,
    PeriodEnd DATETIME,
    PeriodOption INTEGER,
    G1 REAL, G2 REAL, G3 REAL, G4 REAL, G5 REAL, G6 REAL, G7 REAL, G8 REAL, G9 REAL, G10 REAL,
    G11 REAL, G12 REAL, G13 REAL, G14 REAL, G15 REAL, G16 REAL, G17 REAL, G18 REAL, G19 REAL, G20 REAL,
    Field1A REAL,
    Field1B REAL,
    PaymentOrRefundAmount REAL,
    Lodged BOOLEAN NOT NULL DEFAULT 0
);

-- Business settings (one row): company, ABN, ACN and the defaults of new transactions.
-- DefaultTax is a TaxID; DefaultIncomeType / DefaultExpenseType are AccountGroups.
CREATE TABLE Settings (
    SettingsID INTEGER PRIMARY KEY,
    CompanyName TEXT,
    ABN TEXT,
    ACN TEXT,
    DefaultTax INTEGER,
    DefaultIncomeType INTEGER,
    DefaultExpenseType INTEGER,
    DefaultAccInvoice TEXT
);
INSERT INTO Settings VALUES (1, 'My Business', '', '', 1, 3, 1, '4000');

-- Settings of the user (one row).
CREATE TABLE UserSettings (
    UserSettingsID INTEGER PRIMARY KEY,
    BackupOnExit BOOLEAN NOT NULL DEFAULT 0
);
INSERT INTO UserSettings VALUES (1, 0);
