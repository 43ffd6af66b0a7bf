-- cust_wfp_ZEIT_ERFASSUNG_SPEICHERN_PRUF @pID, @pID_ADR_ARB, @pID_MASCHINENBUCH, @pID_WARENKATALOG, @pID_AUFTRAG_KOPF, @pDATUM_BUCHUNG,
-- @pID_USERS, @pID_ACL: a customer's own check before a time recording row is saved (a kind INFO/FEHLER/SICHER and its text).
-- No customer check here: no row, the save stands.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
