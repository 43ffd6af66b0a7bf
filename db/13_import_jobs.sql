-- The imports: the tables and columns the importers write (each written from its importer's SQL).
-- Standing-timber protocols read from the field recorder's files (C_Imp_Steh): the head's growth region, its sixteen
-- free relations and its cost unit, the growth regions, tariffs and diameter steps are made in 13_plan_jobs.sql.
-- The IDs an import made, per user, organisation and import (C_ImportType.RunCustomImportAddOn), for the customer's
-- after-import step (procs/cust_midetor_OBNEZO_AfterImport.sql).
CREATE TABLE ADDON_SELECTED_IDS (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_USERS INT NULL, ID_ACL INT NULL, ID_ADDON INT NULL, ID_SELECTED INT NULL)
GO
-- Contracts read from an XML file (F_Import_Vertrag, C_ImpVertrag): the file's record (IMPORT_FILES), the head's
-- organisation, user and external number; a model's mapping of the file's codes (tree species, wood sorts, grades,
-- diameter classes, units) to the program's (MODELS_IMP_*; a row without a target waits to be mapped); deduction types
-- that are no longer allowed.
CREATE TABLE IMPORT_FILES (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_ACL INT NULL, ID_USERS INT NULL, FILE_NAME NVARCHAR(500) NULL, TYPE NVARCHAR(50) NULL)
GO
ALTER TABLE VERTRAG_KOPF ADD ID_ACL INT NULL
GO
ALTER TABLE VERTRAG_KOPF ADD ID_USERS INT NULL
GO
ALTER TABLE VERTRAG_KOPF ADD VERTRAG_NR_EXTERN NVARCHAR(50) NULL
GO
ALTER TABLE T_ABSCHLAG_TYP ADD UNZULASSIG BIT NOT NULL DEFAULT 0
GO
CREATE TABLE MODELS_IMP_T_HOZART (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, HA NVARCHAR(50) NULL, ID_T_HOLZART INT NULL)
GO
CREATE TABLE MODELS_IMP_T_HOZSORTE (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, HS NVARCHAR(50) NULL, ID_T_HOLZSORTE INT NULL)
GO
CREATE TABLE MODELS_IMP_T_GKL (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, GKL NVARCHAR(50) NULL, ID_T_GKL INT NULL)
GO
CREATE TABLE MODELS_IMP_T_STKL (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, STKL NVARCHAR(50) NULL, ID_T_STKL INT NULL)
GO
CREATE TABLE MODELS_IMP_T_ME (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, ME NVARCHAR(50) NULL, ID_T_ME INT NULL)
GO
-- Whether an address category is one of suppliers (read with the categories when the main window builds its nodes).
ALTER TABLE T_KAT_ADRESS ADD IST_LIEFERANT BIT NOT NULL DEFAULT 0
GO
-- The organisations a frame contract is shared with (the contract list's selection reads it).
CREATE TABLE VERTRAG_RAHMEN (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_VERTRAG_KOPF INT NULL, ID_ACL INT NULL)
GO
-- A contract's alerts (read when the contract list is shown).
ALTER TABLE ALERT ADD ID_VERTRAG_KOPF INT NULL
GO
-- Timber lists read from a mobile recorder's file (F_Import_NG_mobile, C_Imp_NG_mobile, C_Imp): a header model's fields
-- (MODELS_IMP_KOPF: source field, target field, fixed text) and the model's code maps for use types, calamities, bark
-- codes and harvest types.
CREATE TABLE MODELS_IMP_KOPF (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, FELD_XML NVARCHAR(255) NULL, FELD_WFP NVARCHAR(255) NULL, FIXTEXT NVARCHAR(MAX) NULL)
GO
CREATE TABLE MODELS_IMP_T_NA (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, NUTZ NVARCHAR(50) NULL, ID_T_NA INT NULL)
GO
CREATE TABLE MODELS_IMP_T_KALAMITAET (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, KAL NVARCHAR(50) NULL, ID_T_KALAMITAET INT NULL)
GO
CREATE TABLE MODELS_IMP_T_RINDENKENNZ (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, ENTR NVARCHAR(50) NULL, ID_T_RINDENKENNZ INT NULL)
GO
CREATE TABLE MODELS_IMP_T_HABART (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_MODELS INT NULL, HABART NVARCHAR(50) NULL, ID_T_HABART INT NULL)
GO
-- The mobile list a timber list was read from.
ALTER TABLE HAB_KOPF ADD IMP_MOBILE_UUID NVARCHAR(100) NULL
GO
-- The recorder's own ID of a log read in (a repeated import of the same list skips logs already there).
ALTER TABLE HAB ADD GUID NVARCHAR(100) NULL
GO
-- What a contract settles with others (the price lines a list's contract assignment reads): the contract, the party's
-- address category and address, whether it is a price.
CREATE TABLE VERTRAG_ABRECH (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_VERTRAG_KOPF INT NULL, ID_T_KAT_ADRESS INT NULL, ID_ADR INT NULL, IST_PREIS BIT NOT NULL DEFAULT 0)
GO
ALTER TABLE VERTRAG_KOPF ADD IST_EINHEIT_ALS_VERRECH BIT NOT NULL DEFAULT 0
GO
ALTER TABLE T_KAT_ADRESS ADD IST_VERTRAG_PREIS_SONSTIGE BIT NOT NULL DEFAULT 0
GO
-- Timber lists read from a list file (F_Import_WFP, C_Imp_WFP): the file a log was read from.
ALTER TABLE HAB ADD ID_IMPORT_FILES INT NULL
GO
