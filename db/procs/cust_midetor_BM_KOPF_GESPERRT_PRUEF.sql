-- cust_midetor_BM_KOPF_GESPERRT_PRUEF @pID_BM_KOPF, @pID_USERS, @pID_ACL: a customer's own check before a notice is unlocked
-- (F_BM's Gesperrt; a row of MSG_TYPE INFO/FEHLER/SICHER and MSG_TEXT). No customer rules here: no rows, the unlock goes on.
SELECT NULL AS MSG_TYPE, NULL AS MSG_TEXT WHERE 1 = 0;
