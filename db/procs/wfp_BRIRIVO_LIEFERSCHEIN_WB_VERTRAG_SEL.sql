-- wfp_BRIRIVO_LIEFERSCHEIN_WB_VERTRAG_SEL @pID_KOPF: the contract (ID_VERTRAG_KOPF) that the lines of the delivery note @pID_KOPF
-- are invoiced under, the first line's first (C_LogistikComm's incoterm matrix; the option SQLspBRIRIVO_WB_VERTRAG_SEL may name
-- another procedure); no row when none is.
SELECT TOP 1 R.ID_VERTRAG_KOPF
FROM LIEFERSCHEIN_DETAIL D
INNER JOIN LIEFERSCHEIN_RECH_DATA R ON R.ID_LIEFERSCHEIN_DETAIL = D.ID
WHERE D.ID_LIEFERSCHEIN = @pID_KOPF AND R.ID_VERTRAG_KOPF IS NOT NULL
ORDER BY D.ID, R.ID;
