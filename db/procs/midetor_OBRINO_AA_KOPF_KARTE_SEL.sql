-- midetor_OBRINO_AA_KOPF_KARTE_SEL @pID_KOPF: the map images saved for a measure's work order (F_OBRINO_MassnahmeMapImg of a
-- work order), the newest last, with a mark IS_CHANGED that the form sets on the rows it renames.
SELECT K.ID, K.ID_OBRINO_AA_KOPF, K.NAME, K.DATUM, K.KARTE, CAST(0 AS BIT) AS IS_CHANGED
FROM OBRINO_AA_KOPF_KARTE K
WHERE K.ID_OBRINO_AA_KOPF = @pID_KOPF
ORDER BY K.ID;
