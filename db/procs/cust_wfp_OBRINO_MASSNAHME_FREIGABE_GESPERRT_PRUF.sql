-- cust_wfp_OBRINO_MASSNAHME_FREIGABE_GESPERRT_PRUF @pID_OBRINO_KOPF, @pID_USERS, @pID_ACL, @pButton: a customer's own check before
-- a measure is released or locked (@pButton FREIGABE or GESPERRT; a kind INFO/FEHLER/SICHER and its text, C_OBRINO.CustPrufungBeforeFreigabeGespert).
-- No customer check here: no row, the action goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
