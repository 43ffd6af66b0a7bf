-- cust_wfp_BM_DRUCK_PRUF @pID_KOPF, @pID_USERS, @pID_ACL, @pTYPE: a customer's own check before a notice's buyer (K) or forwarder (F) document is printed (rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
