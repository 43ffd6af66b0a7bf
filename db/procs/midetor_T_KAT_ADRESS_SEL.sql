-- midetor_T_KAT_ADRESS_SEL @ID_ADR: every address category with the address's assignment (ADR_KATID: its ADR_KAT row,
-- NULL when not assigned) and whether the category may no longer be chosen, in the categories' order (the address
-- form's category tab).
SELECT T.ID, ISNULL(T.LANG, T.KURZ) AS LANG, T.TYP, ISNULL(T.UNZULASSIG, 0) AS UNZULASSIG, K.ID AS ADR_KATID
FROM T_KAT_ADRESS T
LEFT JOIN ADR_KAT K ON K.ID_T_KAT_ADRESS = T.ID AND K.ID_ADR = @ID_ADR
ORDER BY T.LDNR, T.ID
