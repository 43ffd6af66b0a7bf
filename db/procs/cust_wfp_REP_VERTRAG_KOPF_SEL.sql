-- cust_wfp_REP_VERTRAG_KOPF_SEL @ID_VERTRAG_KOPF: a customer's own header fields of the contract report (026
-- R_Vertrag_Selektionen, detail of wfp_REP_VERTRAG_KOPF_SEL by ID_RECH_KOPF); none in the standard database: the key alone.
SELECT VERTRAG_KOPF.ID AS ID_RECH_KOPF
FROM VERTRAG_KOPF
WHERE VERTRAG_KOPF.ID = CAST(@ID_VERTRAG_KOPF AS INT)
   OR ',' + REPLACE(@ID_VERTRAG_KOPF, ' ', '') + ',' LIKE '%,' + CAST(VERTRAG_KOPF.ID AS NVARCHAR(20)) + ',%'
