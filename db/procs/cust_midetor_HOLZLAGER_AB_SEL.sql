-- cust_midetor_HOLZLAGER_AB_SEL @pID_HOLZLAGER, @pID_USERS, @pID_ACL: the customer's own list of a timber yard location's
-- issues. No customer rules here: no rows.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
