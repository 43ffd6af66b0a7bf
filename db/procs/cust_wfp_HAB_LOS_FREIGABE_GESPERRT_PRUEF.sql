-- cust_wfp_HAB_LOS_FREIGABE_GESPERRT_PRUEF @pID_HAB_KOPF, @pID_LOS_KOPF, @pID_ACL, @pID_USERS, @pHabTable, @pButton: a customer's own
-- check before a list or lot is locked, released or closed (c_hab.runCustProc, F_HAB_Anderung's serial change; a row of
-- MSG_TYPE INFO/FEHLER/SICHER and MSG_TEXT). No customer rules here: no rows, the action goes on.
SELECT NULL AS MSG_TYPE, NULL AS MSG_TEXT WHERE 1 = 0;
