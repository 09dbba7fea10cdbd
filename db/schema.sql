-- Tables and stored procedures of the BRIDEDOR database.
-- Runs on SQL Server (sqlcmd) and on the SQLite stand-in in stubs/SqlServer. Dates are kept as the
-- 'yyyy-mm-dd' text the program sends.

CREATE TABLE CS_SUPPLIER_CHEQUE (
    CUST_CODE varchar(6) PRIMARY KEY,
    CUST_NAME_TH nvarchar(100),
    CUST_NAME_ENG varchar(100),
    ADDRESS nvarchar(255)
)
GO

CREATE TABLE CS_LOG_CHEQUE (
    CHEQUE_NO varchar(20) PRIMARY KEY,
    PAY_DATE datetime,
    CHEQUE_DATE datetime,
    CUST_CODE varchar(6),
    CUST_NAME nvarchar(100),
    AMOUNT numeric(18,2),
    CHEQUE_TYPE char(1),
    BANK varchar(60),
    PAY_NO varchar(20),
    USER_ID varchar(50)
)
GO

CREATE TABLE CS_LOV_MASTER (
    PARAM varchar(30) PRIMARY KEY,
    VALUE nvarchar(100)
)
GO

CREATE TABLE CS_YEARMONTH_LOCK (
    LOCK_YEAR varchar(4),
    LOCK_MONTH varchar(2),
    LOCK_FLAG char(1),
    PRIMARY KEY (LOCK_YEAR, LOCK_MONTH)
)
GO

CREATE TABLE PS_VENDER (
    VCODE varchar(10) PRIMARY KEY,
    VNAME nvarchar(100),
    VADR1 nvarchar(100),
    VADR2 nvarchar(100),
    PS_BANK_CODE varchar(10)
)
GO

CREATE TABLE PS_BANK (
    PS_BANK_CODE varchar(10) PRIMARY KEY,
    BANK_NAME nvarchar(100)
)
GO

CREATE TABLE PS_PURCHASE (
    PS_NO varchar(20) PRIMARY KEY,
    VCODE varchar(10),
    PS_DATE datetime,
    ACTYPE char(1),
    PS_AMT numeric(18,2),
    VAT_AMT numeric(18,2),
    SERVICE_FLAG char(1)
)
GO

CREATE TABLE PS_PURCHASE_MAPPING (
    VCODE varchar(10),
    [YEAR] int,
    ACC_NO varchar(6),
    PRIMARY KEY (VCODE, [YEAR])
)
GO

CREATE TABLE PS_PAYMENT (
    PAY_NO varchar(20) PRIMARY KEY
)
GO

-- Saves a cheque: the row of that cheque number is replaced by the values given.
CREATE PROCEDURE APP07_PROC001
    @p_CHEQUE_NO varchar(20),
    @p_PAY_DATE varchar(10),
    @p_CHEQUE_DATE varchar(10),
    @p_VCODE varchar(6),
    @p_VNAME nvarchar(100),
    @p_AMOUNT float,
    @p_Type char(1),
    @p_Bank varchar(60),
    @p_PAY_NO varchar(20),
    @P_USER_ID varchar(50)
AS
BEGIN
    DELETE FROM CS_LOG_CHEQUE WHERE CHEQUE_NO = @p_CHEQUE_NO;
    INSERT INTO CS_LOG_CHEQUE (CHEQUE_NO, PAY_DATE, CHEQUE_DATE, CUST_CODE, CUST_NAME, AMOUNT, CHEQUE_TYPE, BANK, PAY_NO, USER_ID)
    VALUES (@p_CHEQUE_NO, @p_PAY_DATE, @p_CHEQUE_DATE, @p_VCODE, @p_VNAME, @p_AMOUNT, @p_Type, @p_Bank, @p_PAY_NO, @P_USER_ID);
END
GO

-- Cancels a cheque: its row is deleted.
CREATE PROCEDURE APP07_PROC002
    @p_CHEQUE_NO varchar(20),
    @p_PAY_NO varchar(20),
    @P_USER_ID varchar(50)
AS
BEGIN
    DELETE FROM CS_LOG_CHEQUE WHERE CHEQUE_NO = @p_CHEQUE_NO;
END
GO
