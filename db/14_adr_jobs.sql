-- What issue 21's address jobs read and write that no earlier file makes.
-- F_ADR_Anderung (the selected addresses' mass change) loads the contribution and fee grids of its tabs (empty for a
-- change of several addresses): ADR_BEITRAEGE (also ucAdrTabBeitrage, C_SyncADR) and ADR_GEBUHREN_FBG
-- (wfp_ADR_GEBUHREN_FBG_SEL).
CREATE TABLE ADR_BEITRAEGE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    GUID NVARCHAR(50) NULL,
    ID_T_BEITRAGTYP INT NULL,
    FIXBEITRAG DECIMAL(18,4) NULL,
    FLACHE DECIMAL(18,4) NULL,
    WEITERE DECIMAL(18,4) NULL,
    ANGEFANGENE BIT NULL,
    FLACHENBEIRTRAG DECIMAL(18,4) NULL,
    MIN_BEITRAG DECIMAL(18,4) NULL,
    ID_USERS INT NULL,
    DATUM DATETIME NULL,
    ID_USERS_ANDERUNG INT NULL,
    DATUM_ANDERUNG DATETIME NULL
)
GO
CREATE TABLE ADR_GEBUHREN_FBG (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    GUID NVARCHAR(50) NULL,
    NAME NVARCHAR(255) NULL,
    KENNZEICHEN NVARCHAR(50) NULL,
    WERT DECIMAL(18,4) NULL,
    DATUM_ANDERUNG DATETIME NULL
)
GO
-- F_Adresse_Suchen (the address search of the address pickers): the search list's forest-owner columns
-- (027 C_Gen_ADR columns 59 and 60, read from ADR).
ALTER TABLE ADR ADD IST_BANKEINZUG_BEITRAG BIT NULL
GO
ALTER TABLE ADR ADD IST_RECHNUNG_BEITRAG BIT NULL
GO
