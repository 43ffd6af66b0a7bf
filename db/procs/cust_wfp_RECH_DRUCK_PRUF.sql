-- cust_wfp_RECH_DRUCK_PRUF @pID_KOPF, @pID_USERS, @pID_ACL, @pTYPE: a customer's own check before an invoice is printed or cancelled (rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
