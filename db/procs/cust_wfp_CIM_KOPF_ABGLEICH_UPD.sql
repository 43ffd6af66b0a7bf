-- cust_wfp_CIM_KOPF_ABGLEICH_UPD @pID_CIM_KOPF, @pID_USERS, @pID_ACL: a customer's own step after timber entries were
-- reconciled with a note (C_CIM.Abgleich, which discards the result). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
