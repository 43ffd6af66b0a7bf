-- cust_wfp_ADR_PRUF @pID_ADR, @pID_USERS, @pID_ACL, @pAdrTab: a customer's own check after an address tab is saved
-- (a kind INFO/FEHLER/... and its text). No customer check here: no row, the save stands.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
