-- cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PRUF @pID_ANLIEFERBESTAETIGUNG, @pID_USERS, @pID_ACL: a customer's own check of a saved
-- delivery confirmation (a kind INFO/FEHLER/SICHER and its text). No customer check here: no row, the save goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
