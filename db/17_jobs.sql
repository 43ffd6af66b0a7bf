-- Offers: the goods catalogue's groups as the catalogue search lists them (017 F_Waren_Suchen: short name, standard group).
ALTER TABLE T_WAREN_GR ADD KURZ NVARCHAR(255) NULL
GO
ALTER TABLE T_WAREN_GR ADD STANDART BIT NULL DEFAULT 0
GO
-- Notes on offers and invoices (017 C_Alert: ALERT.ID_<table> of the focused row's node).
ALTER TABLE ALERT ADD ID_ANGEBOT_KOPF INT NULL
GO
ALTER TABLE ALERT ADD ID_RECH_KOPF INT NULL
GO
-- The stacks of a delivery note (F_BRIRIVO_Stapel: number, width, height, length; the quantity in stacked metres is their
-- product).
CREATE TABLE LIEFERSCHEIN_STAPEL (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_LIEFERSCHEIN INT NOT NULL,
    NUMMER INT NULL,
    BREITE DECIMAL(18,4) NULL,
    HOHE DECIMAL(18,4) NULL,
    LANGE DECIMAL(18,4) NULL
)
GO
-- The data types a field of a free GIS object type may have (017 F_A_GEO_TYP_OBJECT's picker; LANG is the column's T-SQL
-- type; IST_FK_T_GEO_TYP_RELTABLE: the field may point at a table).
CREATE TABLE T_GEO_TYP_FIELD_DATA_TYPE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LANG NVARCHAR(50) NOT NULL,
    IST_FK_T_GEO_TYP_RELTABLE BIT NOT NULL DEFAULT 0,
    LDNR INT NULL,
    UNZULASSIG BIT NOT NULL DEFAULT 0
)
GO
INSERT INTO T_GEO_TYP_FIELD_DATA_TYPE (LANG, IST_FK_T_GEO_TYP_RELTABLE, LDNR) VALUES
    (N'INT', 1, 1), (N'BIGINT', 0, 2), (N'SMALLINT', 0, 3), (N'TINYINT', 0, 4), (N'DECIMAL(18,4)', 0, 5), (N'BIT', 0, 6),
    (N'DATETIME', 0, 7), (N'NVARCHAR(50)', 0, 8), (N'NVARCHAR(255)', 0, 9), (N'NVARCHAR(MAX)', 0, 10)
GO
