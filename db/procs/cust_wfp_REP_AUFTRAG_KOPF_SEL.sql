-- cust_wfp_REP_AUFTRAG_KOPF_SEL @ID_AUFTRAG_KOPF, @REP_TYPE: a customer's own header fields of the order report (026
-- R_Auftrag, detail of wfp_REP_AUFTRAG_KOPF_SEL by ID_AUFTRAG_KOPF); none in the standard database: the key alone.
SELECT AUFTRAG_KOPF.ID AS ID_AUFTRAG_KOPF
FROM AUFTRAG_KOPF
WHERE AUFTRAG_KOPF.ID = @ID_AUFTRAG_KOPF
