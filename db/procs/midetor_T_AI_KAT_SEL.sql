-- midetor_T_AI_KAT_SEL @pSprache: the categories of the AI assistant's knowledge that may be chosen (028
-- C_AI_Knowledge.GetKategorien, the category field of F_A_AI_Knowledge): ID, short and long name; midetor_ is this
-- procedure's other name (wfp_T_AI_KAT_SEL).
SELECT ID, KURZ, ISNULL(LANG, KURZ) AS LANG
FROM T_AI_KAT
WHERE ISNULL(UNZULASSIG, 0) = 0
ORDER BY ISNULL(LDNR, 9999), KURZ
