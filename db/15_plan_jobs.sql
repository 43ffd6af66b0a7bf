-- Planning: the crew schedule (F_Terminplan, C_TerminPlan).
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
-- A worker's wage-group periods and credits (ADR_ARB_LOHN_LOHNGRUPPE, _FERIENGUT, _DIENSTALTGESCHENK, _FREI_GUTHABEN), which the
-- schedule and the monthly report read, are made in 15_adr_jobs.sql with the address tab's other wage tables.
-- Public holidays (F_KLR_SollStunden.Fill_Holiday: a holiday's day of the target hours' grid takes no hours).
CREATE TABLE TSM_FEIERTAGE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DATUM DATETIME NULL,
    KURZ NVARCHAR(255) NULL
)
GO
