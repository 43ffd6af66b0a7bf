-- cust_wfp_CIM_LIEFERSCHEIN_ABGLEICH_UPD @pID_CIM_KOPF, @pID_USERS, @pID_ACL: a customer's own step after delivery note lines
-- were reconciled with a note (C_CIM.AbgleichLfs, which discards the result). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
