-- cust_wfp_CIM_KOPF_ABGLEICH_RESET_PRUF @pID_CIM_KOPF, @pID_USERS, @pID_ACL: a customer's own check before a rail note's
-- reconciliation is undone (C_CIM.AbgliechZuruck: rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
