-- cust_wfp_NL_STAMMDATEN_VERTRAG_SEL @ID_BM_KOPF: the contracts sent to the logistics service, the notice's contract (all
-- contracts for NULL). No customer rules here: the contract's number, no level.
SELECT NULL AS STUFE, V.NUMMER AS NAME
FROM VERTRAG_KOPF V
WHERE @ID_BM_KOPF IS NULL OR V.ID IN (SELECT ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID = @ID_BM_KOPF);
