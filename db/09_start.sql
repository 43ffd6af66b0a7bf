-- What the start of the main program (028 AppMgr) and its login (F_Login, C_Login, LanreTo C_Password) read and write
-- besides 01_schema.sql (USERS, ACL, TSP_USERS_ACL, OPTIONEN, LOCK_USERS, LIZENZ_MODULE) and 01_schema_rights.sql
-- (LIZENZ_KEY, ACL_TREEVIEW, USERS_TREEVIEW). No licence key: the login's licence check stays in force.
-- DPAPI master-key records per Windows user and machine (C_Password.InitializeDPAPI reads them at every start).
CREATE TABLE PASSWORD_DPAPI_KEYS (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NT_USERNAME NVARCHAR(100) NOT NULL,
    MACHINE_NAME NVARCHAR(100) NOT NULL,
    MASTER_KEY_ENCRYPTED VARBINARY(MAX) NULL
)
GO
-- Unhandled errors of the program (AppMgr.Application_ThreadException).
CREATE TABLE LOG_APP (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_USERS INT NULL,
    ID_ACL INT NULL,
    APP_VERSION NVARCHAR(15) NULL,
    DB_NAME NVARCHAR(200) NULL,
    ERROR_KURZ NVARCHAR(1000) NULL,
    ERROR_LANG NVARCHAR(MAX) NULL,
    DATUM DATETIME NULL
)
GO
-- The seed user ADMIN (02_seed.sql) logs in with the password Forst-Start1: its Argon2 hash (C_PasswordHasher,
-- PASSWORD_VERSION 2, "salt:hash" in Base64).
UPDATE USERS SET PASSWORD = N'MoWTMeRPXmLQAZCmhSyqwA==:+eyCiQk6lFVifXRs5PtZ2meB3axTMyHdrL6vMafuHS4=', PASSWORD_VERSION = 2,
    DATUM_ANDERUNG_PSW = GETDATE()
WHERE KURZ = N'ADMIN'
GO
-- Master-password mode (C_Password.InitializeDPAPI): stored passwords are kept as ENC2: under the master password
-- Forst-Master1, of which this is the verification token (C_PasswordEncryption.CreateVerificationToken). A machine
-- without its PASSWORD_DPAPI_KEYS record asks for it at the start (C_Password.CreateDPAPIRecordForNewUser).
INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DPAPI_ENABLED', 1)
GO
INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES (N'DPAPI_VERIFICATION_TOKEN', N'lCLyqNk3H7p9LButR0oWnnQAn/hAf/7+8yFgI412X8CWFDr2yunzXp5JfA==')
GO
-- The 20 fixed groups of the main window's navigation bar (C_Main_TreeView.GroupMenu writes the same rows when they are
-- missing), readable at every organisation level.
INSERT INTO ACL_TREEVIEW (TREEVIEW, GROUP_LDNR, LESEN_0, LESEN_1, LESEN_2, LESEN_3, LESEN_4)
SELECT N'GR_COCKPIT', 1, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_PLAN_BETRIEB', 2, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_PLAN_MASSNAHME', 3, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_AUFTRAGS', 4, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_ADR', 5, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_STEH', 6, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_FOERDER', 7, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_HAB', 8, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_VERM', 9, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_BELEGE', 10, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_VERTRAGE', 11, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_LOGISTIK', 12, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_LOHN', 13, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_KLR', 14, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_VERSANDMAIL', 15, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_IMPEXP', 16, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_FREIOBJ_UND_KATALOG', 17, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_LAGER', 18, 1, 1, 1, 1, 1
UNION ALL SELECT N'GR_HOLZLAGER', 19, 1, 1, 1, 1, 1 UNION ALL SELECT N'GR_EINSTELL', 20, 1, 1, 1, 1, 1
GO
-- The cockpit of the main window (028 C_Cockpit): what its tiles show (COMMAND: the SQL of a grid or chart, the address of
-- a web page), their kind (TYPE: TABLE, CHART_PIE/LINE/BAR/AREA, WEB), caption colour "R,G,B", whether a tile is on the
-- cockpit, and the table a tile's rows come from; a tile's grid layout per model (LanreTo C_DxModel.CockpitModel*).
ALTER TABLE EINST_COCKPIT ADD COMMAND NVARCHAR(MAX) NULL
GO
ALTER TABLE EINST_COCKPIT ADD TYPE NVARCHAR(20) NULL
GO
ALTER TABLE EINST_COCKPIT ADD NODE_COLOR NVARCHAR(20) NULL
GO
ALTER TABLE EINST_COCKPIT ADD FUR_COCKPIT BIT NULL DEFAULT 0
GO
ALTER TABLE EINST_COCKPIT ADD MODULE_TABLE NVARCHAR(100) NULL
GO
CREATE TABLE MODELS_COCKPIT (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_MODELS INT NOT NULL,
    MODULE_TAG NVARCHAR(100) NOT NULL,
    MODEL_STREAM VARBINARY(MAX) NULL
)
GO
