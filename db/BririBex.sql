-- BririBex schema for Microsoft SQL Server: the tables and columns that the program uses.
CREATE TABLE xCompanies (
    CompanyID INT IDENTITY(1,1) PRIMARY KEY,
    CompanyName NVARCHAR(100) NOT NULL
);

CREATE TABLE xContacts (
    ContactID INT IDENTITY(1,1) PRIMARY KEY,
    ContactFirstName NVARCHAR(50) NOT NULL,
    ContactLastName NVARCHAR(50) NOT NULL,
    ContactCode NVARCHAR(20) NOT NULL,
    ContactIsActive BIT NOT NULL
);

CREATE TABLE tJobs (
    JobID INT IDENTITY(1,1) PRIMARY KEY,
    JobCode NVARCHAR(20) NOT NULL,
    JobDescription NVARCHAR(100) NULL,
    CompanyID INT NOT NULL REFERENCES xCompanies (CompanyID)
);

CREATE TABLE tTransactionTypes (
    TransactionTypeID INT IDENTITY(1,1) PRIMARY KEY,
    TransactionTypeDescription NVARCHAR(50) NOT NULL,
    TransactionTypeIsActive BIT NOT NULL,
    TransactionTypeDate DATETIME NOT NULL
);

CREATE TABLE tTransactions (
    TransactionID INT IDENTITY(1,1) PRIMARY KEY,
    ContactID INT NOT NULL,
    TransactionDateTime DATETIME NOT NULL,
    TransactionTypeID INT NOT NULL,
    TransactionIsActive BIT NOT NULL,
    TransactionDate DATETIME NOT NULL,
    TransactionComment NVARCHAR(255) NULL,
    TransactionIsImported BIT NOT NULL
);

CREATE TABLE tlnkJobTransactions (
    lnkJobTransactionID INT IDENTITY(1,1) PRIMARY KEY,
    JobID INT NOT NULL,
    TransactionID INT NOT NULL,
    lnkJobTransactionDate DATETIME NOT NULL,
    lnkJobTransactionIsActive BIT NOT NULL,
    lnkJobTransactionIsCheck BIT NOT NULL
);

CREATE TABLE tAnnouncements (
    AnnouncementID INT IDENTITY(1,1) PRIMARY KEY,
    AnnouncementMessage NVARCHAR(1000) NOT NULL,
    AnnouncementStartDate DATETIME NOT NULL,
    AnnouncementEndDate DATETIME NOT NULL,
    AnnouncementIsActive BIT NOT NULL,
    AnnouncementIsComplete BIT NOT NULL
);
