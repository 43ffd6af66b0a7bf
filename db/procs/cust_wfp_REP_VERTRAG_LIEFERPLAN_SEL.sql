-- cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL @ID_VERTRAG_KOPF: a customer's delivery plan of the contract report's quantity lines
-- (026 R_Vertrag_Selektionen, detail of wfp_REP_VERTRAG_MENGEN_SEL by ID_VERTRAG_MENGEN); none in the standard database:
-- the keys alone.
SELECT VERTRAG_MENGEN.ID AS ID_VERTRAG_MENGEN
FROM VERTRAG_MENGEN
WHERE VERTRAG_MENGEN.ID_VERTRAG = CAST(@ID_VERTRAG_KOPF AS INT)
   OR ',' + REPLACE(@ID_VERTRAG_KOPF, ' ', '') + ',' LIKE '%,' + CAST(VERTRAG_MENGEN.ID_VERTRAG AS NVARCHAR(20)) + ',%'
