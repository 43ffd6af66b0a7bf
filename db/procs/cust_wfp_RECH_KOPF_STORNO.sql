-- cust_wfp_RECH_KOPF_STORNO @pID_RECH_KOPF, @pNUMMER, @pIST_KORREKTUR, @pID_USERS, @pID_ACL, @pNEW_DATUM, @pNEW_NETTO_DATUM: a customer's own step when an invoice is cancelled (C_Rech.Storno does the cancellation itself). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
