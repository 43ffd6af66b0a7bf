-- cust_midetor_VERTRAG_UNTERSCHRIFT_PRUF @pID_VERTRAG_KOPF, @pID_USERS, @pID_ACL, @pACTION: a customer's own check of a
-- contract's signatures (a kind INFO/FEHLER/... and its text). No customer check here: no row, the action stands.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
