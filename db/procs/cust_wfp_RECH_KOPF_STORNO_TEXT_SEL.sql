-- cust_wfp_RECH_KOPF_STORNO_TEXT_SEL @pID_RECH_KOPF, @pID_USERS, @pID_ACL: a customer's own text for the cancellation stamp. No customer text here: no rows (the program's "storniert am <date>" stands).
SELECT NULL AS TEXT WHERE 1 = 0;
