-- midetor_AI_KNOWLEDGE_DATA_SEL @pSprache: every article of the AI assistant's knowledge (028 C_AI_Knowledge.GetAll, the
-- list of F_A_AI_Knowledge) with its category, its German texts and its length in the language @pSprache (DE, GB, FR).
SELECT K.ID, K.TOPIC_KEY, K.ID_T_AI_KAT, T.KURZ AS KAT_KURZ, ISNULL(T.LANG, T.KURZ) AS KATEGORIE, K.TITEL, K.TAGS, K.NODE_TAG,
       K.TEXT_FIX_DE, K.TEXT_CUST_DE, K.UNZULASSIG, K.IST_IMMER_IM_PROMPT, K.ANZ_AUFRUFE,
       LEN(CASE @pSprache WHEN N'GB' THEN COALESCE(K.TEXT_CUST_GB, K.TEXT_FIX_GB, K.TEXT_CUST_DE, K.TEXT_FIX_DE)
                          WHEN N'FR' THEN COALESCE(K.TEXT_CUST_FR, K.TEXT_FIX_FR, K.TEXT_CUST_DE, K.TEXT_FIX_DE)
                          ELSE COALESCE(K.TEXT_CUST_DE, K.TEXT_FIX_DE) END) AS ZEICHEN
FROM AI_KNOWLEDGE K
LEFT JOIN T_AI_KAT T ON T.ID = K.ID_T_AI_KAT
ORDER BY ISNULL(T.LDNR, 9999), K.TITEL
