-- cust_midetor_LAGERBUCHUNG_UPD @pID_LAGERBUCHUNG, @pID_USERS, @pID_ACL: a customer's own step after a warehouse booking is saved. No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
