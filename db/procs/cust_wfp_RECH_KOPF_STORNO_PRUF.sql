-- cust_wfp_RECH_KOPF_STORNO_PRUF @pID_RECH_KOPF, @pID_USERS, @pID_ACL: a customer's own check before an invoice is cancelled (rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
