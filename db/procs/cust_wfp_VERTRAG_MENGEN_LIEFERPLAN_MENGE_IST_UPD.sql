-- cust_wfp_VERTRAG_MENGEN_LIEFERPLAN_MENGE_IST_UPD @pID_VERTRAG_KOPF, @pID_USERS, @pID_ACL: a customer's own check before a
-- contract's delivery plan quantities are saved (Vertrag_Liefer_edit; rows of kind INFO/FEHLER/SICHER and text). No customer
-- rules here: no rows, so the save goes on.
SELECT CAST(NULL AS NVARCHAR(10)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
