-- Blank budget database, database version 2.3. The build turns this script into
-- Reference/BlankDatabase.mdb with the sqlite3 tool; the program copies that file for each new
-- budget and reads it through the OleDb stand-in (stubs/OleDb.vb).
-- Declared types read back as the code expects: INT as Integer, CURRENCY as Decimal, BIT as
-- Boolean, DATETIME as Date (stored as text yyyy-MM-dd HH:mm:ss), VARCHAR as String.
-- Text columns are NOT NULL (the code reads them with GetString); names and types compare
-- without case, as in Jet. Keys are assigned by the code (MAX + 1), so there are no AutoNumbers
-- and no foreign keys; small key values are reserved as codes.

CREATE TABLE Accounts (Act_ID INT NOT NULL PRIMARY KEY, Name VARCHAR(50) NOT NULL COLLATE NOCASE,
  Act_Number VARCHAR(50) NOT NULL DEFAULT '', Notes VARCHAR(255) NOT NULL DEFAULT '',
  Type VARCHAR(20) NOT NULL COLLATE NOCASE, List_Position INT NOT NULL DEFAULT 0,
  IsPreferred BIT NOT NULL DEFAULT 0, IsArchived BIT NOT NULL DEFAULT 0,
  Created DATETIME NOT NULL, Modified DATETIME NOT NULL,
  LowBal_Alert BIT NOT NULL DEFAULT 0, LowBal CURRENCY NOT NULL DEFAULT 0, AutoSync BIT NOT NULL DEFAULT 0,
  LastSync DATETIME NOT NULL DEFAULT '2010-01-01 00:00:00',
  FI_Org VARCHAR(50) NOT NULL DEFAULT '', FI_ID VARCHAR(50) NOT NULL DEFAULT '',
  FI_Url VARCHAR(250) NOT NULL DEFAULT '', OFX_Routing VARCHAR(50) NOT NULL DEFAULT '',
  OFX_Account VARCHAR(50) NOT NULL DEFAULT '', OFX_ActType VARCHAR(50) NOT NULL DEFAULT '',
  OFX_Vers VARCHAR(50) NOT NULL DEFAULT '', OFX_UserID VARCHAR(50) NOT NULL DEFAULT '',
  OFX_Psw VARCHAR(100) NOT NULL DEFAULT '');

CREATE TABLE Categories (CatInc_ID INT NOT NULL PRIMARY KEY, Type VARCHAR(20) NOT NULL COLLATE NOCASE,
  Name VARCHAR(50) NOT NULL COLLATE NOCASE, Description VARCHAR(100) NOT NULL DEFAULT '',
  Notes VARCHAR(255) NOT NULL DEFAULT '', Per_Allotment CURRENCY NOT NULL DEFAULT 0,
  Periodicity VARCHAR(20) NOT NULL DEFAULT 'Weekly', Per_Start DATETIME NOT NULL,
  List_Position INT NOT NULL DEFAULT 0, IsPreferred BIT NOT NULL DEFAULT 0, IsArchived BIT NOT NULL DEFAULT 0,
  Created DATETIME NOT NULL, Modified DATETIME NOT NULL,
  LowBal_Alert BIT NOT NULL DEFAULT 0, LowBal CURRENCY NOT NULL DEFAULT 0);

CREATE TABLE Transactions (Trans_ID INT NOT NULL PRIMARY KEY, Type VARCHAR(20) NOT NULL COLLATE NOCASE,
  TrDate DATETIME NOT NULL, Description VARCHAR(100) NOT NULL DEFAULT '' COLLATE NOCASE,
  IsDeleted BIT NOT NULL DEFAULT 0, Created DATETIME NOT NULL, Modified DATETIME NOT NULL,
  FI_TID VARCHAR(100) NOT NULL DEFAULT '' COLLATE NOCASE);

CREATE TABLE Trans_Account (Acc_Trans_ID INT NOT NULL PRIMARY KEY, Trans_ID INT NOT NULL, Act_ID INT NOT NULL,
  Amount CURRENCY NOT NULL DEFAULT 0, CheckNum VARCHAR(50) NOT NULL DEFAULT '' COLLATE NOCASE,
  IsVerified BIT NOT NULL DEFAULT 0, Cat_Trans_ID INT NOT NULL DEFAULT 1);

CREATE TABLE Trans_Category (Cat_Trans_ID INT NOT NULL PRIMARY KEY, Trans_ID INT NOT NULL,
  CatInc_ID INT NOT NULL, Amount CURRENCY NOT NULL DEFAULT 0);

CREATE TABLE Allotments (Allotment_ID INT NOT NULL PRIMARY KEY, CatInc_ID INT NOT NULL,
  AlDate DATETIME NOT NULL, Amount CURRENCY NOT NULL DEFAULT 0, Trans_ID INT NOT NULL);

CREATE TABLE Reconciliations (Recon_ID INT NOT NULL PRIMARY KEY, ReconDate DATETIME NOT NULL,
  CheckingBal CURRENCY NOT NULL DEFAULT 0, CashBal CURRENCY NOT NULL DEFAULT 0,
  ReceivBal CURRENCY NOT NULL DEFAULT 0, CreditBal CURRENCY NOT NULL DEFAULT 0,
  CurrentAssets CURRENCY NOT NULL DEFAULT 0, BudgetedAvail CURRENCY NOT NULL DEFAULT 0,
  BudgetedUndistr CURRENCY NOT NULL DEFAULT 0, TBBudgeted CURRENCY NOT NULL DEFAULT 0,
  EarlyIncome CURRENCY NOT NULL DEFAULT 0, BudAssumptions CURRENCY NOT NULL DEFAULT 0,
  FreeAssets CURRENCY NOT NULL DEFAULT 0, FAChange CURRENCY NOT NULL DEFAULT 0,
  MissedExp CURRENCY NOT NULL DEFAULT 0, NewUnbudgetedCred CURRENCY NOT NULL DEFAULT 0,
  NewUnbudgetedInc CURRENCY NOT NULL DEFAULT 0, LastTransID INT NOT NULL);

CREATE TABLE Vitals (Characteristic VARCHAR(50) NOT NULL COLLATE NOCASE, Val VARCHAR(50) NOT NULL DEFAULT '');

CREATE INDEX TransAccountTrans ON Trans_Account (Trans_ID);
CREATE INDEX TransAccountAccount ON Trans_Account (Act_ID);
CREATE INDEX TransCategoryTrans ON Trans_Category (Trans_ID);
CREATE INDEX TransCategoryCategory ON Trans_Category (CatInc_ID);
CREATE INDEX AllotmentsCategory ON Allotments (CatInc_ID);

INSERT INTO Vitals VALUES ('Version', '2.3');

-- Special accounts and categories, found by name and Type 'Special' (GetSpecialIDs). Their IDs
-- stay below 200, under the 201 where the code starts numbering user accounts and categories.
INSERT INTO Accounts (Act_ID, Name, Act_Number, Notes, Type, List_Position, IsPreferred, IsArchived, Created, Modified) VALUES
 (101, 'Cash', '-', 'Cash on hand', 'Special', 1, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (102, 'Other Debt', '-', 'Debts other than credit accounts', 'Special', 2, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (103, 'Receivables', '-', 'Money owed to you', 'Special', 3, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (104, 'Checking Deleted', '-', 'History of deleted checking accounts', 'Special', 4, 0, 1, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (105, 'Credit Deleted', '-', 'History of deleted credit accounts', 'Special', 5, 0, 1, '2010-01-01 00:00:00', '2010-01-01 00:00:00');

INSERT INTO Categories (CatInc_ID, Type, Name, Description, Notes, Per_Allotment, Periodicity, Per_Start, List_Position,
  IsPreferred, IsArchived, Created, Modified) VALUES
 (101, 'Special', 'Income', 'Unbudgeted income receipts', '', 0, 'Weekly', '2010-01-01 00:00:00', 4, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (102, 'Special', 'Free', 'Not assigned to a budget category', '', 0, 'Weekly', '2010-01-01 00:00:00', 1, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (103, 'Special', 'Loan', 'Expense to be reimbursed', '', 0, 'Weekly', '2010-01-01 00:00:00', 2, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (104, 'Special', 'Debt Payment', 'Payment of existing debt', '', 0, 'Weekly', '2010-01-01 00:00:00', 3, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00'),
 (105, 'Special', 'Archive', 'Balances carried over by archiving', '', 0, 'Weekly', '2010-01-01 00:00:00', 5, 0, 0, '2010-01-01 00:00:00', '2010-01-01 00:00:00');
