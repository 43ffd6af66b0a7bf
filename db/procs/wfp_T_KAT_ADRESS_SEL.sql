-- wfp_T_KAT_ADRESS_SEL [@ID_ADR]: the address categories in their order (LDNR), each with ADR_KATID, the given address's
-- link to it (NULL where the address is not in that category or none is given).
SELECT T_KAT_ADRESS.*, ADR_KAT.ID AS ADR_KATID
FROM T_KAT_ADRESS
LEFT JOIN ADR_KAT ON ADR_KAT.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND ADR_KAT.ID_ADR = @ID_ADR
ORDER BY T_KAT_ADRESS.LDNR, T_KAT_ADRESS.ID;
