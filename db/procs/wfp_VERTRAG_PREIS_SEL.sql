-- wfp_VERTRAG_PREIS_SEL @ID_VERTRAG_KOPF: the contract's price model (ucVertragPreis_info): its price lines in their
-- order, with the short name of their unit and their selection; the three end dates (lots, piles, batches) come empty,
-- the panel takes them from a line's quick selection. A contract without lines gives one empty row (the panel drops it).
SELECT VERTRAG_PREIS.ID, VERTRAG_PREIS.ORDNUNG, VERTRAG_PREIS.BEZEICHNUNG, T_ME.KURZ AS T_ME_KURZ, VERTRAG_PREIS.PREIS,
       VERTRAG_PREIS.IST_ZU_ABSCHLAG, VERTRAG_PREIS.NICHT_DRUCKEN,
       CAST(NULL AS DATETIME) AS HAB_DATEBIS, CAST(NULL AS DATETIME) AS POLTER_DATEBIS, CAST(NULL AS DATETIME) AS LOS_DATEBIS,
       VERTRAG_PREIS.SELEKTION_NG
FROM VERTRAG_KOPF
LEFT JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID_VERTRAG = VERTRAG_KOPF.ID
LEFT JOIN T_ME ON T_ME.ID = VERTRAG_PREIS.ID_T_ME
WHERE VERTRAG_KOPF.ID = @ID_VERTRAG_KOPF
ORDER BY VERTRAG_PREIS.ORDNUNG, VERTRAG_PREIS.ID;
