-- wfp_T_AI_KAT_SEL: the categories of the AI assistant's knowledge that may be chosen (the category field of 028
-- F_A_AI_Knowledge names it as its source): ID, short and long name; wfp_ is this procedure's other name
-- (midetor_T_AI_KAT_SEL).
SELECT ID, KURZ, ISNULL(LANG, KURZ) AS LANG
FROM T_AI_KAT
WHERE ISNULL(UNZULASSIG, 0) = 0
ORDER BY ISNULL(LDNR, 9999), KURZ
