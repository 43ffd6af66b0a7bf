-- cust_wfp_REP_ANGEBOT_KOPF_SEL @ID_ANGEBOT_KOPF: a customer's own header fields of the offer; none in the standard
-- database: the key alone.
SELECT ANGEBOT_KOPF.ID AS ID_ANGEBOT_KOPF
FROM ANGEBOT_KOPF
WHERE ANGEBOT_KOPF.ID = @ID_ANGEBOT_KOPF
