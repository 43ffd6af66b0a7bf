-- cust_wfp_RECH_WAREN_AFTER_UPDATE @pID_RECH_WAREN, @pID_USERS, @pID_ACL: a customer's own step after an invoice's goods position is saved. No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
