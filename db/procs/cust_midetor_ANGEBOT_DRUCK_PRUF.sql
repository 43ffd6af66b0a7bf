-- cust_midetor_ANGEBOT_DRUCK_PRUF @pID_KOPF, @pID_USERS, @pID_ACL, @pTYPE: a customer's own check before an offer is completed or printed (rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
