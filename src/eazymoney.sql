-- eazyMoney's database. The SQL Server Compact stand-in creates eazymoney.sdf from this file
-- when the .sdf is missing. Dates compare as dates through the stand-in's SQLCEDATE collation;
-- names compare without regard to case, as SQL Server Compact's default collation does.
PRAGMA journal_mode=WAL;
CREATE TABLE AccountType (AccName nvarchar(100) COLLATE NOCASE);
CREATE TABLE Account (Account_ID int PRIMARY KEY, Account_Name nvarchar(100) COLLATE NOCASE, Account_Type nvarchar(100) COLLATE NOCASE);
CREATE TABLE Income (Income_ID int PRIMARY KEY, Income_Date datetime COLLATE SQLCEDATE, Income_Amount money, Income_Account_ID int, Income_Memo nvarchar(255));
CREATE TABLE Expense (Expense_ID int PRIMARY KEY, Expense_Date datetime COLLATE SQLCEDATE, Expense_Amount money, Expense_Account_ID int, Expense_Memo nvarchar(255));
CREATE TABLE Defaultcurrency (Currency nvarchar(10));
