-- cust_wfp_REP_RECH_FUSS_SEL @ID_RECH_KOPF: a customer's own footer fields of the invoice; none in the standard
-- database: the key alone.
SELECT RECH_KOPF.ID AS ID_RECH_KOPF
FROM RECH_KOPF
WHERE RECH_KOPF.ID = @ID_RECH_KOPF
