-- EasyManage6.mdb: the program's database, as a SQLite script for the Jet stand-in.
-- Column types carry Jet's names; dates are stored as text 'yyyy-MM-dd HH:mm:ss'.
-- Column order matters where code reads or copies by position (see the notes at each table).

-- Admin and power-user passwords, read as Item(0) and Item(1). Empty means no login is asked.
CREATE TABLE tblAdmin (
    Admin TEXT(20),
    PowerUser TEXT(20)
);

-- Ledger categories; TransferOldData copies ctgy_fil into them by position.
CREATE TABLE tblCategories (
    Category TEXT(2),
    Description TEXT(25)
);

-- Company details, read by position in GetPrintableCompanyInfo (0 name .. 6 phone).
CREATE TABLE tblCompanySettings (
    Name TEXT(50),
    Address_1 TEXT(50),
    Address_2 TEXT(50),
    City TEXT(25),
    State TEXT(2),
    Zip TEXT(10),
    Phone TEXT(20)
);

-- Expenses; the order follows the expense grid, and TransferOldData copies ledger into it by position.
CREATE TABLE tblLedger (
    ExpenseDate DATETIME,
    Property TEXT(25),
    PaidTo TEXT(55),
    ForWhat TEXT(55),
    Category TEXT(2),
    Amount CURRENCY,
    CheckNr TEXT(8),
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- F1 help: MenuName is the menu ("0" the main menu), MenuItem the item's place in it.
CREATE TABLE tblMenuHelp (
    MenuName TEXT(10),
    MenuItem SHORT,
    MenuText MEMO
);

-- Date of the last monthly rent and late fee update; Item(0) is the rent date.
CREATE TABLE tblPostDate (
    LastPostRentDate DATETIME,
    LastPostLateFeeDate DATETIME
);

-- Properties and units, read by position in frmMaintainPropertiesUnits (0 Property .. 7 Misc);
-- TransferOldData copies prop_fil into them by position.
CREATE TABLE tblPropertyUnits (
    Property TEXT(25),
    Unit TEXT(10),
    SmokeDate DATETIME,
    Address TEXT(25),
    City TEXT(25),
    State TEXT(2),
    Zip TEXT(10),
    Misc MEMO,
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- Payments (positive) and charges (negative). PaidFor is month then four-digit year (32007);
-- values beginning with 99 are collections. TransferOldData copies rent_fil into the first
-- eight columns by position, then fills PaidForDate.
CREATE TABLE tblRents (
    Property TEXT(25),
    Unit TEXT(10),
    Tenant TEXT(60),
    ByCheck YESNO DEFAULT 0,
    PaidDate DATETIME,
    Amount CURRENCY,
    PaidBy TEXT(50),
    PaidFor LONG,
    PaidForDate DATETIME,
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- Current tenants. TransferOldData's FromTo maps write fields 0 to 29 by position;
-- tblMovedOut has the same columns.
CREATE TABLE tblTenants (
    Property TEXT(25),
    Unit TEXT(10),
    TenantLast_1 TEXT(25),
    TenantFirst_1 TEXT(25),
    TenantLast_2 TEXT(25),
    TenantFirst_2 TEXT(25),
    TenantLast_3 TEXT(25),
    TenantFirst_3 TEXT(25),
    TenantLast_4 TEXT(25),
    TenantFirst_4 TEXT(25),
    HomePhone_1 TEXT(20),
    WorkPhone_1 TEXT(20),
    HomePhone_2 TEXT(20),
    WorkPhone_2 TEXT(20),
    EmergencyPhone TEXT(20),
    Rent CURRENCY DEFAULT 0,
    LateFee CURRENCY DEFAULT 0,
    MovedIn DATETIME,
    LeaseExpire DATETIME,
    LastRaise DATETIME,
    SecurityDeposit CURRENCY DEFAULT 0,
    PastDue CURRENCY DEFAULT 0,
    Employer TEXT(50),
    Parking TEXT(25),
    Appliance TEXT(50),
    Comment_1 TEXT(60),
    MovedOut DATETIME,
    Comment_2 TEXT(60),
    Comment_3 TEXT(60),
    Misc MEMO,
    Email_1 TEXT(50),
    Email_2 TEXT(50),
    Email_3 TEXT(50),
    Email_4 TEXT(50),
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- Moved-out tenants, the same columns as tblTenants.
CREATE TABLE tblMovedOut (
    Property TEXT(25),
    Unit TEXT(10),
    TenantLast_1 TEXT(25),
    TenantFirst_1 TEXT(25),
    TenantLast_2 TEXT(25),
    TenantFirst_2 TEXT(25),
    TenantLast_3 TEXT(25),
    TenantFirst_3 TEXT(25),
    TenantLast_4 TEXT(25),
    TenantFirst_4 TEXT(25),
    HomePhone_1 TEXT(20),
    WorkPhone_1 TEXT(20),
    HomePhone_2 TEXT(20),
    WorkPhone_2 TEXT(20),
    EmergencyPhone TEXT(20),
    Rent CURRENCY DEFAULT 0,
    LateFee CURRENCY DEFAULT 0,
    MovedIn DATETIME,
    LeaseExpire DATETIME,
    LastRaise DATETIME,
    SecurityDeposit CURRENCY DEFAULT 0,
    PastDue CURRENCY DEFAULT 0,
    Employer TEXT(50),
    Parking TEXT(25),
    Appliance TEXT(50),
    Comment_1 TEXT(60),
    MovedOut DATETIME,
    Comment_2 TEXT(60),
    Comment_3 TEXT(60),
    Misc MEMO,
    Email_1 TEXT(50),
    Email_2 TEXT(50),
    Email_3 TEXT(50),
    Email_4 TEXT(50),
    ID INTEGER PRIMARY KEY AUTOINCREMENT
);

-- Registration: key then date (ddyyMM), read by position in GetRegistrationInfo.
CREATE TABLE tblUnlock (
    RegisterKey TEXT(50),
    RegisterDate TEXT(50)
);

CREATE TABLE tblVersion (
    Version SHORT
);

-- Tenants for export, the columns of qryExport in its order (modFinalExport copies by position).
CREATE TABLE tblExport (
    Property TEXT(25),
    Unit TEXT(10),
    Address TEXT(25),
    City TEXT(25),
    State TEXT(2),
    Zip TEXT(10),
    TenantLast_1 TEXT(25),
    TenantFirst_1 TEXT(25),
    TenantLast_2 TEXT(25),
    TenantFirst_2 TEXT(25),
    TenantLast_3 TEXT(25),
    TenantFirst_3 TEXT(25),
    TenantLast_4 TEXT(25),
    TenantFirst_4 TEXT(25),
    HomePhone_1 TEXT(20),
    WorkPhone_1 TEXT(20),
    HomePhone_2 TEXT(20),
    WorkPhone_2 TEXT(20),
    EmergencyPhone TEXT(20),
    Rent CURRENCY,
    LateFee CURRENCY,
    MovedIn DATETIME,
    LeaseExpire DATETIME,
    LastRaise DATETIME,
    SecurityDeposit CURRENCY,
    PastDue CURRENCY,
    Email_1 TEXT(50),
    Email_2 TEXT(50),
    Email_3 TEXT(50),
    Email_4 TEXT(50),
    SmokeDate DATETIME,
    Employer TEXT(50),
    Parking TEXT(25),
    Appliance TEXT(50),
    MovedOut DATETIME,
    Comment_1 TEXT(60),
    Comment_2 TEXT(60),
    Comment_3 TEXT(60),
    Misc MEMO
);

-- Saved queries, in Access SQL (see the contract with the Jet stand-in).
CREATE TABLE MSysQueries (Name TEXT PRIMARY KEY, SQL MEMO);

-- Starting rows
INSERT INTO tblVersion (Version) VALUES (60);
INSERT INTO tblPostDate (LastPostRentDate, LastPostLateFeeDate) VALUES ('1900-01-01 00:00:00', '1900-01-01 00:00:00');
INSERT INTO tblAdmin (Admin, PowerUser) VALUES ('', '');
INSERT INTO tblCompanySettings (Name, Address_1, Address_2, City, State, Zip, Phone) VALUES ('', '', '', '', '', '', '');
INSERT INTO tblUnlock (RegisterKey, RegisterDate) VALUES ('', '');
