-- cust_wfp_BM_KOPF_DEL_PRUF @pID_BM_KOPF, @pID_USERS, @pID_ACL: a customer's own check before a notice is deleted
-- (c_BM.CustPrufungBeforeDelete; rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows, the delete goes on.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
