-- cust_midetor_RECH_WAREN_AFTER_UPDATE @pID_RECH_WAREN, @pID_USERS, @pID_ACL: a customer's own step after an invoice's goods line is written (C_Rech, F_Abschlagszahlung's deduction lines). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
