-- Issue 25 (planning), session 11: the crew schedule (F_Terminplan, C_TerminPlan).
-- A worker's order on a day of the week (C_TerminPlan.getDS_PlanAll, PlanItem_Insert/_Update/_Delete).
CREATE TABLE TERMIN_PLAN (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    ID_AUFTRAG_KOPF INT NULL,
    DATUM_PLAN DATE NULL
)
GO
-- A week's remark and its five working days' remarks, one row per organisation, year and week (PlanBemerkung_Save).
CREATE TABLE TERMIN_PLAN_BEM (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ACL INT NULL,
    JAHR INT NULL,
    WOCHE INT NULL,
    BEMERKUNG NVARCHAR(2000) NULL,
    BEMERKUNG1 NVARCHAR(2000) NULL,
    BEMERKUNG2 NVARCHAR(2000) NULL,
    BEMERKUNG3 NVARCHAR(2000) NULL,
    BEMERKUNG4 NVARCHAR(2000) NULL,
    BEMERKUNG5 NVARCHAR(2000) NULL
)
GO
-- A worker's wage-group periods (017 F_Adr_Arb_Lohn_Daten); the schedule lists the workers with a period in the week.
CREATE TABLE ADR_ARB_LOHN_LOHNGRUPPE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    DATUM_VON DATE NULL,
    DATUM_BIS DATE NULL,
    ID_T_KLR_MITARBEIT_FUNKT INT NULL,
    KOSTENSATZ DECIMAL(18, 2) NULL,
    ID_WARENKATALOG INT NULL,
    BEMERKUNG NVARCHAR(MAX) NULL,
    ID_USERS INT NULL,
    ID_USERS_ANDERUNG INT NULL,
    DATUM DATETIME NULL,
    DATUM_ANDERUNG DATETIME NULL
)
GO
