-- What deleting an address (017 C_Delete.ADR) checks and changes: invoice data and documents that keep an address,
-- the web logins that are locked with it. Plain T-SQL.
CREATE TABLE HAB_RECH_DATA (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL
)
GO
CREATE TABLE WFP32_DOKUMENTE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL
)
GO
CREATE TABLE WEB_USERS (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    IS_LOCKED BIT NOT NULL DEFAULT 0,
    IS_APPROVED BIT NOT NULL DEFAULT 1
)
GO
