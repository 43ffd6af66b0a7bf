-- cust_midetor_CIM_KOPF_ABGLEICH_UPD @pID_CIM_KOPF, @pID_USERS, @pID_ACL: a customer's own step after a note is saved
-- (F_CIM, which discards the result). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
