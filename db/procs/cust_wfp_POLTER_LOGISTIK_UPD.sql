-- cust_wfp_POLTER_LOGISTIK_UPD @pID_POLTER, @pID_USERS, @pID_ACL: a customer's own update of a pile's logistics quantities
-- (F_BELLEREL_Polter_Mengen's Aktualisieren; a MSG_RESULT that is not empty is shown). No customer rules here: no rows, nothing changes.
SELECT NULL AS MSG_RESULT WHERE 1 = 0;
