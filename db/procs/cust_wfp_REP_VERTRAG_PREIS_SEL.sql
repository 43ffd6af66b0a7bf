-- cust_wfp_REP_VERTRAG_PREIS_SEL @ID_VERTRAG_KOPF: a customer's own fields of the contract report's price lines (026
-- R_Vertrag_Selektionen); none in the standard database: the keys alone.
SELECT VERTRAG_PREIS.ID AS ID_VERTRAG_PREIS, VERTRAG_PREIS.ID_VERTRAG
FROM VERTRAG_PREIS
WHERE VERTRAG_PREIS.ID_VERTRAG = CAST(@ID_VERTRAG_KOPF AS INT)
   OR ',' + REPLACE(@ID_VERTRAG_KOPF, ' ', '') + ',' LIKE '%,' + CAST(VERTRAG_PREIS.ID_VERTRAG AS NVARCHAR(20)) + ',%'
