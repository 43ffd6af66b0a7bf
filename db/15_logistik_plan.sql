-- Logistics: the transport planning (F_BRIRIVO_TA_Plan, ribbon items bbiTAPlanAusWB/bbiTAPlanAusRech):
-- a contract quantity line's delivery plan and its quantities per period.
-- The period the contract's plan is kept in (5: months), set when its first plan is saved (F_BRIRIVO_TA_Plan.Save_LieferPlan)
-- and read with the plans (Load_LieferPlan, RefreshData's EDIT_PLAN).
ALTER TABLE VERTRAG_KOPF ADD PERIOD INT NULL
GO
-- A contract quantity line's plan (wfp_VERTRAG_PLAN_INS).
CREATE TABLE VERTRAG_PLAN (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_VERTRAG_MENGEN INT NULL
)
GO
-- The plan's quantities per organisation and period (year, and month in a monthly plan): planned (SOLL) and actual (IST)
-- (wfp_VERTRAG_PLAN_MENGE_INS makes the row, Save_LieferPlan fills it).
CREATE TABLE VERTRAG_PLAN_MENGE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_VERTRAG_PLAN INT NULL,
    ID_ACL INT NULL,
    JAHR INT NULL,
    MONAT INT NULL,
    MENGE_SOLL DECIMAL(18,2) NULL,
    MENGE_IST DECIMAL(18,2) NULL
)
GO
-- The invoice kind's short name, shown in the planning's contract columns (F_BRIRIVO_TA_Plan.RefreshData).
ALTER TABLE T_RECHNUNGSART ADD KURZ NVARCHAR(50) NULL
GO
