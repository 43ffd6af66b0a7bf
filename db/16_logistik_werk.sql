-- Logistics: the transport planning by works (F_BRIRIVO_TA_PlanWerk, ribbon item bbiTAAssistantAusWerk,
-- shown for the client setting NG_CLIENT CALLANIX).
-- The planning's own settings by name, for all users (ID_USERS NULL) or one (F_BRIRIVO_TA_PlanWerk.C_CallanixOptionen: a name
-- asked for and missing is added empty; the operating hours and time slot of a wood sort, BETRIEBZEIT_VON_<sort>,
-- BETRIEBZEIT_BIS_<sort>, ZEITFENSTER_<sort>).
CREATE TABLE SW_OPTIONEN (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_USERS INT NULL,
    PROPERTY_NAME NVARCHAR(255) NULL,
    TEXT_VALUE NVARCHAR(MAX) NULL,
    NUMBER_VALUE DECIMAL(18,4) NULL
)
GO
-- A works' (wood sort's) capacity of an ISO week by nation and wood kind group: the target, the wagons arriving and the
-- quantity (F_BRIRIVO_TA_PlanWerk.RefreshGrid_Mill reads it, SaveGrid_Mill writes it).
CREATE TABLE SW_MILL_CAPACITY (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_T_NATIONEN INT NULL,
    ID_T_HOLZSORTE INT NULL,
    ID_TSM_HAG_FORD INT NULL,
    KW INT NULL,
    JAHR INT NULL,
    ZIEL_VORGABE DECIMAL(18,4) NULL,
    WAGGONS DECIMAL(18,4) NULL,
    MENGE DECIMAL(18,4) NULL
)
GO
-- A works' (wood sort's) week schedule: operating hours and time slot of an ISO week (SaveGrid_Harm, CopyData_Harm).
CREATE TABLE SW_HARMONIEGRAMM_KOPF (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_T_HOLZSORTE INT NULL,
    KW INT NULL,
    JAHR INT NULL,
    BETRIEBSZEIT_VON INT NULL,
    BETRIEBSZEIT_BIS INT NULL,
    ZEITFENSTER INT NULL,
    ID_ACL INT NULL,
    DATUM DATETIME NULL,
    DATUM_ANDERUNG DATETIME NULL,
    ID_USERS INT NULL,
    ID_USERS_ANDERUNG INT NULL
)
GO
-- The schedule's entries, one a time slot: the loads of a transporter (FUHREN) or, without one, the share of the week in
-- percent (PROZENT); STANDART marks the shares taken for a week that has none (bbiHarmStandart).
CREATE TABLE SW_HARMONIEGRAMM (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_SW_HARMONIEGRAMM_KOPF INT NULL,
    ID_ADR_TRANSPORTEUR INT NULL,
    ID_TSM_HAG_FORD INT NULL,
    DATUM_VON DATETIME NULL,
    DATUM_BIS DATETIME NULL,
    FUHREN DECIMAL(18,4) NULL,
    PROZENT DECIMAL(18,4) NULL,
    STANDART BIT NOT NULL DEFAULT 0,
    DATUM DATETIME NULL,
    DATUM_ANDERUNG DATETIME NULL,
    ID_USERS INT NULL,
    ID_USERS_ANDERUNG INT NULL
)
GO
-- A delivery note's organisation unit: its print finds the client's address through it (021 C_JALVEVIA_TDN.GetMandantId),
-- as the other logistics records' prints do.
ALTER TABLE LIEFERSCHEIN ADD ID_ACL INT NULL
GO
-- An acceptance slip's detail's organisation unit: a slip made from a template copies its details with it
-- (C_BririvoAnnahmeschein.Copy).
ALTER TABLE ANNAHMESCHEIN_DETAIL ADD ID_ACL INT NULL
GO
