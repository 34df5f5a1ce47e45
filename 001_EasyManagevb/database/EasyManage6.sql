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
    SecurityDepositDate DATETIME,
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
    SecurityDepositDate DATETIME,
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

-- Saved queries. Positions that callers read are noted; callers append their own Where/Order by.

-- Category combo text "XX - Description" (LoadCategories reads column 0; the code takes its first two characters).
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryCategories',
'SELECT tblCategories.Category & '' - '' & tblCategories.Description AS CategoryDescription, tblCategories.Category, tblCategories.Description
FROM tblCategories
ORDER BY tblCategories.Category;');

-- The first address of each property (Monthly Profit/Loss heading, Expense Report).
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryFirstAddress',
'SELECT tblPropertyUnits.Property, Min(tblPropertyUnits.Address) AS FirstOfAddress
FROM tblPropertyUnits
GROUP BY tblPropertyUnits.Property;');

-- The latest tenant of each unit with the unit's address. Read by position:
-- 0 Property, 1 Unit, 2 Address, 3 City, 4 State, 5 Zip, 6-13 TenantLast_n/TenantFirst_n,
-- 14 HomePhone_1, 15 WorkPhone_1, 16 HomePhone_2, 17 WorkPhone_2, 18 EmergencyPhone, 19 Rent,
-- 20 LateFee, 21 MovedIn, 22 LeaseExpire, 23 LastRaise, 24 SecurityDeposit, 25 PastDue,
-- 26-29 Email_n, 30 SmokeDate.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryTenantInfo',
'SELECT tblTenants.Property, tblTenants.Unit, tblPropertyUnits.Address, tblPropertyUnits.City, tblPropertyUnits.State, tblPropertyUnits.Zip,
tblTenants.TenantLast_1, tblTenants.TenantFirst_1, tblTenants.TenantLast_2, tblTenants.TenantFirst_2, tblTenants.TenantLast_3, tblTenants.TenantFirst_3, tblTenants.TenantLast_4, tblTenants.TenantFirst_4,
tblTenants.HomePhone_1, tblTenants.WorkPhone_1, tblTenants.HomePhone_2, tblTenants.WorkPhone_2, tblTenants.EmergencyPhone,
tblTenants.Rent, tblTenants.LateFee, tblTenants.MovedIn, tblTenants.LeaseExpire, tblTenants.LastRaise, tblTenants.SecurityDeposit, tblTenants.PastDue,
tblTenants.Email_1, tblTenants.Email_2, tblTenants.Email_3, tblTenants.Email_4, tblPropertyUnits.SmokeDate,
tblTenants.Employer, tblTenants.Parking, tblTenants.Appliance, tblTenants.MovedOut, tblTenants.Comment_1, tblTenants.Comment_2, tblTenants.Comment_3, tblTenants.Misc, tblTenants.ID
FROM tblTenants LEFT JOIN tblPropertyUnits ON (tblTenants.Property = tblPropertyUnits.Property) AND (tblTenants.Unit = tblPropertyUnits.Unit)
WHERE NOT EXISTS (SELECT * FROM tblTenants AS Later WHERE Later.Property = tblTenants.Property AND Later.Unit = tblTenants.Unit AND Later.MovedIn > tblTenants.MovedIn);');

-- Every current tenant record, the same columns as qryTenantInfo, by property and unit.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryTenantReport',
'SELECT tblTenants.Property, tblTenants.Unit, tblPropertyUnits.Address, tblPropertyUnits.City, tblPropertyUnits.State, tblPropertyUnits.Zip,
tblTenants.TenantLast_1, tblTenants.TenantFirst_1, tblTenants.TenantLast_2, tblTenants.TenantFirst_2, tblTenants.TenantLast_3, tblTenants.TenantFirst_3, tblTenants.TenantLast_4, tblTenants.TenantFirst_4,
tblTenants.HomePhone_1, tblTenants.WorkPhone_1, tblTenants.HomePhone_2, tblTenants.WorkPhone_2, tblTenants.EmergencyPhone,
tblTenants.Rent, tblTenants.LateFee, tblTenants.MovedIn, tblTenants.LeaseExpire, tblTenants.LastRaise, tblTenants.SecurityDeposit, tblTenants.PastDue,
tblTenants.Email_1, tblTenants.Email_2, tblTenants.Email_3, tblTenants.Email_4, tblPropertyUnits.SmokeDate,
tblTenants.Employer, tblTenants.Parking, tblTenants.Appliance, tblTenants.MovedOut, tblTenants.Comment_1, tblTenants.Comment_2, tblTenants.Comment_3, tblTenants.Misc, tblTenants.ID
FROM tblTenants LEFT JOIN tblPropertyUnits ON (tblTenants.Property = tblPropertyUnits.Property) AND (tblTenants.Unit = tblPropertyUnits.Unit)
ORDER BY tblTenants.Property, tblTenants.Unit;');

-- Current and moved-out tenants for Export, in tblExport's column order.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryExport',
'SELECT tblTenants.Property, tblTenants.Unit, tblPropertyUnits.Address, tblPropertyUnits.City, tblPropertyUnits.State, tblPropertyUnits.Zip,
tblTenants.TenantLast_1, tblTenants.TenantFirst_1, tblTenants.TenantLast_2, tblTenants.TenantFirst_2, tblTenants.TenantLast_3, tblTenants.TenantFirst_3, tblTenants.TenantLast_4, tblTenants.TenantFirst_4,
tblTenants.HomePhone_1, tblTenants.WorkPhone_1, tblTenants.HomePhone_2, tblTenants.WorkPhone_2, tblTenants.EmergencyPhone,
tblTenants.Rent, tblTenants.LateFee, tblTenants.MovedIn, tblTenants.LeaseExpire, tblTenants.LastRaise, tblTenants.SecurityDeposit, tblTenants.PastDue,
tblTenants.Email_1, tblTenants.Email_2, tblTenants.Email_3, tblTenants.Email_4, tblPropertyUnits.SmokeDate,
tblTenants.Employer, tblTenants.Parking, tblTenants.Appliance, tblTenants.MovedOut, tblTenants.Comment_1, tblTenants.Comment_2, tblTenants.Comment_3, tblTenants.Misc
FROM tblTenants LEFT JOIN tblPropertyUnits ON (tblTenants.Property = tblPropertyUnits.Property) AND (tblTenants.Unit = tblPropertyUnits.Unit)
UNION ALL
SELECT tblMovedOut.Property, tblMovedOut.Unit, tblPropertyUnits.Address, tblPropertyUnits.City, tblPropertyUnits.State, tblPropertyUnits.Zip,
tblMovedOut.TenantLast_1, tblMovedOut.TenantFirst_1, tblMovedOut.TenantLast_2, tblMovedOut.TenantFirst_2, tblMovedOut.TenantLast_3, tblMovedOut.TenantFirst_3, tblMovedOut.TenantLast_4, tblMovedOut.TenantFirst_4,
tblMovedOut.HomePhone_1, tblMovedOut.WorkPhone_1, tblMovedOut.HomePhone_2, tblMovedOut.WorkPhone_2, tblMovedOut.EmergencyPhone,
tblMovedOut.Rent, tblMovedOut.LateFee, tblMovedOut.MovedIn, tblMovedOut.LeaseExpire, tblMovedOut.LastRaise, tblMovedOut.SecurityDeposit, tblMovedOut.PastDue,
tblMovedOut.Email_1, tblMovedOut.Email_2, tblMovedOut.Email_3, tblMovedOut.Email_4, tblPropertyUnits.SmokeDate,
tblMovedOut.Employer, tblMovedOut.Parking, tblMovedOut.Appliance, tblMovedOut.MovedOut, tblMovedOut.Comment_1, tblMovedOut.Comment_2, tblMovedOut.Comment_3, tblMovedOut.Misc
FROM tblMovedOut LEFT JOIN tblPropertyUnits ON (tblMovedOut.Property = tblPropertyUnits.Property) AND (tblMovedOut.Unit = tblPropertyUnits.Unit);');

-- Expense Report: 0 Property, 1 Address, 2 Description, 3 Amount, 4 ExpenseDate, 5 PaidTo,
-- 6 ForWhat, 7 Category, 8 CheckNr; by property, category and date.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryExpenseReport',
'SELECT tblLedger.Property, qryFirstAddress.FirstOfAddress AS Address, tblCategories.Description, tblLedger.Amount, tblLedger.ExpenseDate, tblLedger.PaidTo, tblLedger.ForWhat, tblLedger.Category, tblLedger.CheckNr
FROM (tblLedger LEFT JOIN qryFirstAddress ON tblLedger.Property = qryFirstAddress.Property) LEFT JOIN tblCategories ON tblLedger.Category = tblCategories.Category
ORDER BY tblLedger.Property, tblLedger.Category, tblLedger.ExpenseDate;');

-- The unit's notes and ID, its latest tenant's names and its smoke detector date (frmUnit):
-- 0 Misc, 1 ID, 2-9 TenantLast_n/TenantFirst_n, 10 SmokeDate.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryUnitTenants',
'SELECT tblPropertyUnits.Misc, tblPropertyUnits.ID, qryTenantInfo.TenantLast_1, qryTenantInfo.TenantFirst_1, qryTenantInfo.TenantLast_2, qryTenantInfo.TenantFirst_2, qryTenantInfo.TenantLast_3, qryTenantInfo.TenantFirst_3, qryTenantInfo.TenantLast_4, qryTenantInfo.TenantFirst_4, tblPropertyUnits.SmokeDate, tblPropertyUnits.Property, tblPropertyUnits.Unit
FROM tblPropertyUnits LEFT JOIN qryTenantInfo ON (tblPropertyUnits.Property = qryTenantInfo.Property) AND (tblPropertyUnits.Unit = qryTenantInfo.Unit);');

-- The parts of a unit''s address, for the tenant moving in.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryRentsAddress',
'SELECT tblPropertyUnits.Property, tblPropertyUnits.Unit, tblPropertyUnits.Address, tblPropertyUnits.City, tblPropertyUnits.State, tblPropertyUnits.Zip
FROM tblPropertyUnits
ORDER BY tblPropertyUnits.Property, tblPropertyUnits.Unit;');

-- Units with no tenant living there today: 0 Property, 1 Unit, 2 Address, 3 last moved-out date,
-- 4 next moving-in date, 5 the last tenant's rent.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryVacancyReport',
'SELECT tblPropertyUnits.Property, tblPropertyUnits.Unit, tblPropertyUnits.Address,
(SELECT Max(Gone.MovedOut) FROM tblMovedOut AS Gone WHERE Gone.Property = tblPropertyUnits.Property AND Gone.Unit = tblPropertyUnits.Unit) AS MovedOut,
(SELECT Min(Coming.MovedIn) FROM tblTenants AS Coming WHERE Coming.Property = tblPropertyUnits.Property AND Coming.Unit = tblPropertyUnits.Unit AND Coming.MovedIn > Date()) AS MovingIn,
(SELECT Max(Gone.Rent) FROM tblMovedOut AS Gone WHERE Gone.Property = tblPropertyUnits.Property AND Gone.Unit = tblPropertyUnits.Unit AND Gone.MovedOut = (SELECT Max(Prev.MovedOut) FROM tblMovedOut AS Prev WHERE Prev.Property = tblPropertyUnits.Property AND Prev.Unit = tblPropertyUnits.Unit)) AS LastRent
FROM tblPropertyUnits
WHERE NOT EXISTS (SELECT * FROM tblTenants AS Living WHERE Living.Property = tblPropertyUnits.Property AND Living.Unit = tblPropertyUnits.Unit AND Living.TenantLast_1 Is Not Null AND Living.MovedIn <= Date() AND (Living.MovedOut Is Null OR Living.MovedOut > Date()))
ORDER BY tblPropertyUnits.Property, tblPropertyUnits.Unit;');

-- Individual Rent Record (0 PaidDate, 1 Amount, 2 PaidBy, 3 Unit, 4 PastDue) for one property
-- between two dates: In for current tenants, Out for moved-out ones (a rent belongs to the
-- tenant living in the unit on its date), Both for either.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryIndividualRentIn',
'PARAMETERS pStartDate DateTime, pEndDate DateTime, pProperty Text ( 255 );
SELECT tblRents.PaidDate, tblRents.Amount, tblRents.PaidBy, tblRents.Unit, qryTenantInfo.PastDue
FROM tblRents INNER JOIN qryTenantInfo ON (tblRents.Property = qryTenantInfo.Property) AND (tblRents.Unit = qryTenantInfo.Unit)
WHERE tblRents.Property = [pProperty] AND tblRents.PaidDate Between [pStartDate] And [pEndDate]
AND tblRents.PaidDate >= qryTenantInfo.MovedIn;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryIndividualRentOut',
'PARAMETERS pStartDate DateTime, pEndDate DateTime, pProperty Text ( 255 );
SELECT tblRents.PaidDate, tblRents.Amount, tblRents.PaidBy, tblRents.Unit, tblMovedOut.PastDue
FROM tblRents INNER JOIN tblMovedOut ON (tblRents.Property = tblMovedOut.Property) AND (tblRents.Unit = tblMovedOut.Unit)
WHERE tblRents.Property = [pProperty] AND tblRents.PaidDate Between [pStartDate] And [pEndDate]
AND tblRents.PaidDate >= tblMovedOut.MovedIn AND tblRents.PaidDate <= tblMovedOut.MovedOut;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryIndividualRentBoth',
'PARAMETERS pStartDate DateTime, pEndDate DateTime, pProperty Text ( 255 );
SELECT * FROM qryIndividualRentIn
UNION ALL
SELECT * FROM qryIndividualRentOut;');

-- Monthly Profit/Loss. pPaidFor is the report's month then year (32007). Income detail:
-- 0 Property, 1 Unit, 2 PaidDate, 3 Tenant, 4 Amount (ByDate: the caller filters the month of
-- PaidDate; Monthly: the rents paid for that month). Expenses: 0 Property, 1 Description,
-- 2 Amount, 3 ExpenseDate, 4 PaidTo, 5 ForWhat, by category. Summaries sum the payments per unit
-- and the expenses per category of the month.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlyProfitByDate',
'SELECT tblRents.Property, tblRents.Unit, tblRents.PaidDate, tblRents.Tenant, tblRents.Amount
FROM tblRents;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlyProfitMonthly',
'PARAMETERS pPaidFor Long;
SELECT tblRents.Property, tblRents.Unit, tblRents.PaidDate, tblRents.Tenant, tblRents.Amount
FROM tblRents
WHERE tblRents.PaidFor = [pPaidFor];');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlyExpenses',
'SELECT tblLedger.Property, tblCategories.Description, tblLedger.Amount, tblLedger.ExpenseDate, tblLedger.PaidTo, tblLedger.ForWhat
FROM tblLedger LEFT JOIN tblCategories ON tblLedger.Category = tblCategories.Category
ORDER BY tblCategories.Description, tblLedger.ExpenseDate;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlySummaryIncome',
'PARAMETERS pPaidFor Long;
SELECT tblRents.Property, tblRents.Unit, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE tblRents.PaidFor = [pPaidFor] AND tblRents.Amount > 0
GROUP BY tblRents.Property, tblRents.Unit
ORDER BY tblRents.Unit;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlySummaryIncomeByDate',
'PARAMETERS pPaidFor Long;
SELECT tblRents.Property, tblRents.Unit, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE Month(tblRents.PaidDate) * 10000 + Year(tblRents.PaidDate) = [pPaidFor] AND tblRents.Amount > 0
GROUP BY tblRents.Property, tblRents.Unit
ORDER BY tblRents.Unit;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryMonthlySummaryExpenses',
'PARAMETERS pPaidFor Long;
SELECT tblLedger.Property, tblCategories.Description, Sum(tblLedger.Amount) AS SumOfAmount
FROM tblLedger LEFT JOIN tblCategories ON tblLedger.Category = tblCategories.Category
WHERE Month(tblLedger.ExpenseDate) * 10000 + Year(tblLedger.ExpenseDate) = [pPaidFor]
GROUP BY tblLedger.Property, tblCategories.Description
ORDER BY tblCategories.Description;');

-- Annual Profit/Loss income: 0 month (1-12), 1 the payments of that month, for one year and
-- property, by the month paid for or the date paid on. The In variants take a comma list of
-- properties in pProperty.
INSERT INTO MSysQueries (Name, SQL) VALUES ('qryYearlyIncomePaidForDate',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT Month(tblRents.PaidForDate) AS PaidMonth, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE Year(tblRents.PaidForDate) = [pYear] AND tblRents.Property = [pProperty] AND tblRents.Amount > 0
GROUP BY Month(tblRents.PaidForDate);');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryYearlyIncomePaidForDateIn',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT Month(tblRents.PaidForDate) AS PaidMonth, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE Year(tblRents.PaidForDate) = [pYear] AND InStr('','' & [pProperty] & '','', '','' & tblRents.Property & '','') > 0 AND tblRents.Amount > 0
GROUP BY Month(tblRents.PaidForDate);');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryYearlyIncomePaidOnDate',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT Month(tblRents.PaidDate) AS PaidMonth, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE Year(tblRents.PaidDate) = [pYear] AND tblRents.Property = [pProperty] AND tblRents.Amount > 0
GROUP BY Month(tblRents.PaidDate);');

INSERT INTO MSysQueries (Name, SQL) VALUES ('qryYearlyIncomePaidOnDateIn',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT Month(tblRents.PaidDate) AS PaidMonth, Sum(tblRents.Amount) AS SumOfAmount
FROM tblRents
WHERE Year(tblRents.PaidDate) = [pYear] AND InStr('','' & [pProperty] & '','', '','' & tblRents.Property & '','') > 0 AND tblRents.Amount > 0
GROUP BY Month(tblRents.PaidDate);');

-- Annual Profit/Loss expenses: 0 category description, 1 the year's total, 2-13 January to
-- December, for one year and property (In: a comma list of properties).
INSERT INTO MSysQueries (Name, SQL) VALUES ('xtabYearlyExpenses',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT tblCategories.Description, Sum(tblLedger.Amount) AS Total,
Sum(IIf(Month(tblLedger.ExpenseDate) = 1, tblLedger.Amount, 0)) AS Jan, Sum(IIf(Month(tblLedger.ExpenseDate) = 2, tblLedger.Amount, 0)) AS Feb,
Sum(IIf(Month(tblLedger.ExpenseDate) = 3, tblLedger.Amount, 0)) AS Mar, Sum(IIf(Month(tblLedger.ExpenseDate) = 4, tblLedger.Amount, 0)) AS Apr,
Sum(IIf(Month(tblLedger.ExpenseDate) = 5, tblLedger.Amount, 0)) AS May, Sum(IIf(Month(tblLedger.ExpenseDate) = 6, tblLedger.Amount, 0)) AS Jun,
Sum(IIf(Month(tblLedger.ExpenseDate) = 7, tblLedger.Amount, 0)) AS Jul, Sum(IIf(Month(tblLedger.ExpenseDate) = 8, tblLedger.Amount, 0)) AS Aug,
Sum(IIf(Month(tblLedger.ExpenseDate) = 9, tblLedger.Amount, 0)) AS Sep, Sum(IIf(Month(tblLedger.ExpenseDate) = 10, tblLedger.Amount, 0)) AS Oct,
Sum(IIf(Month(tblLedger.ExpenseDate) = 11, tblLedger.Amount, 0)) AS Nov, Sum(IIf(Month(tblLedger.ExpenseDate) = 12, tblLedger.Amount, 0)) AS Dec
FROM tblLedger LEFT JOIN tblCategories ON tblLedger.Category = tblCategories.Category
WHERE Year(tblLedger.ExpenseDate) = [pYear] AND tblLedger.Property = [pProperty]
GROUP BY tblCategories.Description
ORDER BY tblCategories.Description;');

INSERT INTO MSysQueries (Name, SQL) VALUES ('xtabYearlyExpensesIn',
'PARAMETERS pYear Short, pProperty Text ( 255 );
SELECT tblCategories.Description, Sum(tblLedger.Amount) AS Total,
Sum(IIf(Month(tblLedger.ExpenseDate) = 1, tblLedger.Amount, 0)) AS Jan, Sum(IIf(Month(tblLedger.ExpenseDate) = 2, tblLedger.Amount, 0)) AS Feb,
Sum(IIf(Month(tblLedger.ExpenseDate) = 3, tblLedger.Amount, 0)) AS Mar, Sum(IIf(Month(tblLedger.ExpenseDate) = 4, tblLedger.Amount, 0)) AS Apr,
Sum(IIf(Month(tblLedger.ExpenseDate) = 5, tblLedger.Amount, 0)) AS May, Sum(IIf(Month(tblLedger.ExpenseDate) = 6, tblLedger.Amount, 0)) AS Jun,
Sum(IIf(Month(tblLedger.ExpenseDate) = 7, tblLedger.Amount, 0)) AS Jul, Sum(IIf(Month(tblLedger.ExpenseDate) = 8, tblLedger.Amount, 0)) AS Aug,
Sum(IIf(Month(tblLedger.ExpenseDate) = 9, tblLedger.Amount, 0)) AS Sep, Sum(IIf(Month(tblLedger.ExpenseDate) = 10, tblLedger.Amount, 0)) AS Oct,
Sum(IIf(Month(tblLedger.ExpenseDate) = 11, tblLedger.Amount, 0)) AS Nov, Sum(IIf(Month(tblLedger.ExpenseDate) = 12, tblLedger.Amount, 0)) AS Dec
FROM tblLedger LEFT JOIN tblCategories ON tblLedger.Category = tblCategories.Category
WHERE Year(tblLedger.ExpenseDate) = [pYear] AND InStr('','' & [pProperty] & '','', '','' & tblLedger.Property & '','') > 0
GROUP BY tblCategories.Description
ORDER BY tblCategories.Description;');

-- After TransferOldData: collections (PaidFor beginning with 99) count for the date they were paid.
INSERT INTO MSysQueries (Name, SQL) VALUES ('upd99',
'UPDATE tblRents SET PaidForDate = PaidDate
WHERE Left(PaidFor, 2) = ''99'';');

-- F1 help, one row per main-menu button (MenuName 0) and per menu item (MenuName 1 to 5, MenuItem the item's place in the menu).
INSERT INTO tblMenuHelp (MenuName, MenuItem, MenuText) VALUES
('0', 0, 'Tenant Payments: enter rents and tenant details, move tenants in and out, and post the monthly rent and late fee updates.'),
('0', 1, 'Expenses: enter, revise and report the expenses of your properties.'),
('0', 2, 'Reports: print or preview reports on tenants, rents, notices, profit and loss and vacancies.'),
('0', 3, 'Unit Details: keep notes and smoke detector check dates for each property and unit.'),
('0', 4, 'Utilities: maintain categories, properties and units, settings, and save, restore, move or compress the database.'),
('0', 5, 'Database utilities (in the Utilities menu): save, restore, compress, attach to a moved database, or keep a database per company.'),
('1', 0, 'Tenant Functions: find a current tenant by name, property or unit, change the tenant''s details and enter rent payments.'),
('1', 1, 'Move In/Move Out Tenants: move a new tenant into a unit, or move a tenant out so the record goes to the moved-out tenants.'),
('1', 2, 'Moved Tenant Information: look up tenants who have moved out, with their rents, comments and notes.'),
('1', 3, 'Monthly Rent Update: once a month, adds each current tenant''s rent to the amount past due and records the charge.'),
('1', 4, 'Monthly Late Fee Update: adds the late fee to every current tenant who still owes money and records the charge.'),
('2', 0, 'Enter Expenses: type in each expense with its date, property, payee, category, amount and check number, then save it with F5.'),
('2', 1, 'Revise Expenses: pick expenses by property, category, payee, check number and dates, then click a row to modify or delete it.'),
('2', 2, 'Expense Report: prints expenses for a date range, in detail or as a summary by property and category.'),
('2', 3, 'Expense QIF Import: reads expenses from a QIF file exported by your bank or money program into the ledger.'),
('3', 0, 'Tenant Phone Numbers Report: lists the tenants of the checked properties with their home and work phone numbers.'),
('3', 1, 'Late Rent Payments Report: lists the tenants of the checked properties who owe money, with the amount due and totals.'),
('3', 2, 'Notices: prints a notice template from the Notices folder for each checked tenant, filled in with the tenant''s details.'),
('3', 3, 'Lease Expiration Report: lists the leases of the checked properties that expire within the number of days you enter.'),
('3', 4, 'Tenant Report: prints the details of the current tenants.'),
('3', 5, 'Monthly Profit/Loss Report: shows the rents and expenses of one month for each checked property, in detail or as a summary.'),
('3', 6, 'Individual Rent Record: prints the charges and payments of one tenant or unit between two dates.'),
('3', 7, 'Rent Report: prints the rents that were received.'),
('3', 8, 'Annual Profit/Loss Report: shows income and expenses by month for a year, for each checked property and for their total.'),
('3', 9, 'Vacancy List Report: lists the units nobody lives in, when the last tenant moved out, who moves in next and the last rent.'),
('3', 10, 'Security Deposit Report: lists the security deposits held for the tenants.'),
('4', 0, 'Unit / Property Notes: pick a unit in the tree to read and change its notes, and see who lives there.'),
('4', 1, 'Update Smoke Detector: pick a unit in the tree and enter the date its smoke detector was last checked.'),
('4', 2, 'Smoke Detector Report: lists the units of the checked properties whose smoke detectors were not checked within the days you enter.'),
('5', 0, 'Maintain Ledger Categories: add, change or delete the two-letter expense categories and their descriptions.'),
('5', 1, 'Maintain Properties & Units: add, change or delete properties and units with their addresses, notes and smoke detector dates.'),
('5', 2, 'Delete Records: deletes old expenses, rents or moved-out tenants up to a date you choose.'),
('5', 3, 'System Settings: shows where the database is kept, chooses the printer and lets the admin change passwords.'),
('5', 4, 'Company Settings: enter the company name, address and phone number printed on reports and notices.'),
('5', 5, 'Export: writes the tenants you pick to an Access file (Export.mdb) or a comma separated file for other programs.'),
('5', 6, 'Save Database: copies the database and notices to a folder you choose, as a backup.'),
('5', 7, 'Restore Database: copies the last saved database and notices back over the ones in use.'),
('5', 8, 'Compress Data: compacts the database file so that it takes less room.'),
('5', 9, 'Attach to Moved Data Structure: uses a database that was moved or copied to another folder.'),
('5', 10, 'Multiple Companies: keeps a separate database for each company and chooses which one is in use.');
