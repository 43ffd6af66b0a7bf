-- cust_midetor_HOLZLAGER_KOPF_SEL @pID_HOLZLAGER, @pID_USERS, @pID_ACL: a customer's own step when a timber yard location
-- is opened. No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
