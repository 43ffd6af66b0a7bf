-- cust_midetor_BRIRIVO_BEREITSMELDUNG_PRUF @pID_BEREITSMELDUNG, @pID_USERS, @pID_ACL: a customer's own check of a saved
-- wood-ready notice (a kind INFO/FEHLER/SICHER and its text). No customer check here: no row, the save goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
