-- cust_wfp_VERTRAG_FREIGABE_PRUF @pID_VERTRAG_KOPF, @pID_USERS, @pID_ACL, @pButton: a customer's own check before a contract is
-- released, locked or closed (F_Vertrag; rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT CAST(NULL AS NVARCHAR(10)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
