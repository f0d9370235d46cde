-- The tables and columns that the page and its classes read and write, in SQL that both SQL Server and SQLite take.
CREATE TABLE [Licenses] (
    [LicenseID] INT NOT NULL PRIMARY KEY,
    [LicenseType] NVARCHAR(50) NOT NULL,
    [RegistrationName] NVARCHAR(255),
    [NoLicenses] INT,
    [SupportExpires] DATETIME,
    [RegistrationKey] NVARCHAR(1000)
);

CREATE TABLE [SystemSettings] (
    [CSSStyling] NVARCHAR(4000),
    [BuildNo] INT
);

CREATE TABLE [BackupSettings] (
    [BackupUserName] NVARCHAR(100),
    [BackupPassword] NVARCHAR(100)
);

CREATE TABLE [SecurityAdministrators] (
    [UserID] NVARCHAR(100) NOT NULL,
    [Role] NVARCHAR(100) NOT NULL
);

CREATE TABLE [HANodes] (
    [HANodeID] INT NOT NULL PRIMARY KEY,
    [ServerName] NVARCHAR(255) NOT NULL,
    [InstallPath] NVARCHAR(1000) NOT NULL,
    [BuildNo] INT
);

INSERT INTO [SystemSettings] ([CSSStyling], [BuildNo]) VALUES ('body { font-family: Arial, Helvetica, sans-serif; font-size: 13px; }', 8397);
